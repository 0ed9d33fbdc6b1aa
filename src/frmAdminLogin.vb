''' <summary>
''' Password prompt that compares the typed text with AdminPassword and returns OK on a match.
''' Misses show a warning and clear the box, and the third miss returns Cancel. Load clears the box,
''' Shown focuses it, and focusing selects its text so a retry overwrites it.
''' </summary>
Public Class frmAdminLogin

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        Dim Matched As Boolean = (txtPassword.Text = AdminPassword)
        If Matched Then
            DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
        ' Static keeps Fail between clicks on this form instance, and Load never resets it; from
        ' 1, the misses take it to 2, 3 and then 4, so the third miss closes with Cancel.
        Static Fail As Integer = 1
        Fail += 1
        If Fail > 3 Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            MsgBox("您键入的口令不正确！", MsgBoxStyle.Exclamation)
            txtPassword.Clear()
            txtPassword.Focus()
        End If
    End Sub

    Private Sub lnkForget_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkForget.LinkClicked
        On Error Resume Next
        Process.Start("http://help.example/forgot-password")
    End Sub


    Private Sub frmAdminLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        txtPassword.Clear()
    End Sub

    Private Sub frmAdminLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        txtPassword.Focus()
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        On Error Resume Next
        txtPassword.SelectAll()
    End Sub
End Class
