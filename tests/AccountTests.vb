Imports System.Text

Public Class AccountTests

    ''' <summary>Fills the add dialog as a user does: nickname box left empty, then account and password.</summary>
    Friend Shared Function Fill(ByVal Account As String, ByVal Password As String) As Action(Of Form)
        Return Sub(f)
                   Dim Dialog As frmAddAccount = CType(f, frmAddAccount)
                   Dialog.txtAccount.Focus()
                   Dialog.txtAccount.Text = Account
                   Dialog.txtPassword.Text = Password
                   Dialog.btnOK.PerformClick()
               End Sub
    End Function

    <Fact()> _
    Public Sub AddedAccountIsStoredEncryptedAndLoadedAgain()
        Run(Sub()
                Dim Main As frmMain = StartMain()
                Answer(Fill("20001", "secret"))
                Choose(Main.mnuAddAccount)
                PumpAnswers()
                Assert.Equal("20001", ItemOf(Main, "20001").Text)
                Dim Stored As Byte() = CType(Value("\Users\20001", "Password"), Byte())
                Assert.Equal(16, Stored.Length)
                Assert.DoesNotContain("secret", Encoding.UTF8.GetString(Stored))
                Main = Restart(Main)
                Dim Account As QQAccount = CType(ItemOf(Main, "20001").Tag, QQAccount)
                Assert.Equal("secret", Account.Password)
                Assert.Equal("20001", Account.Nickname)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub AddDialogRefusesEmptyAccountDuplicateEmptyPasswordAndAnUnstorableAccount()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Dim Main As frmMain = StartMain()
                Unwritable("\Users\20003", Sub()
                                               Answer(Fill("", "pw"), OK, Fill("10001", "pw"), OK, Fill("20002", ""), OK, Fill("20003", "pw"), OK, Cancel)
                                               Choose(Main.mnuAddAccount)
                                               PumpAnswers()
                                           End Sub)
                Assert.Equal({"帐号不能为空！", "该帐号已存在！", "密码不能为空！", "无法保存帐号！"}, Messages)
                Assert.Equal(1, Main.lvAccounts.Items.Count)
                Assert.Null(Value("\Users\20002", "Password"))
            End Sub)
    End Sub

    <Fact()> _
    Public Sub EditRefusesAnEmptyPasswordOrAnUnstorableChangeAndStoresTheChange()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                Dim Main As frmMain = StartMain()
                SelectOnly(Main, "10001")
                Dim Change As Action(Of Form) = _
                    Sub(f)
                        Dim Dialog As frmEditAccount = CType(f, frmEditAccount)
                        Dialog.txtNickname.Text = "Alicia"
                        Dialog.txtPassword.Text = "new"
                        Dialog.cboStatus.SelectedIndex = QQStatus.Busy
                        Dialog.btnOK.PerformClick()
                    End Sub
                Unwritable("\Users\10001", Sub()
                                               Answer(Sub(f)
                                                          Dim Dialog As frmEditAccount = CType(f, frmEditAccount)
                                                          Dialog.txtPassword.Text = String.Empty
                                                          Dialog.btnOK.PerformClick()
                                                      End Sub, OK, Change, OK, Cancel)
                                               Choose(Main.mnuEditAccount)
                                               PumpAnswers()
                                           End Sub)
                Assert.Equal({"密码不能为空！", "无法保存帐号！"}, Messages)
                Assert.Equal("Alice", ItemOf(Main, "10001").Text)
                Answer(Change)
                Choose(Main.mnuEditAccount)
                PumpAnswers()
                Main = Restart(Main)
                Dim Account As QQAccount = CType(ItemOf(Main, "10001").Tag, QQAccount)
                Assert.Equal("Alicia", ItemOf(Main, "10001").Text)
                Assert.Equal("new", Account.Password)
                Assert.Equal(QQStatus.Busy, Account.Status)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub DeletedAccountsLeaveTheListAndTheRegistry()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                StoreAccount("10002", "Bob", "pw")
                StoreAccount("10003", "Carol", "pw")
                Dim Main As frmMain = StartMain()
                SelectOnly(Main, "10001")
                Answer(Cancel)
                Choose(Main.mnuDeleteAccount)
                PumpAnswers()
                Assert.NotNull(ItemOf(Main, "10001"))
                Answer(OK)
                Choose(Main.mnuDeleteAccount)
                PumpAnswers()
                SelectOnly(Main, "10002")
                Answer(OK)
                PressKey(Main, "lvAccounts_KeyDown", Keys.Delete)
                Assert.Equal(3, Messages.Count)
                Assert.Contains("Alice(10001)", Messages(0))
                Assert.Null(ItemOf(Main, "10001"))
                Assert.Null(ItemOf(Main, "10002"))
                Assert.Null(Value("\Users\10001", "Password"))
                Assert.Null(Value("\Users\10002", "Password"))
                Assert.Equal("1 个帐号", Main.labInformation.Text)
                Assert.Equal(1, Restart(Main).lvAccounts.Items.Count)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub MarksAndLastLoginTimeOfAnAddedAccountAreLoadedAgain()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                QQPath = QQClient
                Dim Main As frmMain = StartMain()
                Answer(Fill("20001", "secret"))
                Choose(Main.mnuAddAccount)
                PumpAnswers()
                Choose(Main.mnuAccountFlag0)
                Choose(Main.mnuAccountFlag7)
                Choose(Main.mnuLoginQQ)
                Pump(Function() ItemOf(Main, "20001").SubItems(2).Text <> String.Empty)
                Dim LoginTime As String = ItemOf(Main, "20001").SubItems(2).Text
                CType(ItemOf(Main, "20001").Tag, QQAccount).LoginInfo.Process.Kill()
                Main = Restart(Main)
                Dim Account As QQAccount = CType(ItemOf(Main, "20001").Tag, QQAccount)
                Assert.Equal(New Byte() {1, 0, 0, 0, 0, 2}, Account.FlagsState)
                Assert.Equal(LoginTime, Account.LastLoginTime)
                ' The menu shows the marks that the selection shares, and Checked clears them.
                SelectOnly(Main, "10001", "20001")
                Main.mnuEdit.ShowDropDown()
                Main.mnuAccountFlags.ShowDropDown()
                Assert.Equal(CheckState.Indeterminate, Main.mnuAccountFlag0.CheckState)
                Main.mnuEdit.HideDropDown()
                SelectOnly(Main, "20001")
                Choose(Main.mnuAccountFlag0)
                Assert.Equal(0, Account.FlagsState(0))
                Answer(OK)
                Choose(Main.mnuResetAccountFlags)
                PumpAnswers()
                Assert.Equal(New Byte(5) {}, CType(Value("\Users\20001", "FlagsState"), Byte()))
            End Sub)
    End Sub

End Class
