''' <summary>
''' Previews accounts before import, with each ListViewItem holding its QQAccount in Tag and a
''' status text in subitem 2. The context menu, a double-click and the keyboard all lead into the
''' same edit and remove handlers. Setting a password also goes through the context menu. Rows that
''' get fixed turn green with a ready-to-import status. OK ends the dialog with DialogResult.OK so
''' the caller can read what remains, while emptying the list closes the form without OK.
''' </summary>
Public Class frmImportPreview

    Private Sub frmImportPreview_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        lvAccounts.Focus()
        ' Copies frmMain's always-on-top state so the preview is not hidden behind the main
        ' window.
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error Resume Next
        For Each li As ListViewItem In lvAccounts.Items
            ' Len returns 0 for Nothing as well as an empty string, so an account whose password
            ' was never set also meets this test.
            If Len(DirectCast(li.Tag, QQAccount).Password) = 0 Then
                lvAccounts.Items.Remove(li)
            End If
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmEditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditAccount.Click
        On Error Resume Next
        For Each li As ListViewItem In lvAccounts.SelectedItems
            ' frmEditAccount is shown once for each selected row and is handed that row each time.
            ' Only an OK result updates the row's colour and status.
            frmEditAccount.EditItem = li
            If frmEditAccount.ShowDialog() = Windows.Forms.DialogResult.OK Then
                li.ForeColor = Color.Green
                li.SubItems(2).Text = "没问题，可以导入。"
            End If
        Next
    End Sub

    Private Sub cmRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRemoveAccount.Click
        On Error Resume Next
        Dim selectItems As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        Dim result As Microsoft.VisualBasic.MsgBoxResult
        ' A single selection puts the account's text and second column into the prompt, while
        ' several selected rows get a generic question.
        If selectItems.Count = 1 Then
            Dim li As ListViewItem = selectItems(0)
            result = MsgBox("确定要从列表中移除帐号““" & li.Text & "(" & li.SubItems(1).Text & ")””吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
        Else
            result = MsgBox("确定要从列表中移除选定的帐号吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
        End If
        If result = MsgBoxResult.Ok Then
            For Each li As ListViewItem In selectItems
                lvAccounts.Items.Remove(li)
            Next
            ' When nothing is left to import, the preview closes and tells the user why.
            If lvAccounts.Items.Count = 0 Then
                MsgBox("没有可导入的任何帐号！", MsgBoxStyle.Information)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cmAccounts_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmAccounts.Opening
        On Error Resume Next
        ' Edit, remove and set-password are enabled only while at least one row is selected.
        Dim HasSelect As Boolean = lvAccounts.SelectedItems.Count > 0
        cmEditAccount.Enabled = HasSelect
        cmRemoveAccount.Enabled = HasSelect
        cmSetAccountPassword.Enabled = HasSelect
    End Sub

    Private Sub cmSetAccountPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSetAccountPassword.Click
        On Error Resume Next
        If frmSinglePassword.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each li As ListViewItem In lvAccounts.SelectedItems
                Dim Account As QQAccount = li.Tag
                ' When the dialog's checkbox is ticked, accounts that already have a password keep
                ' it. Otherwise every selected account takes the typed password.
                If Len(Account.Password) > 0 AndAlso frmSinglePassword.chkApplyNotPassowrd.Checked Then
                    Continue For
                Else
                    Account.Password = frmSinglePassword.txtPassword.Text
                    li.ForeColor = Color.Green
                    li.SubItems(2).Text = "没问题，可以导入。"
                End If
            Next
        End If
    End Sub

    Private Sub lvAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvAccounts.KeyDown
        On Error Resume Next
        If My.Computer.Keyboard.CtrlKeyDown Then
            Select Case e.KeyCode
                Case Keys.A
                    ' Ctrl+A selects every row and returns. On an empty list it falls through to
                    ' the Delete check, which then has nothing to act on.
                    If lvAccounts.Items.Count > 0 Then
                        For Each li As ListViewItem In lvAccounts.Items
                            li.Selected = True
                        Next
                        Exit Sub
                    End If
            End Select
        End If
        Select Case e.KeyCode
            Case Keys.Delete
                Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
                If Sel.Count > 0 Then
                    ' Delete reuses the context-menu removal, confirmation prompt included.
                    cmRemoveAccount_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub lvAccounts_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAccounts.MouseDoubleClick
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left double-click opens the editor only when a row is selected.
            If lvAccounts.SelectedItems.Count > 0 Then
                Call cmEditAccount_Click(sender, e)
            End If
        End If
    End Sub
End Class
