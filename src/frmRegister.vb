''' <summary>
''' Dialog for entering a registration code. It rejects an empty box, then checks the code with
''' ProductRegister. A valid code is stored under HKEY_LOCAL_MACHINE, and the dialog closes with OK.
''' An invalid code clears the box and keeps the dialog open.
''' </summary>
Public Class frmRegister

    Private Sub btnRegistry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        On Error Resume Next

        If Len(txtRegisterCode.Text) = 0 Then
            MsgBox("请填写注册码！", MsgBoxStyle.Exclamation)
            txtRegisterCode.Focus()
            Exit Sub
        End If

        If ProductRegister(txtRegisterCode.Text) = True Then
            '将注册码保存到注册表中
            Dim RegCodes() As Byte
            ' A byte array makes SetValue write a binary value rather than a string.
            RegCodes = System.Text.Encoding.UTF8.GetBytes(txtRegisterCode.Text)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "RegCode", RegCodes)
            MsgBox("谢谢您注册本软件！", MsgBoxStyle.Information)
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("您填写的注册码不正确！", MsgBoxStyle.Exclamation)
            txtRegisterCode.Clear()
            txtRegisterCode.Focus()
        End If
    End Sub

    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        txtRegisterCode.Clear()
    End Sub

    Private Sub frmRegister_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next

        txtRegisterCode.Focus()
        ' Done in Shown, after the form is visible, so the dialog copies frmMain's always-on-top
        ' setting.
        Me.TopMost = frmMain.TopMost
    End Sub
End Class
