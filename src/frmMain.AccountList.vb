' Runs the account list on the main form: it keeps menu, context-menu and toolbar commands enabled
' to match the current selection, copies nicknames and account numbers to the clipboard, deletes
' accounts from the registry and the list, and turns shortcut keys into selection, login, cancel
' and delete actions. Each list item's Tag holds the QQAccount that the handlers read.
' tmrStatus_Tick is the periodic side: it sets each item's Online/Offline icon from its login
' process, which the Exit QQ commands then check. It also takes finished logins from LoginDequeue
' and writes them back to the list, the registry or the login report. Every handler starts with On
' Error Resume Next, so a failing statement is skipped and the handler goes on.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enablement is recomputed each time the menu opens rather than tracked, so it reflects the
    ''' selection at that moment; per-item commands need a selection, while the select commands only
    ''' need the list to be non-empty.
    ''' </summary>
    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.DropDownOpening
        On Error Resume Next
        Dim HasSelect As Boolean = lvAccounts.SelectedItems.Count > 0
        mnuDeleteAccount.Enabled = HasSelect
        mnuEditAccount.Enabled = HasSelect
        mnuAccountFlags.Enabled = HasSelect
        mnuCopyAccount.Enabled = HasSelect
        mnuCopyNickName.Enabled = HasSelect
        mnuSelectAll.Enabled = lvAccounts.Items.Count > 0
        ' Mirrors Select All, so both select commands are enabled exactly when the list has at
        ' least one item.
        mnuSelectInverted.Enabled = mnuSelectAll.Enabled
    End Sub

    ''' <summary>
    ''' Sets Selected on each item in turn; on an empty list the loop does nothing.
    ''' </summary>
    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        On Error Resume Next
        For Each i As ListViewItem In lvAccounts.Items
            i.Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Flips each item independently, so with three items of which the first is selected, the
    ''' second and third end up selected and the first does not.
    ''' </summary>
    Private Sub mnuSelectInverted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectInverted.Click
        On Error Resume Next
        For Each i As ListViewItem In lvAccounts.Items
            i.Selected = Not i.Selected
        Next
    End Sub

    ''' <summary>
    ''' Shared by the menu, toolbar and context-menu commands; copies the second column (the account
    ''' number, as the delete prompt and tooltip show) of every selected row.
    ''' </summary>
    Private Sub mnuCopyAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyAccount.Click, tsbCopyAccount.Click, cmCopyAccount.Click
        On Error Resume Next
        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        If Sel.Count > 0 Then
            ' Sized exactly to the selection so Join puts separators only between entries: rows
            ' with "111" and "222" become "111", newline, "222", with no trailing newline.
            Dim S(0 To Sel.Count - 1) As String
            For i As Integer = 0 To Sel.Count - 1
                S(i) = Sel(i).SubItems(1).Text
            Next
            Clipboard.SetText(Join(S, vbNewLine))
        End If
    End Sub

    ''' <summary>
    ''' Same as copying accounts, but takes each row's first column, the nickname.
    ''' </summary>
    Private Sub mnuCopyNickName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyNickName.Click, tsbCopyNickName.Click, cmCopyNickName.Click
        On Error Resume Next
        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        If Sel.Count > 0 Then
            Dim S(0 To Sel.Count - 1) As String
            For i As Integer = 0 To Sel.Count - 1
                S(i) = Sel(i).Text
            Next
            Clipboard.SetText(Join(S, vbNewLine))
        End If
    End Sub

    ''' <summary>
    ''' Login and export commands follow selection and item count; Exit QQ is cleared first and
    ''' re-enabled only if a selected item carries the "Online" icon that tmrStatus_Tick maintains.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.DropDownOpening
        On Error Resume Next
        Dim HasSelect As Boolean = lvAccounts.SelectedItems.Count > 0
        mnuLoginQQ.Enabled = HasSelect
        mnuLoginQZone.Enabled = HasSelect
        mnuLoginQQAndQZone.Enabled = HasSelect
        mnuLoginCustom.Enabled = HasSelect
        mnuAccountsExport.Enabled = lvAccounts.Items.Count > 0
        mnuExitQQ.Enabled = False
        ' Stops at the first online item, since one is enough to enable Exit QQ.
        For Each i As ListViewItem In lvAccounts.SelectedItems
            If i.ImageKey = "Online" Then
                mnuExitQQ.Enabled = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The context menu combines the Edit and File menu rules for the same selection, including the
    ''' Online check for Exit QQ.
    ''' </summary>
    Private Sub cmAccounts_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmAccounts.Opening
        On Error Resume Next
        Dim HasSelect As Boolean = lvAccounts.SelectedItems.Count > 0
        cmLoginQQ.Enabled = HasSelect
        cmLoginQZone.Enabled = HasSelect
        cmLoginQQAndQZone.Enabled = HasSelect
        cmLoginCustom.Enabled = HasSelect
        cmDeleteAccount.Enabled = HasSelect
        cmEditAccount.Enabled = HasSelect
        cmAccountFlags.Enabled = HasSelect
        cmCopyAccount.Enabled = HasSelect
        cmCopyNickName.Enabled = HasSelect
        cmExitQQ.Enabled = False
        For Each i As ListViewItem In lvAccounts.SelectedItems
            If i.ImageKey = "Online" Then
                cmExitQQ.Enabled = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ctrl shortcuts are handled first and each ends with Exit Sub; a Ctrl combination with no
    ''' case here falls through to the plain-key Select below, so Ctrl+Delete still deletes and
    ''' Ctrl+Enter still logs in.
    ''' </summary>
    Private Sub lvAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvAccounts.KeyDown
        On Error Resume Next
        ' Reads the live keyboard state instead of the event's modifier flags.
        If My.Computer.Keyboard.CtrlKeyDown Then
            Select Case e.KeyCode
                Case Keys.A
                    ' Unlike the Select All menu handler, this checks for an empty list before
                    ' looping, though the loop would do nothing anyway.
                    If lvAccounts.Items.Count > 0 Then
                        For Each i As ListViewItem In lvAccounts.Items
                            i.Selected = True
                        Next
                    End If
                    Exit Sub
                ' Ctrl+C combines both columns per row: nickname "Tom" with account "12345" is
                ' copied as "Tom(12345)", one selected row per line.
                Case Keys.C
                    Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
                    If Sel.Count > 0 Then
                        Dim S(0 To Sel.Count - 1) As String
                        For i As Integer = 0 To Sel.Count - 1
                            With Sel(i)
                                S(i) = .Text & "(" & .SubItems(1).Text & ")"
                            End With
                        Next
                        Clipboard.SetText(Join(S, vbNewLine))
                    End If
                    Exit Sub
                Case Keys.Q
                    ' Ctrl+Q starts the program at QQPath directly, with no account and outside
                    ' the login queue.
                    Process.Start(QQPath)
                    Exit Sub
                ' Ctrl+0 to Ctrl+4 select items whose FlagsState entry at the same index as the
                ' digit is nonzero.
                Case Keys.D0
                    ' Clearing first makes the result exactly the matching set instead of adding
                    ' to the previous selection.
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        ' Casts the Tag directly, so every list item is expected to carry a
                        ' QQAccount.
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(0) <> 0 Then i.Selected = True
                    Next
                    ' Focuses the first match and scrolls it into view so arrow keys continue from
                    ' there; with no matches the selection stays empty.
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D1
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(1) <> 0 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D2
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(2) <> 0 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D3
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(3) <> 0 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D4
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(4) <> 0 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                ' Ctrl+5 to Ctrl+9 all test FlagsState(5) and compare it with the digit minus
                ' five: Ctrl+5 selects value 0, and Ctrl+7 selects value 2.
                Case Keys.D5
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(5) = 0 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D6
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(5) = 1 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D7
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(5) = 2 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D8
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(5) = 3 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
                Case Keys.D9
                    lvAccounts.SelectedItems.Clear()
                    For Each i As ListViewItem In lvAccounts.Items
                        Dim Account As QQAccount = CType(i.Tag, QQAccount)
                        If Account.FlagsState(5) = 4 Then i.Selected = True
                    Next
                    If lvAccounts.SelectedItems.Count > 0 Then
                        With lvAccounts.SelectedItems(0)
                            .Focused = True
                            .EnsureVisible()
                        End With
                    End If
                    Exit Sub
            End Select
        End If
        ' Plain keys; also reached for Ctrl combinations not handled above.
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape does nothing unless logins are queued; LoginCancel is set before the
                ' modal cancel dialog opens, so the flag is already raised while the dialog is
                ' showing.
                If LoginQueue.Count > 0 Then
                    LoginCancel = True
                    frmCancelLogin.ShowDialog()
                End If
            ' The login mode is taken from the split button's current image, compared by reference
            ' with each menu item's image; only the identical Image object matches, and anything
            ' else falls back to a plain QQ login.
            Case Keys.Enter
                Dim Sel = lvAccounts.SelectedItems
                If Sel.Count > 0 Then
                    If tsbLogin.Image Is tsmLoginQZone.Image Then
                        AddLogin(Sel, QQLoginMode.QZone)
                    ElseIf tsbLogin.Image Is tsmLoginQQAndQZone.Image Then
                        AddLogin(Sel, QQLoginMode.QQAndQZone)
                    ElseIf tsbLogin.Image Is tsmLoginCustom.Image Then
                        ' Custom mode logs in fresh QQAccount copies with FixedCustomLoginStatus,
                        ' so the fixed status is applied without changing the Status of the
                        ' QQAccount held in each item's Tag.
                        Dim CustomLogin As New List(Of QQAccount)
                        For Each Item As ListViewItem In lvAccounts.SelectedItems
                            Dim Account As New QQAccount
                            Account.Status = FixedCustomLoginStatus
                            Account.Account = CType(Item.Tag, QQAccount).Account
                            Account.Password = CType(Item.Tag, QQAccount).Password
                            Account.Nickname = CType(Item.Tag, QQAccount).Nickname
                            Account.LoginInfo = CType(Item.Tag, QQAccount).LoginInfo
                            CustomLogin.Add(Account)
                        Next
                        AddLogin(CustomLogin, FixedCustomLoginMode)
                    Else
                        AddLogin(Sel, QQLoginMode.QQ)
                    End If
                End If
            ' Same confirm-and-delete sequence as mnuDeleteAccount_Click, but only entered when
            ' something is selected.
            Case Keys.Delete
                Dim Sel = lvAccounts.SelectedItems
                If Sel.Count > 0 Then
                    Dim Confirm As MsgBoxResult
                    If Sel.Count = 1 Then
                        Dim Item As ListViewItem = Sel(0)
                        ' A single item is named in the prompt as nickname(account) inside curly
                        ' quotes built from U+201C and U+201D; several items get a general
                        ' question.
                        Confirm = MsgBox("确定要删除帐号" & ChrW(&H201C) & Item.Text & "(" & Item.SubItems(1).Text & ")" & ChrW(&H201D) & "吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
                    Else
                        Confirm = MsgBox("确定要删除选定的帐号吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
                    End If
                    If Confirm = MsgBoxResult.Ok Then
                        ' CreateSubKey opens the Users key for writing, creating it if absent, so
                        ' DeleteSubKeyTree can run on it; if the registry calls fail, the items
                        ' are still removed from the list because errors are skipped.
                        Dim Root As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users")
                        For Each Item As ListViewItem In Sel
                            ' Each account's settings live in a subkey named by its account
                            ' number; both its number and nickname are also dropped from the
                            ' search box's autocomplete list.
                            Root.DeleteSubKeyTree(CType(Item.Tag, QQAccount).Account)
                            cboSearch.AutoCompleteCustomSource.Remove(CType(Item.Tag, QQAccount).Account)
                            cboSearch.AutoCompleteCustomSource.Remove(CType(Item.Tag, QQAccount).Nickname)
                            lvAccounts.Items.Remove(Item)
                        Next
                        Root.Close()
                        ' The status label falls back to the total count because the deleted items
                        ' are gone from the selection.
                        labInformation.Text = lvAccounts.Items.Count & " 个帐号"
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A left double-click on a selection does the same as clicking the login toolbar button, so it
    ''' uses that button's current mode.
    ''' </summary>
    Private Sub lvAccounts_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAccounts.MouseDoubleClick
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If lvAccounts.SelectedItems.Count > 0 Then
                tsbLogin_ButtonClick(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the tooltip for the item under the cursor, so it follows the pointer instead of the
    ''' selection.
    ''' </summary>
    Private Sub lvAccounts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAccounts.MouseMove
        On Error Resume Next
        Dim Item As ListViewItem = lvAccounts.GetItemAt(e.X, e.Y)
        If Item Is Nothing Then
            ' Away from any item the tooltip is cleared, so nothing shows over empty space.
            ttToolTip.SetToolTip(lvAccounts, String.Empty)
        Else
            Dim Account As QQAccount = CType(Item.Tag, QQAccount)
            ' Layout: nickname(account), a rule of 15 box-drawing characters, status and last
            ' login time, another rule, then the remark on its own line.
            Dim ToolTip As String = _
            Account.Nickname & "(" & Account.Account & ")" & vbNewLine & _
            New String("┈"c, 15) & _
            vbNewLine & "状态:" & QQStatusString(Account.Status) & _
            vbNewLine & "最后登录时间:" & Account.LastLoginTime & _
            vbNewLine & New String("┈"c, 15) & _
            vbNewLine & "备注:" & vbNewLine & Account.Remark
            ' MouseMove fires continuously, so the text is only set when it differs, not again on
            ' every move over the same item.
            If ttToolTip.GetToolTip(lvAccounts) <> ToolTip Then
                ttToolTip.SetToolTip(lvAccounts, ToolTip)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toolbar buttons follow the selection; the label shows nickname, account and last login for
    ''' one item, a selected count for several, and the total count for none.
    ''' </summary>
    Private Sub lvAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAccounts.SelectedIndexChanged
        On Error Resume Next
        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        Dim HasSelect As Boolean = Sel.Count > 0
        tsbLogin.Enabled = HasSelect
        tsbDeleteAccount.Enabled = HasSelect
        tsbEditAccount.Enabled = HasSelect
        tsbCopyAccount.Enabled = HasSelect
        tsbCopyNickName.Enabled = HasSelect
        If HasSelect Then
            If Sel.Count = 1 Then
                Dim Account As QQAccount = CType(Sel(0).Tag, QQAccount)
                labInformation.Text = _
                Account.Nickname & "(" & Account.Account & ")　" & _
                "最后登录时间:" & Account.LastLoginTime
            Else
                labInformation.Text = "选定 " & Sel.Count & " 个帐号"
            End If
        Else
            labInformation.Text = lvAccounts.Items.Count & " 个帐号"
        End If
    End Sub

    ''' <summary>
    ''' Has no selection guard of its own: with nothing selected it shows the general question and,
    ''' on OK, deletes nothing and only refreshes the count.
    ''' </summary>
    Private Sub mnuDeleteAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteAccount.Click, tsbDeleteAccount.Click, cmDeleteAccount.Click
        On Error Resume Next
        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        Dim Confirm As MsgBoxResult
        If Sel.Count = 1 Then
            Dim Item As ListViewItem = Sel(0)
            Confirm = MsgBox("确定要删除帐号" & ChrW(&H201C) & Item.Text & "(" & Item.SubItems(1).Text & ")" & ChrW(&H201D) & "吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
        Else
            Confirm = MsgBox("确定要删除选定的帐号吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
        End If
        If Confirm = MsgBoxResult.Ok Then
            Dim Root As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users")
            For Each Item As ListViewItem In Sel
                Root.DeleteSubKeyTree(CType(Item.Tag, QQAccount).Account)
                cboSearch.AutoCompleteCustomSource.Remove(CType(Item.Tag, QQAccount).Account)
                cboSearch.AutoCompleteCustomSource.Remove(CType(Item.Tag, QQAccount).Nickname)
                lvAccounts.Items.Remove(Item)
            Next
            Root.Close()
            labInformation.Text = lvAccounts.Items.Count & " 个帐号"
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog modally once per selected item, setting EditItem before each
    ''' ShowDialog, so several items are edited one after another.
    ''' </summary>
    Private Sub mnuEditAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditAccount.Click, tsbEditAccount.Click, cmEditAccount.Click
        On Error Resume Next
        For Each Item As ListViewItem In lvAccounts.SelectedItems
            frmEditAccount.EditItem = Item
            frmEditAccount.ShowDialog()
        Next
    End Sub

    ''' <summary>
    ''' Periodic upkeep: closes the quit prompt window, mirrors Caps Lock, syncs icons with login
    ''' processes, refreshes the status text, handles one finished login, and trims memory when
    ''' idle.
    ''' </summary>
    Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
        On Error Resume Next
        CloseQuitPromptWindow()
        labCapsLock.Enabled = My.Computer.Keyboard.CapsLock
        For Each Item As ListViewItem In lvAccounts.Items
            Dim Account As QQAccount = CType(Item.Tag, QQAccount)
            ' An item is offline when it has no process or its process has exited; the sound plays
            ' only when the icon changes to Offline from any other key, so once per exit and not
            ' on every tick.
            If Account.LoginInfo.Process Is Nothing Then
                If Item.ImageKey <> "Offline" Then
                    Item.ImageKey = "Offline"
                    PlaySound(SoundTypes.QQExited)
                End If
            ElseIf Account.LoginInfo.Process.HasExited Then
                If Item.ImageKey <> "Offline" Then
                    Item.ImageKey = "Offline"
                    PlaySound(SoundTypes.QQExited)
                End If
            Else
                ' Going online updates the icon silently.
                If Item.ImageKey <> "Online" Then
                    Item.ImageKey = "Online"
                End If
            End If
        Next
        Dim LoginInfo As String = String.Empty
        ' With no current login the label text matches the one lvAccounts_SelectedIndexChanged
        ' shows, so it stays in step with the selection.
        If LoginCurrent Is Nothing Then
            Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
            Dim HasSelect = Sel.Count > 0
            If HasSelect Then
                If Sel.Count = 1 Then
                    Dim Account As QQAccount = CType(Sel(0).Tag, QQAccount)
                    LoginInfo = _
                    Account.Nickname & "(" & Account.Account & ")　" & _
                    "最后登录时间:" & Account.LastLoginTime
                Else
                    LoginInfo = "选定 " & Sel.Count & " 个帐号"
                End If
            Else
                LoginInfo = lvAccounts.Items.Count & " 个帐号"
            End If
        Else
            ' The account being logged in is still counted in LoginQueue: a queue of 3 reports 2
            ' waiting, and a queue of 1 or 2 omits the waiting count.
            Dim Count As Integer = LoginQueue.Count - 1
            If Count > 0 Then
                LoginInfo = "正在登录帐号:" & LoginCurrent.Nickname & "(" & LoginCurrent.Account & ")... (还有 " & Count & " 个帐号等待登录)"
            Else
                LoginInfo = "正在登录帐号:" & LoginCurrent.Nickname & "(" & LoginCurrent.Account & ")..."
            End If
        End If
        ' Assigned only when changed, so the label is not rewritten every tick.
        If labInformation.Text <> LoginInfo Then
            labInformation.Text = LoginInfo
        End If
        ' Takes at most one finished login per tick, so a backlog is drained over several ticks.
        If LoginDequeue.Count > 0 Then
            Dim LoginComplete As QQAccount = LoginDequeue.Dequeue
            ' On success every item with the same account number is updated (the loop does not
            ' stop at the first), in the registry as UTF-8 bytes of type Binary, in the third
            ' column and in the Tag.
            If LoginComplete.LoginInfo.Result Then
                For Each Item As ListViewItem In lvAccounts.Items
                    If CType(Item.Tag, QQAccount).Account = LoginComplete.Account Then
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & LoginComplete.Account, "LastLoginTime", System.Text.Encoding.UTF8.GetBytes(LoginComplete.LastLoginTime), Microsoft.Win32.RegistryValueKind.Binary)
                        Item.SubItems(2).Text = LoginComplete.LastLoginTime
                        CType(Item.Tag, QQAccount).LastLoginTime = LoginComplete.LastLoginTime
                    End If
                Next
            Else
                ' A failed login adds a row to the login report form with nickname, account and
                ' the reason text, and scrolls to it.
                Dim Item As New ListViewItem
                Item.Text = LoginComplete.Nickname
                Item.SubItems.Add(LoginComplete.Account)
                Item.SubItems.Add(GetReasonString(LoginComplete.LoginInfo.FailReason))
                frmLoginReport.lvReport.Items.Add(Item)
                Item.EnsureVisible()
            End If
        End If
        ' The error report label stays enabled as long as the report holds any rows.
        labErrorReport.Enabled = frmLoginReport.lvReport.Items.Count > 0
        If LoginQueue.Count = 0 Then
            ' Only while no logins are queued and at most once every 12 minutes; passing -1 for
            ' both sizes asks Windows to trim this process's working set.
            If Now - LastWorkingSetTrim > TimeSpan.FromMinutes(12) Then
                LastWorkingSetTrim = Now
                SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)
            End If
        End If
    End Sub
End Class
