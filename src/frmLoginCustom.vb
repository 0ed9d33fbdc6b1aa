Public Class frmLoginCustom
    Public LoginMode As QQLoginMode
    Public LoginStatus As QQStatus

    Private Sub frmLoginCustom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Select Case LoginMode
            Case QQLoginMode.QZone : rbLoginQZone.Checked = True '空间
            Case QQLoginMode.QQAndQZone : rbLoginQQAndQZone.Checked = True 'QQ 和空间
            Case Else : rbLoginQQ.Checked = True 'QQ
        End Select
        ' Status values are used directly as list indexes, so they must follow the item order;
        ' index 0 is "(默认)".
        cboLoginStatus.SelectedIndex = LoginStatus
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        Select Case True
            Case rbLoginQZone.Checked
                LoginMode = QQLoginMode.QZone
            Case rbLoginQQAndQZone.Checked
                LoginMode = QQLoginMode.QQAndQZone
            Case Else
                LoginMode = QQLoginMode.QQ
        End Select

        LoginStatus = cboLoginStatus.SelectedIndex

        Dim AccountList As New List(Of QQAccount)
        For Each QQItem As ListViewItem In frmMain.lvAccounts.SelectedItems
            ' Copies into a new account, so the status is set only on the queued copy, not on the
            ' account stored in the list item.
            Dim NewAccount As New QQAccount
            NewAccount.Status = LoginStatus
            NewAccount.Account = DirectCast(QQItem.Tag, QQAccount).Account
            NewAccount.Nickname = DirectCast(QQItem.Tag, QQAccount).Nickname
            NewAccount.Password = DirectCast(QQItem.Tag, QQAccount).Password
            NewAccount.LoginInfo = DirectCast(QQItem.Tag, QQAccount).LoginInfo
            AccountList.Add(NewAccount)
        Next

        ' Holding Shift still returns OK with the chosen settings, but queues no accounts.
        If My.Computer.Keyboard.ShiftKeyDown = False Then AddLogin(AccountList, LoginMode)

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmLoginCustom_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next
        Select Case LoginMode
            Case QQLoginMode.QZone : rbLoginQZone.Focus()
            Case QQLoginMode.QQAndQZone : rbLoginQQAndQZone.Focus()
            Case Else : rbLoginQQ.Focus()
        End Select
        ' Matches the main window so the dialog does not open behind it.
        TopMost = frmMain.TopMost
    End Sub
End Class
