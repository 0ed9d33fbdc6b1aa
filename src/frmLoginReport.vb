''' <summary>
''' A report window whose rows name accounts, with the account key in column index 1, matched
''' against the same column of frmMain.lvAccounts. Enter, a left double-click or the Goto menu item
''' finds the first matching main-list row, selects, focuses and scrolls to it, then closes the
''' report; if no row matches, a warning box appears instead. Copy puts one row on the clipboard,
''' and Clear All empties the list and closes. Every handler uses On Error Resume Next, so runtime
''' errors are skipped silently.
''' </summary>
Public Class frmLoginReport

    Private Sub frmLoginReport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next

        Me.lvReport.Focus()
        ' Takes on the main form's always-on-top setting so the report is not hidden behind it.
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub mnuClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearAll.Click
        On Error Resume Next

        Call Me.lvReport.Items.Clear()
        Call Me.Close()
    End Sub


#Region "菜单"
    Private Sub cmReport_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmReport.Opening
        On Error Resume Next

        ' Goto and Copy both read SelectedItems(0), so they are enabled only while a row is
        ' selected.
        Dim bHasItem As Boolean = (Me.lvReport.SelectedItems.Count > 0)
        Me.cmGoto.Enabled = bHasItem
        Me.cmCopy.Enabled = bHasItem
    End Sub


    Private Sub cmGoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGoto.Click
        On Error Resume Next

        Dim sAccount As String = Me.lvReport.SelectedItems.Item(0).SubItems(1).Text

        For Each LVI As ListViewItem In frmMain.lvAccounts.Items
            If LVI.SubItems(1).Text = sAccount Then
                ' Drops the old main-list selection so only the found account stays selected.
                frmMain.lvAccounts.SelectedItems.Clear()
                LVI.Focused = True
                LVI.Selected = True
                LVI.EnsureVisible()

                ' Closing and exiting on the first match means the message below is reached only
                ' when no main-list row matched.
                Call Me.Close()

                Exit Sub
            End If
        Next

        Call MsgBox("无法定位到帐号，该帐号已不存在！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
    End Sub

    Private Sub cmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCopy.Click
        On Error Resume Next

        Dim LVI As ListViewItem = Me.lvReport.SelectedItems.Item(0)
        ' A row "Alice" with account "a1" and third column "ok" gives "Alice(a1)", a tab, then
        ' "ok".
        Call Clipboard.SetText(String.Concat(LVI.Text, "(", LVI.SubItems(1).Text, ")", vbTab, LVI.SubItems(2).Text))
    End Sub
#End Region

#Region "列表"
    Private Sub lvReport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvReport.KeyDown
        On Error Resume Next

        ' Only Enter is handled; other keys keep the list's default behaviour.
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.lvReport.SelectedItems.Count > 0 Then
                    ' Same lookup as cmGoto_Click, but with its own selection check because the
                    ' menu's Opening guard does not apply here.
                    Dim sAccount As String = Me.lvReport.SelectedItems.Item(0).SubItems(1).Text

                    For Each LVI As ListViewItem In frmMain.lvAccounts.Items
                        If LVI.SubItems(1).Text = sAccount Then
                            frmMain.lvAccounts.SelectedItems.Clear()
                            LVI.Focused = True
                            LVI.Selected = True
                            LVI.EnsureVisible()

                            Call Me.Close()

                            Exit Sub
                        End If
                    Next

                    Call MsgBox("无法定位到帐号，该帐号已不存在！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                End If
        End Select
    End Sub

    Private Sub lvReport_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvReport.MouseDoubleClick
        On Error Resume Next

        ' Only a left-button double-click starts the lookup.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.lvReport.SelectedItems.Count > 0 Then
                Dim sAccount As String = Me.lvReport.SelectedItems.Item(0).SubItems(1).Text

                For Each LVI As ListViewItem In frmMain.lvAccounts.Items
                    If LVI.SubItems(1).Text = sAccount Then
                        frmMain.lvAccounts.SelectedItems.Clear()
                        LVI.Focused = True
                        LVI.Selected = True
                        LVI.EnsureVisible()

                        Call Me.Close()

                        Exit Sub

                    End If
                Next

                Call MsgBox("无法定位到帐号，该帐号已不存在！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub
#End Region

End Class
