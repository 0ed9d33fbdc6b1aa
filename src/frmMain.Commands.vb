' Handles the main window's menu, context-menu and toolbar commands: toggling per-account flag
' bytes, opening helper dialogs, picking custom login settings, importing and exporting account
' lists, and closing running clients. Account data moves through each ListViewItem's Tag, which
' holds a QQAccount. Import parses a text file of "----"-separated fields into preview items for
' frmImportPreview, then writes each kept account to its own registry key and merges it into
' lvAccounts and the cboSearch autocomplete list. Export writes the same
' nickname----account----password line format, so an exported file can be imported again. Most
' handlers run under On Error Resume Next, so a failing step is skipped and the handler carries
' on.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets byte 2 of FlagsState on every selected account. CheckState is read as it stands at
    ''' click time: Checked means the user is turning the flag off, so the byte becomes 0, and any
    ''' other state sets it to 1. Under On Error Resume Next, an item whose Tag is not a QQAccount,
    ''' or whose registry write fails, is passed over and the loop moves on to the next one.
    ''' </summary>
    Private Sub cmAccountFlag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlag2.Click

        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        Dim CurAccount As QQAccount
        Dim CurLVItem As ListViewItem

        Select Case Me.cmAccountFlag2.CheckState

            Case CheckState.Checked  '// Checked -> UnChecked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    ' FlagsState is an array, so this write changes the same array the item's Tag
                    ' account holds, and the list stays in step with the registry.
                    CurAccount.FlagsState(2) = 0
                    ' The whole FlagsState array is written back under the same per-account key
                    ' that import creates.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

            Case Else  '// UnChecked -> Checked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    CurAccount.FlagsState(2) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Does the same work as cmAccountFlag2_Click, but on byte 3 of FlagsState and driven by
    ''' cmAccountFlag3's CheckState.
    ''' </summary>
    Private Sub cmAccountFlag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlag3.Click

        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        Dim CurAccount As QQAccount
        Dim CurLVItem As ListViewItem

        Select Case Me.cmAccountFlag3.CheckState

            Case CheckState.Checked  '// Checked -> UnChecked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    CurAccount.FlagsState(3) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

            Case Else  '// UnChecked -> Checked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    CurAccount.FlagsState(3) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Does the same work as cmAccountFlag2_Click, but on byte 4 of FlagsState and driven by
    ''' cmAccountFlag4's CheckState.
    ''' </summary>
    Private Sub cmAccountFlag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlag4.Click

        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        Dim CurAccount As QQAccount
        Dim CurLVItem As ListViewItem

        Select Case Me.cmAccountFlag4.CheckState

            Case CheckState.Checked  '// Checked -> UnChecked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    CurAccount.FlagsState(4) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

            Case Else  '// UnChecked -> Checked

                For Each CurLVItem In Sel

                    CurAccount = CurLVItem.Tag
                    CurAccount.FlagsState(4) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & CurAccount.Account, "FlagsState", CurAccount.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                Next

        End Select

    End Sub

    Private Sub labErrorReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labErrorReport.Click

        On Error Resume Next

        Call frmLoginReport.ShowDialog()

    End Sub

    Private Sub mnuExternalTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExternalTools.Click

        On Error Resume Next

        Call frmExtTools.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs once the form first appears. It focuses the account list, brings the window forward
    ''' through modGlobal, resets the title and tray text, and hides the register menu entry and its
    ''' separator.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        On Error Resume Next

        Me.lvAccounts.Focus()
        Call modGlobal.SwitchToThisWindow(Me.Handle, True)

        Me.Text = "QQ2009 登录器"
        Me.niTray.Text = Me.Text

        Me.mnuRegister.Visible = False
        Me.mnuHelpSeparator3.Visible = False

        ' The options dialog is modal and opens only after the title and menus are set, so the
        ' main window is already in its final state behind it.
        If Me.IsFirstRun Then

            Call MsgBox("这是您首次运行本程序，为确保程序能够正常工作，请首先进行选项设置！", MsgBoxStyle.Information)
            Call frmOption.ShowDialog()

        End If

    End Sub

    Private Sub mnuHelpDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpDocument.Click

        On Error Resume Next

        Call Process.Start("http://docs.example/help")

    End Sub

    ''' <summary>
    ''' Serves both the menu entry and the context-menu entry, and edits the Temp pair of custom
    ''' login settings. frmLoginCustom is a shared default instance that tsmLoginCustom_Click also
    ''' uses, so both properties must be set before each ShowDialog. Otherwise the dialog would show
    ''' whatever the other handler left in it. Cancelling leaves the Temp values unchanged.
    ''' </summary>
    Private Sub mnuLoginCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoginCustom.Click, cmLoginCustom.Click

        On Error Resume Next

        frmLoginCustom.LoginMode = TempCustomLoginMode
        frmLoginCustom.LoginStatus = TempCustomLoginStatus

        If frmLoginCustom.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TempCustomLoginMode = frmLoginCustom.LoginMode
            TempCustomLoginStatus = frmLoginCustom.LoginStatus

        End If

    End Sub

    ''' <summary>
    ''' Edits the Fixed pair instead of the Temp pair. On OK, it also makes the toolbar login button
    ''' show the custom mode's icon and caption.
    ''' </summary>
    Private Sub tsmLoginCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoginCustom.Click

        On Error Resume Next

        frmLoginCustom.LoginMode = FixedCustomLoginMode
        frmLoginCustom.LoginStatus = FixedCustomLoginStatus

        If frmLoginCustom.ShowDialog() = Windows.Forms.DialogResult.OK Then

            FixedCustomLoginMode = frmLoginCustom.LoginMode
            FixedCustomLoginStatus = frmLoginCustom.LoginStatus

            Me.tsbLogin.Image = Me.tsmLoginCustom.Image
            Me.tsbLogin.Text = "自定义登录模式"

        End If

    End Sub

    ''' <summary>
    ''' Imports accounts from a text file, one per line. Fields are split on "----": one field is
    ''' the account alone with no password; two fields are account and password, with the account
    ''' also used as the nickname; three or more are nickname, account and password, and any fields
    ''' past the third are ignored. For example, "Bob----12345----pw" gives nickname "Bob", account
    ''' "12345" and password "pw", shown green. A line of "12345" gives a red "no password" item.
    ''' </summary>
    Private Sub mnuAccountsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountsImport.Click

        Dim PreviewItemsCount As Integer

        Dim fdSourceFile As New OpenFileDialog

        fdSourceFile.Filter = "文本文档|*.txt|所有文件|*.*"

        If fdSourceFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim frSourceFile As IO.StreamReader

            Try

                ' The reader uses whatever encoding GetFileEncoding reports for the chosen file.
                ' If the file cannot be opened, the message is shown and the import ends before
                ' anything is parsed.
                frSourceFile = My.Computer.FileSystem.OpenTextFileReader(fdSourceFile.FileName, GetFileEncoding(fdSourceFile.FileName))

            Catch ex As Exception

                Call MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                Exit Sub

            End Try

            Dim lviPreviewItems() As ListViewItem = Nothing

            Do Until frSourceFile.EndOfStream

                Dim strLine As String = frSourceFile.ReadLine.Trim

                If Len(strLine) > 0 Then

                    Dim strLineValue() As String
                    Dim CurAccount As QQAccount = Nothing
                    Dim CurTempLVItem As ListViewItem = Nothing

                    ' Split uses the whole four-character string as one delimiter. So "a--------b"
                    ' gives three fields, "a", "" and "b", and falls into the three-or-more case
                    ' with an empty password.
                    strLineValue = Split(strLine, "----")

                    Select Case strLineValue.Length

                        Case 1

                            If Len(strLineValue(0)) = 0 Then

                                GoTo InvalidAccount

                            Else

                                CurAccount = New QQAccount
                                CurAccount.Nickname = strLineValue(0)
                                CurAccount.Account = strLineValue(0)
                                CurAccount.Password = String.Empty
                                CurAccount.Status = QQStatus.None
                                CurAccount.Remark = String.Empty
                                CurAccount.LastLoginTime = String.Empty
                                CurTempLVItem = New ListViewItem(strLineValue(0))
                                CurTempLVItem.ForeColor = Color.Red
                                CurTempLVItem.SubItems.Add(strLineValue(0))
                                CurTempLVItem.SubItems.Add("未设密码，不能导入！")

                            End If

                        Case 2

                            ' A line such as "----pw" has an empty first field and is skipped,
                            ' because here the first field is the account.
                            If Len(strLineValue(0)) = 0 Then

                                GoTo InvalidAccount

                            Else

                                CurAccount = New QQAccount
                                CurAccount.Nickname = strLineValue(0)
                                CurAccount.Account = strLineValue(0)
                                CurAccount.Password = strLineValue(1)
                                CurAccount.Status = QQStatus.None
                                CurAccount.Remark = String.Empty
                                CurAccount.LastLoginTime = String.Empty
                                CurTempLVItem = New ListViewItem(strLineValue(0))

                                If Len(strLineValue(1)) = 0 Then

                                    CurTempLVItem.ForeColor = Color.Red
                                    CurTempLVItem.SubItems.Add(strLineValue(0))
                                    CurTempLVItem.SubItems.Add("未设密码，不能导入！")

                                Else

                                    CurTempLVItem.ForeColor = Color.Green
                                    CurTempLVItem.SubItems.Add(strLineValue(0))
                                    CurTempLVItem.SubItems.Add("没问题，可以导入。")

                                End If

                            End If

                        ' With three or more fields the account is the second field, so only an
                        ' empty second field skips the line. An empty nickname is kept.
                        Case Is > 2

                            If Len(strLineValue(1)) = 0 Then

                                GoTo InvalidAccount

                            Else

                                CurAccount = New QQAccount
                                CurAccount.Nickname = strLineValue(0)
                                CurAccount.Account = strLineValue(1)
                                CurAccount.Password = strLineValue(2)
                                CurAccount.Status = QQStatus.None
                                CurAccount.Remark = String.Empty
                                CurAccount.LastLoginTime = String.Empty
                                CurTempLVItem = New ListViewItem(strLineValue(0))

                                If Len(strLineValue(2)) = 0 Then

                                    ' The colour and status text appear only in the preview. The
                                    ' import loop further down writes every item still in the
                                    ' preview list when OK is pressed.
                                    CurTempLVItem.ForeColor = Color.Red
                                    CurTempLVItem.SubItems.Add(strLineValue(1))
                                    CurTempLVItem.SubItems.Add("未设密码，不能导入！")

                                Else

                                    CurTempLVItem.ForeColor = Color.Green
                                    CurTempLVItem.SubItems.Add(strLineValue(1))
                                    CurTempLVItem.SubItems.Add("没问题，可以导入。")

                                End If

                            End If

                    End Select

                    If CurTempLVItem IsNot Nothing Then

                        ' The Tag carries the parsed account into the preview dialog and, after
                        ' OK, back into the import loop.
                        CurTempLVItem.Tag = CurAccount

                        ' The array grows by one slot per kept line. PreviewItemsCount serves as
                        ' both the next free index and the final count: after three items, it is 3
                        ' and the upper bound is 2.
                        ReDim Preserve lviPreviewItems(PreviewItemsCount)
                        lviPreviewItems(PreviewItemsCount) = CurTempLVItem
                        PreviewItemsCount += 1

                    End If

                End If

' Each GoTo InvalidAccount lands at the end of the loop body, so a bad line adds nothing and
' reading goes on with the next line.
InvalidAccount:

            Loop

            frSourceFile.Close()

            ' With no kept lines, lviPreviewItems is still Nothing, so the method returns before
            ' AddRange would receive it.
            If PreviewItemsCount = 0 Then

                Call MsgBox("没有可导入的任何帐号！", MsgBoxStyle.Information)
                Exit Sub

            End If

            ' The preview form is a default instance that outlives each call, so its list is
            ' cleared before being refilled.
            With frmImportPreview.lvAccounts

                .Items.Clear()
                .Items.AddRange(lviPreviewItems)

            End With

            If frmImportPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The preview can end up with an empty list once the user removes items, so OK
                ' alone does not mean there is anything to import.
                If frmImportPreview.lvAccounts.Items.Count = 0 Then

                    Call MsgBox("没有导入任何帐号！", MsgBoxStyle.Information)
                    Exit Sub

                End If

                ' Clearing the selection first means that afterwards exactly the imported or
                ' updated rows are selected. The final count and focus rely on that.
                Me.lvAccounts.SelectedItems.Clear()

                ' The same key and IV serve every account. A fresh encryptor is created per
                ' password, so each one is encrypted from the IV independently.
                Dim Crypto As New Security.Cryptography.RijndaelManaged
                Dim CurLvItem As ListViewItem

                Crypto.IV = GeneralIV
                Crypto.Key = AdminPasswordKey

                For Each CurLvItem In frmImportPreview.lvAccounts.Items

                    Dim AccountInfo As QQAccount = CurLvItem.Tag
                    Dim regUserInfo As Microsoft.Win32.RegistryKey
                    Dim bytPasswordSource() As Byte = System.Text.Encoding.UTF8.GetBytes(AccountInfo.Password)

                    ' CreateSubKey opens the key if it already exists, so importing an existing
                    ' account overwrites its stored values.
                    regUserInfo = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Soul\QQ2009 登录器\Users\" & AccountInfo.Account)

                    regUserInfo.SetValue("Password", Crypto.CreateEncryptor.TransformFinalBlock(bytPasswordSource, 0, bytPasswordSource.Length), Microsoft.Win32.RegistryValueKind.Binary)
                    regUserInfo.SetValue("Nickname", System.Text.Encoding.UTF8.GetBytes(AccountInfo.Nickname), Microsoft.Win32.RegistryValueKind.Binary)
                    regUserInfo.SetValue("Status", AccountInfo.Status, Microsoft.Win32.RegistryValueKind.DWord)
                    regUserInfo.SetValue("Remark", System.Text.Encoding.UTF8.GetBytes(AccountInfo.Remark), Microsoft.Win32.RegistryValueKind.Binary)
                    regUserInfo.SetValue("LastLoginTime", System.Text.Encoding.UTF8.GetBytes(AccountInfo.LastLoginTime), Microsoft.Win32.RegistryValueKind.Binary)
                    regUserInfo.SetValue("FlagsState", AccountInfo.FlagsState, Microsoft.Win32.RegistryValueKind.Binary)

                    regUserInfo.Close()

                    ' An existing row is matched by its account column. It is then updated in
                    ' place: nickname, last-login column and Tag are replaced, and the
                    ' autocomplete entry for the old nickname is swapped for the new one. GoTo
                    ' Skip then stops a duplicate row from being added.
                    For Each lviAccountItem As ListViewItem In Me.lvAccounts.Items

                        If lviAccountItem.SubItems(1).Text = AccountInfo.Account Then

                            Me.cboSearch.AutoCompleteCustomSource.Remove(lviAccountItem.Text)

                            lviAccountItem.Text = AccountInfo.Nickname
                            ' Imported accounts always carry an empty LastLoginTime, so this
                            ' clears the column for a re-imported account.
                            lviAccountItem.SubItems(2).Text = AccountInfo.LastLoginTime
                            lviAccountItem.Tag = AccountInfo
                            lviAccountItem.Selected = True

                            Me.cboSearch.AutoCompleteCustomSource.Add(AccountInfo.Nickname)

                            GoTo Skip

                        End If

                    Next

                    ' New rows start with the "Offline" image key. mnuExitQQ_Click only acts on
                    ' rows whose key is "Online".
                    Dim CurQQAccountItem As New ListViewItem(AccountInfo.Nickname, "Offline")

                    CurQQAccountItem.SubItems.Add(AccountInfo.Account)
                    CurQQAccountItem.SubItems.Add(String.Empty)

                    CurQQAccountItem.Tag = AccountInfo

                    Me.lvAccounts.Items.Add(CurQQAccountItem)
                    CurQQAccountItem.Selected = True

                    Me.cboSearch.AutoCompleteCustomSource.Add(AccountInfo.Account)
                    Me.cboSearch.AutoCompleteCustomSource.Add(AccountInfo.Nickname)

Skip:

                Next

                ' Every written account, whether new or updated, is now selected. With 5 preview
                ' items, of which 2 already existed, 5 rows are selected and the message reports
                ' 5.
                If Me.lvAccounts.SelectedItems.Count = 0 Then

                    Call MsgBox("没有导入任何帐号！", MsgBoxStyle.Information)

                Else

                    Dim FirstSelectedItem As ListViewItem = Me.lvAccounts.SelectedItems(0)

                    FirstSelectedItem.Focused = True
                    FirstSelectedItem.EnsureVisible()

                    Call MsgBox("成功导入了 " & Me.lvAccounts.SelectedItems.Count & " 个帐号！", MsgBoxStyle.Information)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes accounts to a UTF-8 text file, one nickname----account----password line each. When an
    ''' admin password is set, frmAdminValidate must return OK first. With nothing selected, every
    ''' account is exported without asking. Otherwise frmExportOption decides between the selected
    ''' rows and all rows.
    ''' </summary>
    Private Sub mnuAccountsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountsExport.Click

        If Len(AdminPassword) > 0 Then

            If frmAdminValidate.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                Exit Sub

            End If

        End If

        If Me.lvAccounts.SelectedItems.Count = 0 Then

            Dim sfDestFile As New SaveFileDialog

            sfDestFile.Filter = "文本文档|*.txt|所有文件|*.*"

            If sfDestFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim fwDestFile As IO.StreamWriter

                Try

                    ' The False argument overwrites any existing file rather than appending to it.
                    fwDestFile = My.Computer.FileSystem.OpenTextFileWriter(sfDestFile.FileName, False, System.Text.Encoding.UTF8)

                Catch ex As Exception

                    Call MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    Exit Sub

                End Try

                Dim lviElmItem As ListViewItem
                Dim CurAccount As QQAccount

                For Each lviElmItem In Me.lvAccounts.Items

                    CurAccount = lviElmItem.Tag

                    fwDestFile.WriteLine(CurAccount.Nickname & "----" & CurAccount.Account & "----" & CurAccount.Password)

                Next

                fwDestFile.Close()

            End If

        Else

            If frmExportOption.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim sfDestFile As New SaveFileDialog

                sfDestFile.Filter = "文本文档|*.txt|所有文件|*.*"

                If sfDestFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim fwDestFile As IO.StreamWriter

                    Try

                        fwDestFile = My.Computer.FileSystem.OpenTextFileWriter(sfDestFile.FileName, False, System.Text.Encoding.UTF8)

                    Catch ex As Exception

                        Call MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                        Exit Sub

                    End Try

                    ' The area comes from the export dialog, which only opens when at least one
                    ' row is selected.
                    If frmExportOption.Area = ExportArea.Selected Then

                        Dim lviElmItem As ListViewItem
                        Dim CurAccount As QQAccount

                        For Each lviElmItem In Me.lvAccounts.SelectedItems

                            CurAccount = lviElmItem.Tag

                            fwDestFile.WriteLine(CurAccount.Nickname & "----" & CurAccount.Account & "----" & CurAccount.Password)

                        Next

                    Else

                        Dim lviElmItem As ListViewItem
                        Dim CurAccount As QQAccount

                        For Each lviElmItem In Me.lvAccounts.Items

                            CurAccount = lviElmItem.Tag

                            fwDestFile.WriteLine(CurAccount.Nickname & "----" & CurAccount.Account & "----" & CurAccount.Password)

                        Next

                    End If

                    fwDestFile.Close()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On a successful registration, this applies the same title, tray text and menu changes as
    ''' frmMain_Shown.
    ''' </summary>
    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click

        On Error Resume Next

        If frmRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.Text = "QQ2009 登录器"
            Me.niTray.Text = "QQ2009 登录器"

            Me.mnuRegister.Visible = False
            Me.mnuHelpSeparator3.Visible = False

        End If

    End Sub

    Private Sub mnuDataTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataTransfer.Click

        On Error Resume Next

        Call frmDataTransfer.ShowDialog()

    End Sub

    ''' <summary>
    ''' Closes the client for each selected row marked "Online". The Shift key is read once, before
    ''' the loop, so one choice applies to all selected rows. With Shift held, the client process is
    ''' killed. Without it, PostMessageW posts message &amp;H10 to the stored main window and
    ''' returns without waiting for the client.
    ''' </summary>
    Private Sub mnuExitQQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExitQQ.Click, cmExitQQ.Click

        Dim blnShiftKeyDown As Boolean = My.Computer.Keyboard.ShiftKeyDown

        Dim lviCurAccount As ListViewItem

        For Each lviCurAccount In Me.lvAccounts.SelectedItems

            If lviCurAccount.ImageKey = "Online" Then

                If blnShiftKeyDown Then

                    Try

                        CType(lviCurAccount.Tag, QQAccount).LoginInfo.Process.Kill()

                    Catch ex As Exception

                        ' A kill that throws, for example because the process has already exited,
                        ' only skips that row. The remaining selected rows are still handled.
                        Continue For

                    End Try

                Else

                    Call PostMessageW(CType(lviCurAccount.Tag, QQAccount).LoginInfo.MainWindow, &H10, 0, 0)

                End If

            End If

        Next

    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click

        On Error Resume Next

        Call Process.Start("http://updates.example")

    End Sub

    Private Sub mnuMailto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMailto.Click

        On Error Resume Next

        ' The mail subject includes Application.ProductVersion, so the message names the running
        ' build.
        Call Process.Start("mailto:author@mail.example?subject=QQ2009 登录器 v" & Application.ProductVersion & "&body=您好：")

    End Sub

    Private Sub mnuGotoQZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGotoQZone.Click

        On Error Resume Next

        Call Process.Start("http://space.example")

    End Sub

End Class
