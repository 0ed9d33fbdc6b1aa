' Collects a new account from the dialog, checks it, and saves its fields under a per-account
' registry key with the password encrypted. It then adds the account to the main form's list and
' search completion. Text typed in the account box feeds an automatic-nickname label, which is
' used in place of the nickname box until a nickname is entered. Every handler runs under On Error
' Resume Next, so failures pass silently except where btnOK_Click checks Err.
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' 添加帐号
''' </summary>
Public Class frmAddAccount
    ''' <summary>
    ''' 初始化
    ''' </summary>
    Private Sub frmAddAccount_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.labAutoNickname.Text = String.Empty
        Me.txtNickname.Clear()
        Me.txtAccount.Clear()
        Me.txtPassword.Clear()
        Me.txtRemark.Clear()
        ' Selecting the first entry ensures the saved Status is a real index and not -1.
        Me.cboStatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 显示
    ''' </summary>
    Private Sub frmAddAccount_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        On Error Resume Next

        Me.txtNickname.Focus()
        ' Copies the main form's always-on-top setting so the dialog is not hidden behind it.
        Me.TopMost = frmMain.TopMost
    End Sub

#Region "各文本框得到焦点时全选"
    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtAccount.GotFocus, txtPassword.GotFocus
        On Error Resume Next

        DirectCast(sender, TextBox).SelectAll()
    End Sub
#End Region

#Region "OK"
    ''' <summary>
    ''' OK
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        On Error Resume Next

        ' The checks run in this order: empty account, duplicate account, then empty password.
        ' Each failure focuses the box at fault and leaves the dialog open.
        If Len(Me.txtAccount.Text) = 0 Then
            MsgBox("帐号不能为空！", MsgBoxStyle.Exclamation)
            Me.txtAccount.Focus()
            Exit Sub
        End If

        ' The duplicate test is an exact, case-sensitive match against the QQAccount held in each
        ' list item's Tag.
        For Each Item As ListViewItem In frmMain.lvAccounts.Items
            If CType(Item.Tag, QQAccount).Account = Me.txtAccount.Text Then
                MsgBox("该帐号已存在！", MsgBoxStyle.Exclamation)
                Me.txtAccount.Focus()
                Exit Sub
            End If
        Next

        If Len(Me.txtPassword.Text) = 0 Then
            MsgBox("密码不能为空！", MsgBoxStyle.Exclamation)
            Me.txtPassword.Focus()
            Exit Sub
        End If

        Dim NewAccount As New QQAccount
        ' The label is visible only while the nickname box is empty and unfocused. An untouched
        ' nickname therefore copies the account, so account "12345" is saved with nickname
        ' "12345".
        If Me.labAutoNickname.Visible Then
            NewAccount.Nickname = Me.labAutoNickname.Text
        Else
            NewAccount.Nickname = Me.txtNickname.Text
        End If
        NewAccount.Account = Me.txtAccount.Text
        NewAccount.Password = Me.txtPassword.Text
        NewAccount.Status = Me.cboStatus.SelectedIndex
        NewAccount.Remark = Me.txtRemark.Text
        NewAccount.LastLoginTime = String.Empty

        ' Encrypts with AdminPasswordKey, GeneralIV and the algorithm's default mode and padding,
        ' so readers must use the same key and IV. The text fields are stored as UTF-8 bytes in
        ' binary values.
        Dim Algorithm As New RijndaelManaged
        Dim Data As Byte() = Encoding.UTF8.GetBytes(NewAccount.Password)
        ' CreateSubKey also opens an existing key, so leftover values for the same account name
        ' are overwritten.
        Dim Key As RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users\" & NewAccount.Account)
        Key.SetValue("Password", Algorithm.CreateEncryptor(AdminPasswordKey, GeneralIV).TransformFinalBlock(Data, 0, Data.Length), RegistryValueKind.Binary)
        Key.SetValue("Status", NewAccount.Status, RegistryValueKind.DWord)
        Key.SetValue("Nickname", Encoding.UTF8.GetBytes(NewAccount.Nickname), RegistryValueKind.Binary)
        Key.SetValue("Remark", Encoding.UTF8.GetBytes(NewAccount.Remark), RegistryValueKind.Binary)
        Key.SetValue("LastLoginTime", Encoding.UTF8.GetBytes(NewAccount.LastLoginTime), RegistryValueKind.Binary)
        Key.SetValue("FlagsState", NewAccount.FlagsState, RegistryValueKind.Binary)
        Key.Close()
        ' A key that cannot be created or written (no rights to the hive) leaves the account unsaved.
        If Err.Number <> 0 Then
            MsgBox("无法保存帐号！", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The item is added only after the registry write succeeds. Its columns are nickname,
        ' account, and an empty third column.
        Dim NewItem As New ListViewItem
        NewItem.Tag = NewAccount
        NewItem.ImageKey = "Offline"
        NewItem.Text = NewAccount.Nickname
        NewItem.SubItems.Add(NewAccount.Account)
        NewItem.SubItems.Add(String.Empty)
        frmMain.lvAccounts.Items.Add(NewItem)
        ' Clearing the selection first leaves the new item as the only selected one.
        frmMain.lvAccounts.SelectedItems.Clear()
        NewItem.Focused = True
        NewItem.Selected = True
        NewItem.EnsureVisible()

        frmMain.cboSearch.AutoCompleteCustomSource.Add(NewAccount.Nickname)
        frmMain.cboSearch.AutoCompleteCustomSource.Add(NewAccount.Account)

        ' Setting DialogResult closes the modal dialog and reports OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "备注文本框得到/失去焦点时更改Me.AcceptButton的值"
    Private Sub txtRemark_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtRemark.GotFocus
        On Error Resume Next

        ' Removing the accept button while the remark box has focus stops Enter from pressing OK.
        ' LostFocus restores it.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txtRemark_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtRemark.LostFocus
        On Error Resume Next

        Me.AcceptButton = Me.btnOK
    End Sub
#End Region

#Region "自动昵称"
    Private Sub txtAccount_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAccount.TextChanged
        On Error Resume Next

        ' The label stays in step with the account even while hidden, so it is current when it
        ' reappears.
        Me.labAutoNickname.Text = Me.txtAccount.Text
    End Sub

    Private Sub labAutoNickname_Click(ByVal sender As Object, ByVal e As EventArgs) Handles labAutoNickname.Click
        On Error Resume Next

        Me.txtNickname.Focus()
    End Sub

    Private Sub txtNickname_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNickname.GotFocus
        On Error Resume Next

        Me.txtNickname.SelectAll()
        ' The label stays hidden while the nickname is edited. LostFocus shows it again only if
        ' the box was left empty.
        Me.labAutoNickname.Visible = False
    End Sub

    Private Sub txtNickname_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNickname.LostFocus
        On Error Resume Next

        Me.labAutoNickname.Visible = Len(Me.txtNickname.Text) = 0
    End Sub
#End Region
End Class
