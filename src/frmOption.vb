Imports Microsoft.Win32
Imports System.Security.Cryptography
Public Class frmOption

#Region "窗体载入及显示"
    ''' <summary>
    ''' Each time the form loads it copies the current settings from modGlobal into the controls, so
    ''' edits left from an earlier cancelled visit are discarded. Any failing assignment is skipped
    ''' by On Error Resume Next, leaving that control as it was.
    ''' </summary>
    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The two bulk-reset buttons act on every row of the main account list, so they are
        ' enabled only when that list has at least one account.
        Dim AccountsOK As Boolean = frmMain.lvAccounts.Items.Count > 0
        chkAutoRun.Checked = AutoRun
        chkEnableSound.Checked = EnableSound
        chkAutoExit.Checked = modGlobal.AutoExit
        chkAutoExitPrompt.Enabled = modGlobal.AutoExit
        chkAutoExitPrompt.Checked = modGlobal.AutoExitPrompt
        btnLastLoginTimeClear.Enabled = AccountsOK
        ' This works only if the combo box items are in the same order as the QQVersions enum
        ' values, because the stored version is used directly as an index.
        cboQQVersion.SelectedIndex = modGlobal.QQVersion
        txtQQPath.Text = modGlobal.QQPath
        txtFlagName0.Text = modGlobal.FlagNames(0)
        txtFlagName1.Text = modGlobal.FlagNames(1)
        txtFlagName2.Text = modGlobal.FlagNames(2)
        txtFlagName3.Text = modGlobal.FlagNames(3)
        txtFlagName4.Text = modGlobal.FlagNames(4)
        txtFlagName5.Text = modGlobal.FlagNames(5)
        txtFlagName6.Text = modGlobal.FlagNames(6)
        txtFlagName7.Text = modGlobal.FlagNames(7)
        txtFlagName8.Text = modGlobal.FlagNames(8)
        txtFlagName9.Text = modGlobal.FlagNames(9)
        btnResetFlags.Enabled = AccountsOK
        txtOldPassword.Clear()
        ' The old-password box is enabled only when an admin password exists. With none set it
        ' stays disabled and empty, and an empty entry then passes the old-password check in
        ' btnOK_Click.
        If Len(modGlobal.AdminPassword) > 0 Then
            txtOldPassword.Enabled = True
            txtOldPassword.BackColor = Color.FromKnownColor(KnownColor.Window)
        Else
            txtOldPassword.Enabled = False
            txtOldPassword.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        txtNewPassword.Clear()
        txtNewPasswordAgain.Clear()
        tabPages.SelectedTab = tabGeneric
    End Sub

    Private Sub frmOption_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next
        tabPages.Focus()
        ' The form matches the main window's TopMost state so that it does not open behind a main
        ' window that is set to stay on top.
        Me.TopMost = frmMain.TopMost
    End Sub
#End Region
#Region "常规选项"
    Private Sub btnAutoDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoDetect.Click
        On Error Resume Next
        ' When the value is missing, GetValue returns the empty-string default, and when the key
        ' itself is missing it returns Nothing. Len treats both as 0, so either case falls through
        ' to the Wow6432Node key, where 32-bit programs are registered on 64-bit Windows.
        Dim QQPath As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Tencent\QQ2009", "Install", String.Empty)
        If Len(QQPath) = 0 Then
            QQPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Tencent\QQ2009", "Install", String.Empty)
            If Len(QQPath) = 0 Then
                MsgBox("未检测到 QQ 程序路径，请手动进行选择！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' The install folder read from the registry is joined with Bin\QQ.exe, and FullName gives
        ' the normalized absolute path.
        txtQQPath.Text = My.Computer.FileSystem.GetFileInfo(QQPath & "\Bin\QQ.exe").FullName
        With FileVersionInfo.GetVersionInfo(txtQQPath.Text)
            ' Only product versions 1.x are mapped. For example, 1.40.x selects QQ2009SP5 and 1.45
            ' or 1.46 selects QQ2010Beta. A minor version not listed leaves the combo box
            ' selection unchanged.
            If .ProductMajorPart <> 1 Then Exit Sub
            Select Case .ProductMinorPart
                Case 25 : cboQQVersion.SelectedIndex = QQVersions.QQ2009
                Case 26 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP1
                Case 30 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP2
                Case 31 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP3
                Case 32 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP4
                Case 40 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP5
                Case 41 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP6
                Case 45, 46 : cboQQVersion.SelectedIndex = QQVersions.QQ2010Beta
            End Select
        End With
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        Dim SelectQQFile As OpenFileDialog = New OpenFileDialog
        ' The dialog starts from the current path so it opens in the folder already set.
        SelectQQFile.FileName = txtQQPath.Text
        SelectQQFile.Filter = "QQ 程序文件|QQ.exe|所有文件|*.*"
        If SelectQQFile.ShowDialog() = DialogResult.OK Then
            txtQQPath.Text = SelectQQFile.FileName
            ' This uses the same minor-version table as btnAutoDetect_Click, so a new QQ version
            ' has to be added in both places.
            With FileVersionInfo.GetVersionInfo(SelectQQFile.FileName)
                If .ProductMajorPart <> 1 Then Exit Sub
                Select Case .ProductMinorPart
                    Case 25 : cboQQVersion.SelectedIndex = QQVersions.QQ2009
                    Case 26 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP1
                    Case 30 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP2
                    Case 31 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP3
                    Case 32 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP4
                    Case 40 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP5
                    Case 41 : cboQQVersion.SelectedIndex = QQVersions.QQ2009SP6
                    Case 45, 46 : cboQQVersion.SelectedIndex = QQVersions.QQ2010Beta
                End Select
            End With
        End If
    End Sub
#End Region
#Region "标记选项"
    ''' <summary>
    ''' Selecting all text when the box gets focus means typing replaces the old flag name or
    ''' password instead of adding to it.
    ''' </summary>
    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlagName0.GotFocus, txtFlagName1.GotFocus, _
        txtFlagName2.GotFocus, txtFlagName3.GotFocus, txtFlagName4.GotFocus, _
        txtFlagName5.GotFocus, txtFlagName6.GotFocus, txtFlagName7.GotFocus, _
        txtFlagName8.GotFocus, txtFlagName9.GotFocus, txtNewPassword.GotFocus, _
        txtNewPasswordAgain.GotFocus, txtOldPassword.GotFocus
        On Error Resume Next
        CType(sender, TextBox).SelectAll()
    End Sub
#End Region
#Region "确定或取消选项"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Because of Resume Next, a failing statement does not stop the method. Instead it sets
        ' Err, and the Err.Number checks after the password block and at the end decide whether
        ' anything is committed.
        On Error Resume Next

#Region "更换密码"
        ' A password change is attempted when any of the three boxes has text. To keep the current
        ' password, all three must be left empty, and leaving the new boxes empty with a correct
        ' old password clears the password.
        If Len(txtOldPassword.Text) > 0 Or Len(txtNewPassword.Text) > 0 Or Len(txtNewPasswordAgain.Text) > 0 Then
            If txtOldPassword.Text <> modGlobal.AdminPassword Then
                tabPages.SelectedTab = tabSecurity
                MsgBox("您键入的旧口令不正确！", MsgBoxStyle.Exclamation)
                txtOldPassword.Clear()
                txtOldPassword.Focus()
                Exit Sub
            End If
            ' Only the two new boxes are compared with each other, and on a mismatch only they are
            ' cleared. The already-verified old password stays in its box.
            If txtNewPassword.Text <> txtNewPasswordAgain.Text Then
                tabPages.SelectedTab = tabSecurity
                MsgBox("您键入的新口令和确认口令不一致！", MsgBoxStyle.Exclamation)
                txtNewPassword.Clear()
                txtNewPasswordAgain.Clear()
                txtNewPassword.Focus()
                Exit Sub
            End If

            ' The previous password and key are saved before the globals are overwritten, so the
            ' rollback after the account loop can restore them.
            Dim OldPassword As String = modGlobal.AdminPassword
            Dim OldPasswordKey As Byte() = modGlobal.AdminPasswordKey
            modGlobal.AdminPassword = txtNewPassword.Text

            ' A declared upper bound of -1 makes an empty array. That empty array is what gets
            ' stored as AdminPassword when the password is cleared.
            Dim NewPasswordBytes(-1) As Byte
            Dim EncryptProvider As New RijndaelManaged()
            If Len(modGlobal.AdminPassword) = 0 Then
                ' The replacement key is 32 bytes long, the same length as the SHA-256 digest used
                ' in the other branch, so the account re-encryption below works with either
                ' branch.
                modGlobal.AdminPasswordKey = New Byte(31) {}
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AdminPassword", NewPasswordBytes, RegistryValueKind.Binary)
            Else
                NewPasswordBytes = System.Text.Encoding.UTF8.GetBytes(modGlobal.AdminPassword)
                ' Account passwords are encrypted with a key derived as the SHA-256 hash of the
                ' admin password's UTF-8 bytes. The admin password itself is stored encrypted
                ' under SystemKey and GeneralIV.
                modGlobal.AdminPasswordKey = SHA256.Create.ComputeHash(NewPasswordBytes)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AdminPassword", _
                                              EncryptProvider.CreateEncryptor(modGlobal.SystemKey, modGlobal.GeneralIV). _
                                              TransformFinalBlock(NewPasswordBytes, 0, NewPasswordBytes.Length), RegistryValueKind.Binary)
            End If
            ' Key and IV must be set after AdminPasswordKey has been updated, because the
            ' parameterless CreateEncryptor below takes them from these properties.
            EncryptProvider.IV = modGlobal.GeneralIV
            EncryptProvider.Key = modGlobal.AdminPasswordKey


            ' Each account's plaintext Password from its Tag is encrypted again under the new key
            ' and written to that account's Users subkey. This keeps the stored account passwords
            ' readable with the new admin password.
            With frmMain.lvAccounts
                Dim AccountItem As QQAccount
                For Each Item As ListViewItem In .Items
                    AccountItem = Item.Tag
                    NewPasswordBytes = System.Text.Encoding.UTF8.GetBytes(AccountItem.Password)
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & AccountItem.Account, "Password", _
                                                   EncryptProvider.CreateEncryptor(). _
                                                  TransformFinalBlock(NewPasswordBytes, 0, NewPasswordBytes.Length), RegistryValueKind.Binary)
                Next
            End With
            ' Unless every password is stored under the new key, the old password stays in force.
            If Err.Number <> 0 Then
                modGlobal.AdminPassword = OldPassword
                modGlobal.AdminPasswordKey = OldPasswordKey
                MsgBox("无法保存管理员口令！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        End If
#End Region

        ' The flag names are saved only after the password step has succeeded or been skipped,
        ' because a password failure exits earlier.
        modGlobal.FlagNames(0) = txtFlagName0.Text
        modGlobal.FlagNames(1) = txtFlagName1.Text
        modGlobal.FlagNames(2) = txtFlagName2.Text
        modGlobal.FlagNames(3) = txtFlagName3.Text
        modGlobal.FlagNames(4) = txtFlagName4.Text
        modGlobal.FlagNames(5) = txtFlagName5.Text
        modGlobal.FlagNames(6) = txtFlagName6.Text
        modGlobal.FlagNames(7) = txtFlagName7.Text
        modGlobal.FlagNames(8) = txtFlagName8.Text
        modGlobal.FlagNames(9) = txtFlagName9.Text

        ' The main menu and the context menu each have their own copy of the ten flag labels, so
        ' both sets are updated here to match FlagNames.
        frmMain.mnuAccountFlag0.Text = modGlobal.FlagNames(0)
        frmMain.mnuAccountFlag1.Text = modGlobal.FlagNames(1)
        frmMain.mnuAccountFlag2.Text = modGlobal.FlagNames(2)
        frmMain.mnuAccountFlag3.Text = modGlobal.FlagNames(3)
        frmMain.mnuAccountFlag4.Text = modGlobal.FlagNames(4)
        frmMain.mnuAccountFlag5.Text = modGlobal.FlagNames(5)
        frmMain.mnuAccountFlag6.Text = modGlobal.FlagNames(6)
        frmMain.mnuAccountFlag7.Text = modGlobal.FlagNames(7)
        frmMain.mnuAccountFlag8.Text = modGlobal.FlagNames(8)
        frmMain.mnuAccountFlag9.Text = modGlobal.FlagNames(9)

        frmMain.cmAccountFlag0.Text = modGlobal.FlagNames(0)
        frmMain.cmAccountFlag1.Text = modGlobal.FlagNames(1)
        frmMain.cmAccountFlag2.Text = modGlobal.FlagNames(2)
        frmMain.cmAccountFlag3.Text = modGlobal.FlagNames(3)
        frmMain.cmAccountFlag4.Text = modGlobal.FlagNames(4)
        frmMain.cmAccountFlag5.Text = modGlobal.FlagNames(5)
        frmMain.cmAccountFlag6.Text = modGlobal.FlagNames(6)
        frmMain.cmAccountFlag7.Text = modGlobal.FlagNames(7)
        frmMain.cmAccountFlag8.Text = modGlobal.FlagNames(8)
        frmMain.cmAccountFlag9.Text = modGlobal.FlagNames(9)

        ' Flag names are stored as UTF-8 bytes in binary values rather than as registry strings.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName0", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(0)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName1", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(1)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName2", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(2)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName3", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(3)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName4", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(4)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName5", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(5)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName6", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(6)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName7", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(7)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName8", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(8)), RegistryValueKind.Binary)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "FlagName9", System.Text.Encoding.UTF8.GetBytes(modGlobal.FlagNames(9)), RegistryValueKind.Binary)

        modGlobal.AutoRun = chkAutoRun.Checked
        ' CreateSubKey opens the Run key, creating it if needed. The value name is the program's
        ' name and its data is this executable's path, so Windows starts the program at logon.
        With My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            If modGlobal.AutoRun Then
                .SetValue("QQ2009 登录器", Application.ExecutablePath, RegistryValueKind.String)
            Else
                ' Passing False means no error is raised when there is no startup entry to delete.
                .DeleteValue("QQ2009 登录器", False)
            End If
            .Close()
        End With
        ' The Boolean settings are written as DWORD values, so True is stored as 1 and False as 0.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoRun", modGlobal.AutoRun, RegistryValueKind.DWord)

        modGlobal.EnableSound = chkEnableSound.Checked
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "EnableSound", modGlobal.EnableSound, RegistryValueKind.DWord)

        modGlobal.AutoExit = chkAutoExit.Checked
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExit", modGlobal.AutoExit, RegistryValueKind.DWord)
        modGlobal.AutoExitPrompt = chkAutoExitPrompt.Checked
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AutoExitPrompt", modGlobal.AutoExitPrompt, RegistryValueKind.DWord)

        ' The selected index is cast straight to QQVersions, which relies on the same item order
        ' as in frmOption_Load.
        modGlobal.QQVersion = CType(cboQQVersion.SelectedIndex, modGlobal.QQVersions)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "QQVersion", modGlobal.QQVersion, RegistryValueKind.DWord)
        modGlobal.QQPath = txtQQPath.Text
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "QQPath", System.Text.Encoding.UTF8.GetBytes(modGlobal.QQPath), RegistryValueKind.Binary)

        ' Err still holds the first error raised anywhere in this method, so any failed registry
        ' write or menu update since the password block blocks the success path. The values
        ' already written stay in place.
        If Err.Number <> 0 Then
            MsgBox("无法保存选项！", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' This runs only after every setting has been written without error. Setting DialogResult
        ' then closes the form when it was shown modally.
        modGlobal.LockQQSafeEdit()
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

    ''' <summary>
    ''' Unlike the other options, the reset is written to the registry immediately, and pressing
    ''' Cancel afterwards does not undo it.
    ''' </summary>
    Private Sub btnResetFlags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetFlags.Click
        On Error Resume Next
        If MsgBox("确定要重置所有标记状态吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) <> MsgBoxResult.Ok Then Exit Sub
        Dim AccountItem As QQAccount
        For Each QQItem As ListViewItem In frmMain.lvAccounts.Items
            AccountItem = CType(QQItem.Tag, QQAccount)
            ' Array.Clear sets every element of the account's FlagsState array to its default
            ' value, and the whole cleared array is stored as the account's binary FlagsState
            ' value.
            Array.Clear(AccountItem.FlagsState, 0, AccountItem.FlagsState.Length)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & AccountItem.Account, "FlagsState", AccountItem.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' This takes effect immediately, like btnResetFlags_Click. It empties both the account object
    ''' and the list column showing the time, and then stores an empty binary value.
    ''' </summary>
    Private Sub btnLastLoginTimeClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastLoginTimeClear.Click
        On Error Resume Next
        If MsgBox("确定要清除所有帐号的最后登录时间吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) <> MsgBoxResult.Ok Then Exit Sub
        Dim AccountItem As QQAccount
        For Each QQItem As ListViewItem In frmMain.lvAccounts.Items
            AccountItem = CType(QQItem.Tag, QQAccount)
            AccountItem.LastLoginTime = String.Empty
            QQItem.SubItems(2).Text = String.Empty
            ' The registry subkey is named from the list row's second column rather than from
            ' AccountItem.Account, so that column must hold the account name.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & QQItem.SubItems(1).Text, "LastLoginTime", New Byte() {}, RegistryValueKind.Binary)
        Next
    End Sub

    Private Sub chkAutoExit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoExit.CheckedChanged
        On Error Resume Next
        ' The prompt option applies only to auto-exit, so it is greyed out whenever auto-exit is
        ' off, matching how frmOption_Load sets it.
        chkAutoExitPrompt.Enabled = chkAutoExit.Checked
    End Sub
End Class
