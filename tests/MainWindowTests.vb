''' <summary>
''' Drives the main account window through its controls and checks what a user would see: search
''' selection and history, view and bar toggles, the status line, selection commands and the
''' clipboard, the tray icon, the About box and the registration dialog. Each test stores accounts
''' first, then opens the window with StartMain and works only through controls, menu items and
''' event handlers, all inside Run. Dialogs are answered by the handlers passed to Answer, listed in
''' the order the dialogs are expected to open. The message texts shown along the way are read back
''' from Messages.
''' </summary>
Public Class MainWindowTests

    Private Shared Sub Search(ByVal Main As frmMain, ByVal Text As String)
        Main.cboSearch.Text = Text
        PressKey(Main, "cboSearch_KeyDown", Keys.Enter)
    End Sub

    ''' <summary>
    ''' Returns the second column of each selected row, which holds the account number rather than
    ''' the nickname shown as the item text.
    ''' </summary>
    Private Shared Function Selected(ByVal Main As frmMain) As String()
        Return Main.lvAccounts.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    <Fact()> _
    Public Sub SearchPrefersNicknamesThenExactMatches()
        Run(Sub()
                StoreAccount("30001", "Bob12", "pw")
                StoreAccount("30002", "Bob", "pw")
                StoreAccount("12", "Ann", "pw")
                Dim Main As frmMain = StartMain()
                ' "bob" equals the nickname Bob (ignoring case) and is also the start of the
                ' nickname Bob12. Only 30002 is selected, so the exact nickname wins.
                Search(Main, "bob")
                Assert.Equal({"30002"}, Selected(Main))
                ' "12" is Ann's whole account number and also part of the nickname Bob12. 30001 is
                ' selected, so a nickname match ranks above an account match.
                Search(Main, "12")
                Assert.Equal({"30001"}, Selected(Main))
                ' "3000" begins both 30001 and 30002 and matches no nickname, yet exactly one row
                ' ends up selected.
                Search(Main, "3000")
                Assert.Single(Selected(Main))
                ' A search with no match leaves its text in the box.
                Search(Main, "nobody")
                Assert.Equal("nobody", Main.cboSearch.Text)
                ' The history keeps each earlier search, newest first; "nobody" does not appear in
                ' it.
                Assert.Equal({"3000", "12", "bob"}, Main.cboSearch.Items.Cast(Of String).ToArray())
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ViewMenuTogglesBarsTopMostAndViewAndStatusFollowsSelection()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                StoreAccount("10002", "Bob", "pw")
                Dim Main As frmMain = StartMain()
                Choose(Main.mnuToolBar)
                Assert.False(Main.barTool.Visible)
                Assert.False(Main.cboSearch.Visible)
                Choose(Main.mnuStatusBar)
                Assert.False(Main.barStatus.Visible)
                Choose(Main.mnuSmallIcon)
                Assert.Equal(View.SmallIcon, Main.lvAccounts.View)
                Main.tsbTopMost.PerformClick()
                Assert.True(Main.TopMost)
                SelectOnly(Main, "10001")
                ' With one row selected, the status line shows nickname(account) and a last-login
                ' label. No time follows because none was stored for 10001.
                Assert.Equal("Alice(10001)　最后登录时间:", Main.labInformation.Text)
                SelectOnly(Main, "10001", "10002")
                ' With two or more rows selected, the status line shows only their count.
                Assert.Equal("选定 2 个帐号", Main.labInformation.Text)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub CopySelectAndInvertWorkOnTheSelection()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                StoreAccount("10002", "Bob", "pw")
                StoreAccount("10003", "Carol", "pw")
                Dim Main As frmMain = StartMain()
                Choose(Main.mnuSelectAll)
                Assert.Equal(3, Main.lvAccounts.SelectedItems.Count)
                SelectOnly(Main, "10002")
                Choose(Main.mnuSelectInverted)
                ' Inverting a selection of 10002 out of three rows leaves 10001 and 10003. The
                ' result is sorted because row order is not what is tested.
                Assert.Equal({"10001", "10003"}, Selected(Main).OrderBy(Function(a) a).ToArray())
                Choose(Main.mnuCopyAccount)
                ' Copied accounts are joined by vbNewLine, one per selected row. Exactly two parts
                ' are expected, so no line break may trail the text.
                Assert.Equal({"10001", "10003"}, Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None).OrderBy(Function(a) a).ToArray())
                ' Copies the nicknames of the same two selected rows.
                Main.tsbCopyNickName.PerformClick()
                Assert.Equal({"Alice", "Carol"}, Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None).OrderBy(Function(a) a).ToArray())
            End Sub)
    End Sub

    <Fact()> _
    Public Sub TrayShowsTheHiddenWindowAndExits()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Dim Main As frmMain = StartMain()
                Assert.True(Main.niTray.Visible)
                Main.Hide()
                Main.cmShowMain.PerformClick()
                Assert.True(Main.Visible)
                Main.Hide()
                ' The double-click handler is private, so it is called through reflection with a
                ' left-button, two-click MouseEventArgs, as the tray icon would raise it.
                Main.GetType().GetMethod("niTray_MouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                    .Invoke(Main, New Object() {Main.niTray, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
                Assert.True(Main.Visible)
                ' Exit from the tray menu disposes the main window rather than only hiding it.
                Main.cmExit.PerformClick()
                Assert.True(Main.IsDisposed)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub AboutShowsTheVersion()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Dim Main As frmMain = StartMain()
                Dim Version As String = Nothing
                ' The label is read while the About dialog is open; the handler then closes the
                ' dialog with the dialog's own button.
                Answer(Sub(f)
                           Version = CType(f, frmAbout).labVersion.Text
                           CType(f, frmAbout).btnClose.PerformClick()
                       End Sub)
                Choose(Main.mnuAbout)
                ' The expected text is the prefix followed by the product version of the assembly
                ' that holds frmAbout.
                Assert.Equal("版本:" & FileVersionInfo.GetVersionInfo(GetType(frmAbout).Assembly.Location).ProductVersion, Version)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub RegisterRefusesAnEmptyAndAWrongCode()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                StartMain()
                ' Builds a dialog handler that types the given code and presses Register.
                Dim Enter As Func(Of String, Action(Of Form)) = _
                    Function(Code) Sub(f)
                                       CType(f, frmRegister).txtRegisterCode.Text = Code
                                       CType(f, frmRegister).btnRegister.PerformClick()
                                   End Sub
                ' An empty code and then a wrong code each raise a message, answered with OK; the
                ' final Cancel leaves the dialog.
                Answer(Enter(""), OK, Enter("ABCD-1234-EFGH"), OK, Cancel)
                Assert.NotEqual(DialogResult.OK, Forms.frmRegister.ShowDialog())
                ' Exactly two messages appear, one for each refused code, in the order the codes
                ' were entered.
                Assert.Equal({"请填写注册码！", "您填写的注册码不正确！"}, Messages)
                ' No registration code value is written under the program key.
                Assert.Null(Value("", "RegCode"))
            End Sub)
    End Sub

End Class
