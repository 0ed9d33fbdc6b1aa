Imports System.Text

Public Class ReportTests

    <Fact()> _
    Public Sub ReportGoesToAnAccountCopiesALineAndClears()
        Run(Sub()
                StoreAccount("10001", "Alice", "pw")
                StoreAccount("10002", "Bob", "pw")
                ' A path that cannot exist makes the login of each selected account fail, so every
                ' account lands in the report.
                QQPath = "/nonexistent/QQ.exe"
                Dim Main As frmMain = StartMain()
                SelectOnly(Main, "10001", "10002")
                Choose(Main.mnuLoginQQ)
                Dim Report As frmLoginReport = Forms.frmLoginReport
                ' Waits until both failures are listed and the main window's error-report label is
                ' enabled.
                Pump(Function() Report.lvReport.Items.Count = 2 AndAlso Main.labErrorReport.Enabled)
                ' Builds a handler that selects the report row of the given account.
                Dim Pick As Func(Of String, Action(Of Form)) = _
                    Function(Account) Sub(f)
                                          Report.lvReport.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = Account).Selected = True
                                      End Sub
                Answer(Sub(f)
                           Pick("10002")(f)
                           ' Goto selects that account alone in the main list.
                           Choose(Report.cmGoto)
                       End Sub)
                Main.labErrorReport.PerformClick()
                PumpAnswers()
                Assert.Equal({"10002"}, Main.lvAccounts.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                Answer(Sub(f)
                           Pick("10001")(f)
                           Choose(Report.cmCopy)
                           Choose(Report.mnuClearAll)
                       End Sub)
                Main.labErrorReport.PerformClick()
                PumpAnswers()
                ' A copied line is nickname(account), a tab, then the error text with its code and
                ' a trailing space.
                Assert.Equal("Alice(10001)" & vbTab & "程序问题 (错误代码:0x00000004) ", Clipboard.GetText())
                Assert.Equal(0, Report.lvReport.Items.Count)
                ' Clearing the report disables the label again.
                Pump(Function() Not Main.labErrorReport.Enabled)
            End Sub)
    End Sub

End Class
