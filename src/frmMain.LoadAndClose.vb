Imports System.Security.Cryptography
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a readable failure message from a flags value. Each of the four known flags is tested
    ''' on its own, so several can appear together, always in the order security, prompt,
    ''' application, process, joined by " | ". The raw value is appended in hex, padded to eight
    ''' digits. For example, a value of 0x1A gives Hex "1A", which becomes "0000001A". If the value
    ''' is non-zero but has none of the four flags set, the array stays empty and only the code part
    ''' remains.
    ''' </summary>
    Private Function GetReasonString(ByVal Reason As QQLoginFailReason) As String

        On Error Resume Next

        ' index counts the messages collected so far and is also the next free slot, so each ReDim
        ' Preserve grows the array by exactly one element.
        Dim index As Integer
        Dim Result() As String = {}

        ' A bitwise And with the flag gives a non-zero value when that flag is set, and a non-zero
        ' value converts to True.
        If (Reason And QQLoginFailReason.Security) Then
            ReDim Preserve Result(index)
            Result(index) = "安全性问题"
            index += 1
        End If

        If (Reason And QQLoginFailReason.Prompt) Then
            ReDim Preserve Result(index)
            Result(index) = "提示性问题"
            index += 1
        End If

        If (Reason And QQLoginFailReason.Application) Then
            ReDim Preserve Result(index)
            Result(index) = "程序问题"
            index += 1
        End If

        If (Reason And QQLoginFailReason.Process) Then
            ReDim Preserve Result(index)
            Result(index) = "进程问题"
            index += 1
        End If

        ' The None label is only used when no bits are set at all. None must be compared for
        ' equality, because And with a zero flag would never be true.
        If Reason = QQLoginFailReason.None Then
            ReDim Preserve Result(index)
            Result(index) = "原因未明确"
        End If

        Return Join(Result, " | ") & " (错误代码:0x" & Hex(Reason).PadLeft(8, "0"c) & ") "

    End Function

    ''' <summary>
    ''' Closing the window saves settings and releases resources only after an admin login has
    ''' succeeded. When Load closes the form after a failed login, this skips both the save and the
    ''' unlock and exit calls, which matches Load never having made the lock and load calls.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        If HasAdminLogin Then

            ' The window is restored before its bounds are read. A minimized window reports an
            ' off-screen location and a shrunken size, and saving those would reopen the form in
            ' the wrong place.
            Me.Show()
            Me.WindowState = FormWindowState.Normal

            ' CreateSubKey opens the key if it exists and creates it otherwise, so saving also
            ' works on the first run. Booleans and enum values are written as DWORDs, and Load
            ' reads them back with CBool or CType.
            With My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器")

                .SetValue("Width", Me.Size.Width, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("Height", Me.Size.Height, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("X", Me.Location.X, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("Y", Me.Location.Y, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("TopMost", Me.TopMost, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("LoginMinimize", Me.mnuLoginMinimize.Checked, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("MinimizedHide", Me.mnuMinimizedHide.Checked, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("AutoRun", AutoRun, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("EnableSound", EnableSound, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("QQVersion", QQVersion, Microsoft.Win32.RegistryValueKind.DWord)
                ' Strings are stored as UTF-8 byte arrays (binary values) rather than registry
                ' strings. Load decodes them with Encoding.UTF8 in the same way.
                .SetValue("QQPath", Encoding.UTF8.GetBytes(QQPath), Microsoft.Win32.RegistryValueKind.Binary)

                ' There are always ten flag names, FlagName0 to FlagName9. Load reads back the
                ' same ten.
                For index As Integer = 0 To 9
                    .SetValue("FlagName" & index, Encoding.UTF8.GetBytes(FlagNames(index)), Microsoft.Win32.RegistryValueKind.Binary)
                Next index

                .SetValue("Toolbar", Me.barTool.Visible, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("Statusbar", Me.barStatus.Visible, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("View", Me.lvAccounts.View, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("NicknameColumnWidth", Me.chNickname.Width, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("AccountColumnWidth", Me.chAccount.Width, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("LastLoginTimeColumnWidth", Me.chLastLoginTime.Width, Microsoft.Win32.RegistryValueKind.DWord)

                .SetValue("TempCustomLoginMode", TempCustomLoginMode, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("TempCustomLoginStatus", TempCustomLoginStatus, Microsoft.Win32.RegistryValueKind.DWord)

                .SetValue("FixedCustomLoginMode", FixedCustomLoginMode, Microsoft.Win32.RegistryValueKind.DWord)
                .SetValue("FixedCustomLoginStatus", FixedCustomLoginStatus, Microsoft.Win32.RegistryValueKind.DWord)

                ' The last login mode is not kept in a field. It is inferred from which menu
                ' item's Image object the toolbar button currently shares, by reference. Load sets
                ' that image from the saved mode, so the two stay in step.
                If Me.tsbLogin.Image Is Me.tsmLoginQZone.Image Then
                    .SetValue("LastLoginMode", QQLoginMode.QZone, Microsoft.Win32.RegistryValueKind.DWord)
                ElseIf Me.tsbLogin.Image Is Me.tsmLoginQQAndQZone.Image Then
                    .SetValue("LastLoginMode", QQLoginMode.QQAndQZone, Microsoft.Win32.RegistryValueKind.DWord)
                ElseIf Me.tsbLogin.Image Is Me.tsmLoginCustom.Image Then
                    .SetValue("LastLoginMode", QQLoginMode.Custom, Microsoft.Win32.RegistryValueKind.DWord)
                Else
                    .SetValue("LastLoginMode", QQLoginMode.QQ, Microsoft.Win32.RegistryValueKind.DWord)
                End If

                .Close()

            End With

            UnlockQQSafeEdit()
            ExitTools()

        End If

    End Sub

    ''' <summary>
    ''' Startup first settles the admin login, then restores the saved window and settings, finds
    ''' the QQ executable when no path is saved, loads the accounts and lists the tools. Under On
    ''' Error Resume Next, a failing statement is skipped and loading goes on.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        Dim Crypto As New RijndaelManaged
        Dim Temp() As Byte = DirectCast(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器", "AdminPassword", Nothing), Byte())

        ' The tray icon is shown before the admin dialog, so the tray double-click handler can
        ' bring that dialog forward while the main form is still loading.
        Me.niTray.Visible = True

        ' When no admin password is stored, a new 32-byte array is used as the account password
        ' key and the login counts as done. Otherwise the stored value is decrypted with
        ' SystemKey. The SHA-256 hash of the decrypted bytes becomes the 32-byte key that later
        ' decrypts every account password.
        If Temp Is Nothing OrElse Temp.Length = 0 Then
            AdminPasswordKey = New Byte(31) {}
            HasAdminLogin = True
        Else
            Temp = Crypto.CreateDecryptor(SystemKey, GeneralIV).TransformFinalBlock(Temp, 0, Temp.Length)
            AdminPassword = Encoding.UTF8.GetString(Temp)
            AdminPasswordKey = SHA256.Create.ComputeHash(Temp)
            HasAdminLogin = (frmAdminLogin.ShowDialog() = Windows.Forms.DialogResult.OK)
        End If

        If HasAdminLogin Then

            Me.niTray.Icon = Me.Icon
            Me.niTray.Text = Me.Text
            Me.niTray.ContextMenuStrip = Me.cmTray

            Dim ScreenWorkingArea As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' The key is opened writable. If it is missing, this is treated as a first run and the
            ' key is created, so every GetValue below falls back to the form's current value as
            ' its default.
            Dim SubKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Soul\QQ2009 登录器", True)

            If SubKey Is Nothing Then
                IsFirstRun = True
                SubKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器")
            End If

            With SubKey
                Me.Size = New Size(CInt(.GetValue("Width", Me.Size.Width)), CInt(.GetValue("Height", Me.Size.Height)))
                Me.Location = New Point(CInt(.GetValue("X", Me.Location.X)), CInt(.GetValue("Y", Me.Location.Y)))
                ' Saved positions are clamped to the screen. For example, a form 800 wide saved at
                ' X = -800 is reset to (0,0). In a 1920x1040 working area, an 800x600 form saved
                ' at X = 2000 is moved to (1120,440), so its bottom-right corner meets the working
                ' area's corner.
                If Me.Location.X <= -Me.Width Or Me.Location.Y <= -Me.Height Then
                    Me.Location = New Point(0, 0)
                ElseIf Me.Location.X >= ScreenWorkingArea.Width Or Me.Location.Y >= ScreenWorkingArea.Height Then
                    Me.Location = Size.Subtract(ScreenWorkingArea.Size, Me.Size)
                End If
                Me.TopMost = CBool(.GetValue("TopMost", Me.TopMost))
                If Me.TopMost Then Me.tsbTopMost.Image = Me.imgGeneric.Images("TopMostON")
                Me.mnuLoginMinimize.Checked = CBool(.GetValue("LoginMinimize", Me.mnuLoginMinimize.Checked))
                Me.mnuMinimizedHide.Checked = CBool(.GetValue("MinimizedHide", Me.mnuMinimizedHide.Checked))
                AutoRun = CBool(.GetValue("AutoRun", AutoRun))
                EnableSound = CBool(.GetValue("EnableSound", EnableSound))
                AutoExit = CBool(.GetValue("AutoExit", AutoExit))
                AutoExitPrompt = CBool(.GetValue("AutoExitPrompt", AutoExitPrompt))
                QQVersion = CType(.GetValue("QQVersion", QQVersion), QQVersions)
                QQPath = Encoding.UTF8.GetString(CType(.GetValue("QQPath", Encoding.UTF8.GetBytes(QQPath)), Byte()))
                ' LockQQSafeEdit is paired with the UnlockQQSafeEdit call in FormClosing, and both
                ' only run after a successful admin login.
                LockQQSafeEdit()
            End With

            ' With no saved path, the QQ install directory is read from the registry and
            ' Bin\QQ.exe is used. The version is taken from the file's product version. Only major
            ' part 1 with one of the listed minor parts changes QQVersion, and any other value
            ' keeps the saved or default one.
            If Len(QQPath) = 0 Then
                'QQ 路径未定义
                Dim Path As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Tencent\QQ2009", "Install", String.Empty))
                If Len(Path) > 0 Then
                    QQPath = My.Computer.FileSystem.GetFileInfo(Path & "\Bin\QQ.exe").FullName
                    Dim Info As FileVersionInfo = FileVersionInfo.GetVersionInfo(QQPath)
                    If Info.ProductMajorPart = 1 Then
                        Select Case Info.ProductMinorPart
                            Case 25
                                QQVersion = QQVersions.QQ2009
                            Case 26
                                QQVersion = QQVersions.QQ2009SP1
                            Case 30
                                QQVersion = QQVersions.QQ2009SP2
                            Case 31
                                QQVersion = QQVersions.QQ2009SP3
                            Case 32
                                QQVersion = QQVersions.QQ2009SP4
                            Case 40
                                QQVersion = QQVersions.QQ2009SP5
                            Case 41
                                QQVersion = QQVersions.QQ2009SP6
                        End Select
                    End If
                End If
            End If

            ' Each missing FlagName value falls back to the current entry, so the built-in names
            ' survive a first run.
            For index As Integer = 0 To 9
                FlagNames(index) = Encoding.UTF8.GetString(CType(SubKey.GetValue("FlagName" & index, _
                Encoding.UTF8.GetBytes(FlagNames(index))), Byte()))
            Next index

            ' Both the main menu and the context menu show the same ten names, and each must be
            ' updated when FlagNames changes.
            Me.mnuAccountFlag0.Text = FlagNames(0)
            Me.mnuAccountFlag1.Text = FlagNames(1)
            Me.mnuAccountFlag2.Text = FlagNames(2)
            Me.mnuAccountFlag3.Text = FlagNames(3)
            Me.mnuAccountFlag4.Text = FlagNames(4)
            Me.mnuAccountFlag5.Text = FlagNames(5)
            Me.mnuAccountFlag6.Text = FlagNames(6)
            Me.mnuAccountFlag7.Text = FlagNames(7)
            Me.mnuAccountFlag8.Text = FlagNames(8)
            Me.mnuAccountFlag9.Text = FlagNames(9)

            Me.cmAccountFlag0.Text = FlagNames(0)
            Me.cmAccountFlag1.Text = FlagNames(1)
            Me.cmAccountFlag2.Text = FlagNames(2)
            Me.cmAccountFlag3.Text = FlagNames(3)
            Me.cmAccountFlag4.Text = FlagNames(4)
            Me.cmAccountFlag5.Text = FlagNames(5)
            Me.cmAccountFlag6.Text = FlagNames(6)
            Me.cmAccountFlag7.Text = FlagNames(7)
            Me.cmAccountFlag8.Text = FlagNames(8)
            Me.cmAccountFlag9.Text = FlagNames(9)

            Me.barTool.Visible = CBool(SubKey.GetValue("Toolbar", Me.barTool.Visible))
            Me.cboSearch.Visible = Me.barTool.Visible
            ' The search prompt label is shown only while the toolbar is visible and the search
            ' box is empty.
            Me.labSearchPrompt.Visible = Me.barTool.Visible And (Len(Me.cboSearch.Text) = 0)
            Me.barStatus.Visible = CBool(SubKey.GetValue("Statusbar", Me.barStatus.Visible))
            Me.lvAccounts.View = CType(SubKey.GetValue("View", Me.lvAccounts.View), Windows.Forms.View)
            Me.chNickname.Width = CInt(SubKey.GetValue("NicknameColumnWidth", Me.chNickname.Width))
            Me.chAccount.Width = CInt(SubKey.GetValue("AccountColumnWidth", Me.chAccount.Width))
            Me.chLastLoginTime.Width = CInt(SubKey.GetValue("LastLoginTimeColumnWidth", Me.chLastLoginTime.Width))

            TempCustomLoginMode = CType(SubKey.GetValue("TempCustomLoginMode", TempCustomLoginMode), QQLoginMode)
            TempCustomLoginStatus = CType(SubKey.GetValue("TempCustomLoginStatus", TempCustomLoginStatus), QQStatus)

            FixedCustomLoginMode = CType(SubKey.GetValue("FixedCustomLoginMode", FixedCustomLoginMode), QQLoginMode)
            FixedCustomLoginStatus = CType(SubKey.GetValue("FixedCustomLoginStatus", FixedCustomLoginStatus), QQStatus)

            ' The saved DWORD is matched against the mode values. A missing or unknown value falls
            ' to Case Else and selects plain QQ login. The button's Image object becomes the
            ' marker that FormClosing reads back.
            Select Case SubKey.GetValue("LastLoginMode", QQLoginMode.QQ)
                Case QQLoginMode.QZone
                    Me.tsbLogin.Image = Me.tsmLoginQZone.Image
                    Me.tsbLogin.Text = "登录空间"
                Case QQLoginMode.QQAndQZone
                    Me.tsbLogin.Image = Me.tsmLoginQQAndQZone.Image
                    Me.tsbLogin.Text = "登录 QQ 和空间"
                Case QQLoginMode.Custom
                    Me.tsbLogin.Image = Me.tsmLoginCustom.Image
                    Me.tsbLogin.Text = "自定义登录模式"
                Case Else
                    Me.tsbLogin.Image = Me.tsmLoginQQ.Image
                    Me.tsbLogin.Text = "登录 QQ"
            End Select

            ' The same Rijndael instance is reused. The parameterless CreateDecryptor below uses
            ' these Key and IV properties, so account passwords depend on the admin password hash
            ' set above.
            Crypto.IV = GeneralIV
            Crypto.Key = AdminPasswordKey

            ' CreateSubKey makes sure the Users key exists, so listing its subkeys also works on
            ' the first run.
            Dim RootKey As Microsoft.Win32.RegistryKey = SubKey.CreateSubKey("Users")

            ' Each subkey name under Users is an account number. An account is listed only if its
            ' password decrypts to a non-empty string, but its key is closed either way.
            For Each User As String In RootKey.GetSubKeyNames
                Dim Account As New QQAccount
                Dim UserKey As Microsoft.Win32.RegistryKey = RootKey.OpenSubKey(User)
                Account.Account = User
                Temp = DirectCast(UserKey.GetValue("Password", Nothing), Byte())
                If Not Temp Is Nothing AndAlso Temp.Length <> 0 Then
                    Account.Password = Encoding.UTF8.GetString(Crypto.CreateDecryptor.TransformFinalBlock(Temp, 0, Temp.Length))
                    If Len(Account.Password) > 0 Then
                        Account.Status = CType(UserKey.GetValue("Status", Account.Status), QQStatus)
                        Temp = DirectCast(UserKey.GetValue("Nickname", Nothing), Byte())
                        ' Nickname, remark and last login time are UTF-8 byte values. A missing
                        ' value becomes an empty string, so the list columns never receive
                        ' Nothing.
                        If Temp Is Nothing Then
                            Account.Nickname = String.Empty
                        Else
                            Account.Nickname = Encoding.UTF8.GetString(Temp)
                        End If
                        Temp = DirectCast(UserKey.GetValue("Remark", Nothing), Byte())
                        If Temp Is Nothing Then
                            Account.Remark = String.Empty
                        Else
                            Account.Remark = Encoding.UTF8.GetString(Temp)
                        End If
                        Temp = DirectCast(UserKey.GetValue("LastLoginTime", Nothing), Byte())
                        If Temp Is Nothing Then
                            Account.LastLoginTime = String.Empty
                        Else
                            Account.LastLoginTime = Encoding.UTF8.GetString(Temp)
                        End If
                        Temp = DirectCast(UserKey.GetValue("FlagsState", Nothing), Byte())
                        ' Flag states are copied only from a value of exactly six bytes. Otherwise
                        ' the account keeps the FlagsState array it was created with.
                        If Not Temp Is Nothing AndAlso Temp.Length = 6 Then
                            For index As Integer = 0 To 5
                                Account.FlagsState(index) = Temp(index)
                            Next index
                        End If
                        Dim Item As New ListViewItem
                        ' The QQAccount object is kept in Tag. Other handlers, such as the flag
                        ' reset, read it back from the selected items. The columns are nickname,
                        ' account and last login time.
                        Item.Tag = Account
                        Item.ImageKey = "Offline"
                        Item.Text = Account.Nickname
                        Item.SubItems.Add(Account.Account)
                        Item.SubItems.Add(Account.LastLoginTime)
                        Me.lvAccounts.Items.Add(Item)
                        ' The search box autocomplete accepts either the nickname or the account
                        ' number.
                        Me.cboSearch.AutoCompleteCustomSource.Add(Account.Nickname)
                        Me.cboSearch.AutoCompleteCustomSource.Add(Account.Account)
                    End If
                End If
                UserKey.Close()
            Next User

            RootKey.Close()
            SubKey.Close()

            ' The count shows only the accounts that were actually listed, not every subkey under
            ' Users.
            Me.labInformation.Text = Me.lvAccounts.Items.Count & " 个帐号"

            ' LoadTools fills Tools before the loop. FormClosing later calls ExitTools, but only
            ' when the admin login succeeded.
            LoadTools()

            For Each Tool As ToolItem In Tools
                Dim Item As New ListViewItem
                Item.Text = Tool.Name
                Item.SubItems.Add(Tool.Description)
                ' The columns are name, description, a started marker shown only for running
                ' tools, and automatic or manual startup.
                Item.SubItems.Add(IIf(Tool.IsRunning, "已启动", String.Empty))
                Item.SubItems.Add(IIf(Tool.StartupType = ToolStartupType.Auto, "自动", "手动"))
                Item.Tag = Tool
                frmExtTools.lvList.Items.Add(Item)
            Next Tool

        Else
            ' A cancelled or failed admin login closes the form. FormClosing then saves nothing,
            ' because HasAdminLogin is False.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Both the menu item and the context menu item run this handler. After confirmation, each
    ''' selected account's flag array is cleared in place, so the object in Tag changes too. The
    ''' zeroed bytes are then written under that account's Users subkey.
    ''' </summary>
    Private Sub mnuResetAccountFlags_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResetAccountFlags.Click, cmResetAccountFlags.Click

        On Error Resume Next

        If MsgBox("确定要重置标记状态吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            Dim Account As QQAccount
            For Each Item As ListViewItem In Me.lvAccounts.SelectedItems
                Account = DirectCast(Item.Tag, QQAccount)
                Array.Clear(Account.FlagsState, 0, Account.FlagsState.Length)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Account.Account, _
                "FlagsState", Account.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)
            Next Item
        End If

    End Sub

    ''' <summary>
    ''' A hidden form is shown first, then brought to the foreground even if it was only behind
    ''' other windows.
    ''' </summary>
    Private Sub cmShowMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmShowMain.Click

        On Error Resume Next

        If Not Me.Visible Then
            Me.Show()
        End If
        SwitchToThisWindow(Me.Handle, True)

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next

        ' With the hide option checked, minimizing removes the window entirely. The tray icon's
        ' double-click or its context menu are then the way back.
        If Me.WindowState = FormWindowState.Minimized AndAlso Me.mnuMinimizedHide.Checked Then
            Me.Hide()
        End If

    End Sub

    Private Sub mnuOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOption.Click

        On Error Resume Next

        frmOption.ShowDialog()

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        On Error Resume Next

        frmAbout.ShowDialog()

    End Sub

    Private Sub niTray_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles niTray.MouseDoubleClick

        On Error Resume Next

        ' Only a left double-click reacts. Before the admin login has succeeded, the admin login
        ' dialog is brought forward instead of the main window, which Load has not finished
        ' preparing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If HasAdminLogin Then
                If Not Me.Visible Then
                    Me.Show()
                End If
                SwitchToThisWindow(Me.Handle, True)
            Else
                SwitchToThisWindow(frmAdminLogin.Handle, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The login handlers pass the currently selected list items and the chosen mode to AddLogin.
    ''' The main menu and the context menu share each handler.
    ''' </summary>
    Private Sub mnuLoginQQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoginQQ.Click, _
    cmLoginQQ.Click

        On Error Resume Next

        AddLogin(Me.lvAccounts.SelectedItems, QQLoginMode.QQ)

    End Sub

    Private Sub mnuLoginQZone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoginQZone.Click, _
    cmLoginQZone.Click

        On Error Resume Next

        AddLogin(Me.lvAccounts.SelectedItems, QQLoginMode.QZone)

    End Sub

    Private Sub mnuLoginQQAndQZone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoginQQAndQZone.Click, _
    cmLoginQQAndQZone.Click

        On Error Resume Next

        AddLogin(Me.lvAccounts.SelectedItems, QQLoginMode.QQAndQZone)

    End Sub

End Class
