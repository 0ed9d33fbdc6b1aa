' Edits one account that the caller supplies through EditItem, whose Tag holds the account object.
' Load copies that object's fields into the controls. OK checks the password, writes the edited
' values back into the same object and saves them under a registry key named after the account. It
' then updates the main form's search suggestions, the item text and the sort order. The account
' name is shown but never written back, so the registry key name stays stable.
Option Strict On

Imports Microsoft.Win32
Imports System.Security
Imports System.Text
Imports System.Security.Cryptography

Public Class frmEditAccount
    ''' <summary>
    ''' Must be set before the form loads, because its Tag is cast to the account type and both read
    ''' and changed in place.
    ''' </summary>
    Public EditItem As ListViewItem

    Private Sub frmEditAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        txtPassword.Clear()

        With DirectCast(EditItem.Tag, QQAccount)
            txtNickname.Text = .Nickname
            txtAccount.Text = .Account
            txtPassword.Text = .Password
            ' The status enum's numeric value is used directly as the combo index, so the combo
            ' items must follow the enum's order.
            cboStatus.SelectedIndex = CInt(.Status)
            txtRemark.Text = .Remark
        End With
    End Sub

    Private Sub frmEditAccount_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        txtNickname.Focus()
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNickname.GotFocus, txtPassword.GotFocus
        On Error Resume Next
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtRemark_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.GotFocus
        On Error Resume Next
        ' While the remark box has focus, Enter goes to the box instead of closing the dialog;
        ' LostFocus restores the OK button as AcceptButton.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtRemark_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.LostFocus
        On Error Resume Next
        Me.AcceptButton = btnOK
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        If Len(txtPassword.Text) = 0 Then
            MsgBox("密码不能为空！", MsgBoxStyle.Exclamation)
            txtPassword.Focus()
            Exit Sub
        End If

        With DirectCast(EditItem.Tag, QQAccount)
            .Nickname = txtNickname.Text
            .Password = txtPassword.Text
            .Status = CType(cboStatus.SelectedIndex, QQStatus)
            .Remark = txtRemark.Text

            Dim reg As RegistryKey

            ' 加密密码
            Dim Crypto As New RijndaelManaged
            Dim PasswordBytes() As Byte = Encoding.UTF8.GetBytes(.Password)

            ' 存储
            reg = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users\" & .Account)
            ' The password is stored as Rijndael-encrypted bytes, while nickname and remark are
            ' stored as plain UTF-8 bytes.
            reg.SetValue("Password", Crypto.CreateEncryptor(AdminPasswordKey, GeneralIV).TransformFinalBlock(PasswordBytes, 0, PasswordBytes.Length), RegistryValueKind.Binary)
            reg.SetValue("Status", .Status, RegistryValueKind.DWord)
            reg.SetValue("Nickname", Encoding.UTF8.GetBytes(.Nickname), RegistryValueKind.Binary)
            reg.SetValue("Remark", Encoding.UTF8.GetBytes(.Remark), RegistryValueKind.Binary)
            reg.Close()
            ' Under On Error Resume Next, a failed registry step carries on to this check, which
            ' keeps the dialog open and leaves the list unchanged.
            If Err.Number <> 0 Then
                MsgBox("无法保存帐号！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' EditItem.Text still holds the old nickname here, so this removal has to happen
            ' before the text is replaced.
            frmMain.cboSearch.AutoCompleteCustomSource.Remove(EditItem.Text)
            frmMain.cboSearch.AutoCompleteCustomSource.Add(.Nickname)

            EditItem.Text = .Nickname
            frmMain.lvAccounts.Sort()
        End With

        DialogResult = DialogResult.OK
    End Sub
End Class
