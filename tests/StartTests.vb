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
                Assert.Equal("2 个帐号", Main.labInformation.Text)
            End Sub)
    End Sub

End Class
