''' <summary>
''' Same password check as the login prompt, but FailCount is a field that Load resets to 1, so each
''' showing allows three misses before Cancel. Shown also copies frmMain's TopMost, so the prompt
''' stays in front when the main window is topmost.
''' </summary>
Public Class frmAdminValidate

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        On Error Resume Next
        txtPassword.SelectAll()
    End Sub

    Private Sub frmAdminValidate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        FailCount = 1
        txtPassword.Clear()
    End Sub

    Private Sub frmAdminValidate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        txtPassword.Focus()
        Me.TopMost = frmMain.TopMost
    End Sub

    Private FailCount As Integer
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        Dim Matched As Boolean = (txtPassword.Text = AdminPassword)
        If Matched Then
            DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
        ' Starting from 1, the third miss makes this 4.
        FailCount += 1
        If FailCount > 3 Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            MsgBox("您键入的口令不正确！", MsgBoxStyle.Exclamation)
            txtPassword.Clear()
            txtPassword.Focus()
        End If
    End Sub

End Class
