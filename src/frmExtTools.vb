''' <summary>
''' Lists external tools in a list view, where each item's Tag holds a ToolItem, and lets the user
''' run, stop or edit the selected tool. Running and stopping come from the context menu; editing is
''' reached from the menu, the Enter key or a left double-click. A timer polls each tool's IsRunning
''' and writes the status into the item's third column, so the list also picks up tools that start
''' or exit without the user acting here. Editing passes the selected ListViewItem to frmExtToolProp
''' before showing it modally.
''' </summary>
Public Class frmExtTools
    Private Sub frmExtTools_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        Me.lvList.Focus()
        ' Copies the main form's always-on-top setting so this window is not left behind it.
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub cmList_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmList.Opening
        On Error Resume Next
        ' With no selection, Run, Stop and Properties are all disabled; otherwise exactly one of
        ' Run or Stop is enabled, depending on whether the first selected tool is running.
        Dim HasSelect As Boolean = (Me.lvList.SelectedItems.Count > 0)
        If HasSelect Then
            Dim Tool As ToolItem = Me.lvList.SelectedItems(0).Tag
            If Tool.IsRunning Then
                Me.cmRun.Enabled = False
                Me.cmStop.Enabled = True
            Else
                Me.cmRun.Enabled = True
                Me.cmStop.Enabled = False
            End If
        Else
            Me.cmRun.Enabled = False
            Me.cmStop.Enabled = False
        End If
        Me.cmProp.Enabled = HasSelect
    End Sub


    Private Sub cmRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRun.Click
        Try
            ' Reached only through the menu, which cmList_Opening disables when nothing is
            ' selected; any exception from lookup or Run is shown as a message box.
            Dim Tool As ToolItem = Me.lvList.SelectedItems(0).Tag
            Tool.Run()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmStop.Click
        Try
            Dim Tool As ToolItem = Me.lvList.SelectedItems(0).Tag
            Tool.Stop()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub tmrStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
        On Error Resume Next
        Dim Tool As ToolItem
        For Each Item As ListViewItem In Me.lvList.Items
            Tool = Item.Tag
            If Tool.IsRunning Then
                ' SubItems(2) is the status column, and it is written only when its text differs,
                ' so unchanged rows are not rewritten on every tick.
                If (Item.SubItems(2).Text <> "已启动") Then
                    Item.SubItems(2).Text = "已启动"
                End If
            Else
                If (Item.SubItems(2).Text <> String.Empty) Then
                    Item.SubItems(2).Text = String.Empty
                End If
            End If
        Next
    End Sub

    Private Sub cmProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmProp.Click
        On Error Resume Next
        ' EditItem must be set before ShowDialog so the dialog opens on this row.
        frmExtToolProp.EditItem = Me.lvList.SelectedItems(0)
        frmExtToolProp.ShowDialog()
    End Sub

    Private Sub lvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvList.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If (Me.lvList.SelectedItems.Count > 0) Then
                    frmExtToolProp.EditItem = Me.lvList.SelectedItems(0)
                    frmExtToolProp.ShowDialog()
                End If
        End Select
    End Sub

    Private Sub lvList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvList.MouseDoubleClick
        On Error Resume Next
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            If (Me.lvList.SelectedItems.Count > 0) Then
                frmExtToolProp.EditItem = Me.lvList.SelectedItems(0)
                frmExtToolProp.ShowDialog()
            End If
        End If
    End Sub

    Private Sub lnkMoreTools_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreTools.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("http://tools.example/blog/more-tools")
    End Sub
End Class
