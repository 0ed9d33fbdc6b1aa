Imports Microsoft.Win32

Public Class StartTests

    <Fact()> _
    Public Sub MainWindowLoadsStoredAccounts()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                StoreAccount("10002", "Bob", "pw2")
                Dim Main As frmMain = StartMain()
                Assert.Equal(2, Main.lvAccounts.Items.Count)
                Assert.Equal("Alice", ItemOf(Main, "10001").Text)
                Assert.Equal("pw2", CType(ItemOf(Main, "10002").Tag, QQAccount).Password)
                ' With nothing selected, the status line shows the number of accounts.
                Assert.Equal("2 个帐号", Main.labInformation.Text)
                ' The Register menu item is not available.
                Assert.False(Main.mnuRegister.Available)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub FirstRunSaysSoAndOpensOptions()
        Run(Sub()
                ' No accounts are stored, which counts as a first run.
                Dim Main As frmMain = StartMain()
                Assert.Contains("首次运行本程序", Messages(0))
                ' The first-run message is the first dialog, and Options is the second.
                Assert.Equal(GetType(frmOption), Dialogs(1))
                Restart(Main)
                ' A second start shows neither of them again, so the count stays at two.
                Assert.Equal(2, Dialogs.Count)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub SettingsSavedOnCloseAreLoadedAtTheNextStart()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                Dim Main As frmMain = StartMain()
                ' Each setting is changed through its own menu item or button. Restart then closes
                ' this window and opens a new one that must load them.
                Choose(Main.mnuDetails)
                Choose(Main.mnuTopMost)
                Choose(Main.mnuToolBar)
                Choose(Main.mnuLoginMinimize)
                Main.tsmLoginQZone.PerformClick()
                Main.Size = New Drawing.Size(500, 400)
                Main = Restart(Main)
                Assert.Equal(View.Details, Main.lvAccounts.View)
                Assert.True(Main.TopMost)
                Assert.False(Main.barTool.Visible)
                Assert.False(Main.cboSearch.Visible)
                Assert.True(Main.mnuLoginMinimize.Checked)
                ' The chosen login action's image becomes the toolbar login button's image, and
                ' after the restart it is the same image object.
                Assert.Same(Main.tsmLoginQZone.Image, Main.tsbLogin.Image)
                Assert.Equal(New Drawing.Size(500, 400), Main.Size)
            End Sub)
    End Sub

    <Fact()> _
    Public Sub SecondStartHandsOverToTheFirst()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw1")
                ' Runs the built program itself, not the test runner, from the test output folder.
                Dim Program As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QQ2009登录器.exe")
                Dim First As Process = Process.Start(New ProcessStartInfo(Program) With {.UseShellExecute = False})
                Try
                    ' Gives the first instance time to start before the second one is launched.
                    Threading.Thread.Sleep(4000)
                    Assert.False(First.HasExited)
                    Dim Second As Process = Process.Start(New ProcessStartInfo(Program) With {.UseShellExecute = False})
                    ' The second instance must exit on its own within 20 seconds with exit code 0,
                    ' while the first keeps running.
                    Assert.True(Second.WaitForExit(20000))
                    Assert.Equal(0, Second.ExitCode)
                    Assert.False(First.HasExited)
                Finally
                    ' The first instance is killed even when an assertion fails.
                    First.Kill()
                End Try
            End Sub)
    End Sub

End Class
