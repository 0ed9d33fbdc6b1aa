Imports System.Text
Imports Microsoft.Win32

Public Class LoginTests

    ''' <summary>Stores accounts 10001.. and the QQ path, then starts the main window.</summary>
    Private Shared Function StartWith(ByVal Path As String, ByVal Count As Integer) As frmMain
        For Index As Integer = 1 To Count
            StoreAccount(CStr(10000 + Index), "User" & Index, "pw" & Index)
        Next
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & ProgramKey, "QQPath", Encoding.UTF8.GetBytes(Path), RegistryValueKind.Binary)
        Return StartMain()
    End Function

    Private Shared Function AccountOf(ByVal Main As frmMain, ByVal Account As String) As QQAccount
        Return CType(ItemOf(Main, Account).Tag, QQAccount)
    End Function

    <Fact()> _
    Public Sub QQLoginStartsTheClientForEachSelectedAccount()
        Run(Sub()
                Dim Main As frmMain = StartWith(QQClient, 2)
                SelectOnly(Main, "10001", "10002")
                Choose(Main.mnuLoginQQ)
                Pump(Function() LoginQueue.Count = 0 AndAlso LoginDequeue.Count = 0)
                For Each Account As String In {"10001", "10002"}
                    Dim Item As ListViewItem = ItemOf(Main, Account)
                    Dim Info As QQLoginInfo = AccountOf(Main, Account).LoginInfo
                    Assert.True(Info.Result)
                    Assert.Contains("QQUIN:" & Account & " PWDHASH:", Info.Process.StartInfo.Arguments)
                    Assert.DoesNotContain("/STAT", Info.Process.StartInfo.Arguments)
                    Assert.NotEqual(String.Empty, Item.SubItems(2).Text)
                    Assert.Equal(Item.SubItems(2).Text, Encoding.UTF8.GetString(CType(Value("\Users\" & Account, "LastLoginTime"), Byte())))
                    Pump(Function() Item.ImageKey = "Online")
                Next
                Assert.Equal(0, Forms.frmLoginReport.lvReport.Items.Count)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ClientThatCannotStartFailsWithApplicationAndIsReported()
        Run(Sub()
                Dim Main As frmMain = StartWith("/nonexistent/QQ.exe", 1)
                SelectOnly(Main, "10001")
                Main.tsbLogin.PerformButtonClick()
                Pump(Function() Forms.frmLoginReport.lvReport.Items.Count = 1)
                Assert.Equal(QQLoginFailReason.Application, AccountOf(Main, "10001").LoginInfo.FailReason)
                Dim Row As ListViewItem = Forms.frmLoginReport.lvReport.Items(0)
                Assert.Equal("10001", Row.SubItems(1).Text)
                Assert.StartsWith("程序问题 (错误代码:0x00000004)", Row.SubItems(2).Text)
                Assert.Equal(String.Empty, ItemOf(Main, "10001").SubItems(2).Text)
                Assert.True(Main.labErrorReport.Enabled)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub ClientThatExitsBeforeSigningInFailsWithProcess()
        Run(Sub()
                Dim Main As frmMain = StartWith("/bin/true", 1)
                SelectOnly(Main, "10001")
                PressKey(Main, "lvAccounts_KeyDown", Keys.Enter)
                Pump(Function() Forms.frmLoginReport.lvReport.Items.Count = 1)
                Assert.Equal(QQLoginFailReason.Process, AccountOf(Main, "10001").LoginInfo.FailReason)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub CustomLoginPassesItsStatusWithoutChangingTheAccountAndRecordsItsTime()
        Run(Sub()
                Dim Main As frmMain = StartWith(QQClient, 1)
                SelectOnly(Main, "10001")
                Answer(Sub(f)
                           Dim Custom As frmLoginCustom = CType(f, frmLoginCustom)
                           Custom.cboLoginStatus.SelectedIndex = QQStatus.Invisible
                           Custom.btnOK.PerformClick()
                       End Sub)
                Choose(Main.mnuLoginCustom)
                Dim Info As QQLoginInfo = AccountOf(Main, "10001").LoginInfo
                Pump(Function() Info.Result)
                Assert.EndsWith("/STAT:40", Info.Process.StartInfo.Arguments)
                Assert.Equal(QQStatus.None, AccountOf(Main, "10001").Status)
                Assert.Equal(QQStatus.Invisible, TempCustomLoginStatus)
                Pump(Function() ItemOf(Main, "10001").ImageKey = "Online")
                ' The copy's new time reaches the row's own account, which the status bar reads.
                Pump(Function() ItemOf(Main, "10001").SubItems(2).Text <> String.Empty)
                Dim Time As String = ItemOf(Main, "10001").SubItems(2).Text
                Assert.Equal(Time, AccountOf(Main, "10001").LastLoginTime)
                Pump(Function() Main.labInformation.Text.EndsWith("最后登录时间:" & Time))
            End Sub)
    End Sub

    <Fact()> _
    Public Sub EscapeCancelsTheQueueAfterTheCurrentAccount()
        Run(Sub()
                Dim Main As frmMain = StartWith(QQClient, 3)
                SelectOnly(Main, "10001", "10002", "10003")
                Choose(Main.mnuLoginQQ)
                Pump(Function() LoginCurrent IsNot Nothing)
                PressKey(Main, "lvAccounts_KeyDown", Keys.Escape)
                Assert.False(LoginCancel)
                Assert.Equal(0, LoginQueue.Count)
                Assert.True(AccountOf(Main, "10001").LoginInfo.Result)
                Assert.Null(AccountOf(Main, "10002").LoginInfo.Process)
                Assert.Null(AccountOf(Main, "10003").LoginInfo.Process)
                ' New logins run after a cancel.
                SelectOnly(Main, "10002")
                Choose(Main.mnuLoginQQ)
                Pump(Function() AccountOf(Main, "10002").LoginInfo.Result)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub RowTurnsOfflineWhenTheClientEnds()
        Run(Sub()
                Dim Main As frmMain = StartWith(QQClient, 1)
                SelectOnly(Main, "10001")
                Choose(Main.mnuLoginQQ)
                Dim Item As ListViewItem = ItemOf(Main, "10001")
                Pump(Function() Item.ImageKey = "Online")
                AccountOf(Main, "10001").LoginInfo.Process.Kill()
                Pump(Function() Item.ImageKey = "Offline")
            End Sub)
    End Sub

    <Fact()> _
    Public Sub AutoExitClosesTheMainWindowOrPromptsWhenTheQueueRunsOut()
        Run(Sub()
                Registry.SetValue("HKEY_LOCAL_MACHINE\" & ProgramKey, "AutoExit", 1, RegistryValueKind.DWord)
                Registry.SetValue("HKEY_LOCAL_MACHINE\" & ProgramKey, "AutoExitPrompt", 1, RegistryValueKind.DWord)
                Dim Main As frmMain = StartWith("/bin/true", 1)
                SelectOnly(Main, "10001")
                Choose(Main.mnuLoginQQ)
                Dim Prompt As frmAutoExit = Forms.frmAutoExit
                Pump(Function() Prompt.Visible)
                Prompt.btnCancel.PerformClick()
                Assert.False(Main.IsDisposed)
                AutoExitPrompt = False
                Choose(Main.mnuLoginQQ)
                Pump(Function() Main.IsDisposed)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub SafeEditOfTheClientIsHeldWhileTheProgramRuns()
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "qq2009-client")
        Dim SafeEdit As String = IO.Path.Combine(Folder, "SafeEdit.dll")
        IO.Directory.CreateDirectory(Folder)
        IO.File.WriteAllBytes(SafeEdit, New Byte(9) {})
        Run(Sub()
                Dim Main As frmMain = StartWith(IO.Path.Combine(Folder, "QQ.exe"), 1)
                Assert.Throws(Of IO.IOException)(Sub() IO.File.OpenRead(SafeEdit).Dispose())
                Main.Close()
                IO.File.OpenRead(SafeEdit).Dispose()
            End Sub)
        IO.Directory.Delete(Folder, True)
    End Sub

End Class
