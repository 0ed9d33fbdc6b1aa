Imports System.Text

Public Class OptionTests

    ''' <summary>Opens the Options page that holds a button, as a user must, and presses it.</summary>
    Private Shared Function Press(ByVal Pick As Func(Of frmOption, Button)) As Action(Of Form)
        Return Sub(f)
                   Dim Target As Button = Pick(CType(f, frmOption))
                   Dim Page As Control = Target.Parent
                   ' Walks up through nested containers until it reaches the enclosing TabPage.
                   ' The button must therefore sit on some page of tabPages.
                   Do Until TypeOf Page Is TabPage
                       Page = Page.Parent
                   Loop
                   CType(f, frmOption).tabPages.SelectedTab = CType(Page, TabPage)
                   Target.PerformClick()
               End Sub
    End Function

    <Fact()> _
    Public Sub OptionsAreStoredAndLoadedAtTheNextStart()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Dim Main As frmMain = StartMain()
                ' The handlers run in order: Browse is pressed, the file dialog is answered with
                ' QQClient, and then the Options dialog is checked and filled in.
                Answer(Sub(f) CType(f, frmOption).btnBrowse.PerformClick(), _
                       ChooseFile(QQClient), _
                       Sub(f)
                           Dim Options As frmOption = CType(f, frmOption)
                           ' Choosing the client fills the path box and sets the version list to
                           ' QQ2009SP6.
                           Assert.Equal(QQClient, Options.txtQQPath.Text)
                           Assert.Equal(QQVersions.QQ2009SP6, CType(Options.cboQQVersion.SelectedIndex, QQVersions))
                           Options.txtFlagName0.Text = "好友"
                           Options.chkEnableSound.Checked = True
                           Options.chkAutoExit.Checked = True
                           Options.chkAutoExitPrompt.Checked = False
                           Options.btnOK.PerformClick()
                       End Sub)
                Choose(Main.mnuOption)
                PumpAnswers()
                ' FlagName0 is stored as a UTF-8 byte array rather than a string value, so it is
                ' decoded before comparing.
                Assert.Equal("好友", Encoding.UTF8.GetString(CType(Value("", "FlagName0"), Byte())))
                ' Restart reloads the settings, so the checks that follow read the shared settings
                ' and the new window's menus as loaded from the registry.
                Main = Restart(Main)
                Assert.Equal(QQClient, QQPath)
                Assert.Equal(QQVersions.QQ2009SP6, QQVersion)
                Assert.True(EnableSound)
                Assert.True(AutoExit)
                Assert.False(AutoExitPrompt)
                ' The flag name renames both the menu entry and the context-menu entry.
                Assert.Equal("好友", Main.mnuAccountFlag0.Text)
                Assert.Equal("好友", Main.cmAccountFlag0.Text)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub OptionsResetMarksAndClearLastLoginTimes()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                ' FlagsState holds six bytes for each account; here the first two flags are set
                ' and the sixth byte is 4.
                Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\" & ProgramKey & "\Users\10001", "FlagsState", New Byte() {1, 1, 0, 0, 0, 4})
                ' LastLoginTime is kept as UTF-8 bytes and shown as text in the account list's
                ' third column.
                Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\" & ProgramKey & "\Users\10001", "LastLoginTime", Encoding.UTF8.GetBytes("2009-10-01 08:00:00"))
                Dim Main As frmMain = StartMain()
                Assert.Equal("2009-10-01 08:00:00", ItemOf(Main, "10001").SubItems(2).Text)
                ' Answers in order: reset the flags, confirm the message, clear the login times,
                ' confirm again, then cancel Options. Press switches to the right tab each time.
                Answer(Press(Function(o) o.btnResetFlags), OK, Press(Function(o) o.btnLastLoginTimeClear), OK, Cancel)
                Choose(Main.mnuOption)
                PumpAnswers()
                ' Clearing updates the open list at once, before any restart.
                Assert.Equal(String.Empty, ItemOf(Main, "10001").SubItems(2).Text)
                Main = Restart(Main)
                Dim Account As QQAccount = CType(ItemOf(Main, "10001").Tag, QQAccount)
                ' After the reset and a restart, all six flag bytes read back as zero.
                Assert.Equal(New Byte(5) {}, Account.FlagsState)
                Assert.Equal(String.Empty, Account.LastLoginTime)
            End Sub)
    End Sub

    ''' <summary>
    ''' Builds a handler that fills in the old password, enters the new one twice, and presses OK in
    ''' Options.
    ''' </summary>
    Private Shared Function SetPassword(ByVal OldPassword As String, ByVal NewPassword As String) As Action(Of Form)
        Return Sub(f)
                   Dim Options As frmOption = CType(f, frmOption)
                   Options.txtOldPassword.Text = OldPassword
                   Options.txtNewPassword.Text = NewPassword
                   Options.txtNewPasswordAgain.Text = NewPassword
                   Options.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Builds a handler for the admin login dialog that is shown at start.
    ''' </summary>
    Private Shared Function LogOn(ByVal Password As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, frmAdminLogin).txtPassword.Text = Password
                   CType(f, frmAdminLogin).btnOK.PerformClick()
               End Sub
    End Function

    <Fact()> _
    Public Sub AdminPasswordReencryptsAccountsAndIsAskedAtStart()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                Dim Main As frmMain = StartMain()
                ' The stored password bytes are captured so that the next check can see them
                ' change once an admin password is set.
                Dim Before As Byte() = CType(Value("\Users\10001", "Password"), Byte())
                Answer(SetPassword("", "admin"))
                Choose(Main.mnuOption)
                PumpAnswers()
                ' Setting an admin password rewrites the account's stored password bytes.
                Assert.NotEqual(Before, CType(Value("\Users\10001", "Password"), Byte()))
                ' The stored admin password does not contain the plain text.
                Assert.DoesNotContain("admin", Encoding.UTF8.GetString(CType(Value("", "AdminPassword"), Byte())))
                ' At restart, a wrong password raises one message answered with OK, and the second
                ' attempt succeeds.
                Answer(LogOn("wrong"), OK, LogOn("admin"))
                Main = Restart(Main)
                Assert.True(HasAdminLogin)
                Assert.Equal({"您键入的口令不正确！"}, Messages)
                ' After the rewrite and the login, the account password still reads back as pw1.
                Assert.Equal("pw1", CType(ItemOf(Main, "10001").Tag, QQAccount).Password)
                ' Changing it again needs the old password.
                Answer(SetPassword("bad", "new"), OK, Cancel)
                Choose(Main.mnuOption)
                PumpAnswers()
                ' A wrong old password is refused with its own message, and the admin password
                ' stays admin.
                Assert.Equal("您键入的旧口令不正确！", Messages.Last())
                Assert.Equal("admin", AdminPassword)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub OptionsThatCannotBeStoredKeepTheDialogOpenAndTheOldAdminPassword()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                Dim Main As frmMain = StartMain()
                ' With the program's root key unwritable, the first OK tries to store an admin
                ' password and the second tries to store the options with no password. Each
                ' attempt fails with a message answered by OK, and Cancel ends the dialog.
                Unwritable(String.Empty, Sub()
                                             Answer(SetPassword("", "admin"), OK, SetPassword("", ""), OK, Cancel)
                                             Choose(Main.mnuOption)
                                             PumpAnswers()
                                         End Sub)
                ' Two different messages appear, in this order: first the password failure, then
                ' the options failure.
                Assert.Equal({"无法保存管理员口令！", "无法保存选项！"}, Messages)
                ' When storing fails, neither the admin password nor its key is changed in memory.
                Assert.Equal(String.Empty, AdminPassword)
                Assert.Equal(New Byte(31) {}, AdminPasswordKey)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ThreeWrongAdminPasswordsCloseTheProgram()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                Dim Main As frmMain = StartMain()
                Answer(SetPassword("", "admin"))
                Choose(Main.mnuOption)
                PumpAnswers()
                ' Three wrong passwords are entered in a row. The first two each raise a message
                ' answered with OK; the third raises none and ends the program, so Messages holds
                ' two.
                Answer(LogOn("a"), OK, LogOn("b"), OK, LogOn("c"))
                Main.Close()
                Forget()
                ' After the close, Forms.frmMain is read again, so Show opens a new window that
                ' asks for the admin password.
                Main = Forms.frmMain
                Main.Show()
                PumpAnswers()
                Assert.False(HasAdminLogin)
                Assert.True(Main.IsDisposed)
                Assert.Equal(2, Messages.Count)
                ' The window is disposed before any account is loaded into its list.
                Assert.Equal(0, Main.lvAccounts.Items.Count)
            End Sub)
    End Sub

End Class
