''' <summary>
''' Password prompt that clears the text and checks chkApplyNotPassowrd on each load. It closes with
''' DialogResult.OK only when the password box is non-empty.
''' </summary>
Public Class frmSinglePassword

    Private Sub frmSinglePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        txtPassword.Clear()
        chkApplyNotPassowrd.Checked = True
    End Sub

    Private Sub frmSinglePassword_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next

        txtPassword.Focus()
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next

        If Len(txtPassword.Text) = 0 Then
            MsgBox("密码不能为空！", MsgBoxStyle.Exclamation)
            txtPassword.Focus()
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        On Error Resume Next

        ' Selecting everything on focus means new typing replaces an earlier entry instead of
        ' being appended.
        txtPassword.SelectAll()
    End Sub
End Class
