' Handles the main form's login split button and the per-account flag menus for the selected rows
' of lvAccounts. The login menu items store their image on tsbLogin, so a later click of the
' button itself picks the same mode by comparing image references, and every path ends in
' AddLogin. Each account's FlagsState byte array holds five on/off flags in bytes 0 to 4 and a
' choice from 0 to 4 in byte 5. The two DropDownOpening handlers read these bytes to set the check
' marks of the main and context menus, and the click handlers change one byte on every selected
' account and write the whole array back to the registry. Every routine uses On Error Resume Next,
' so a failing statement is skipped instead of stopping the handler.
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking the button face repeats the last mode picked from its drop-down. The menu handlers
    ''' below copy their item's Image onto tsbLogin, and Is compares object references, so a match
    ''' means that item was the last one chosen.
    ''' </summary>
    Private Sub tsbLogin_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLogin.ButtonClick
        On Error Resume Next

        If tsbLogin.Image Is tsmLoginQZone.Image Then
            AddLogin(lvAccounts.SelectedItems, QQLoginMode.QZone)
            Exit Sub
        End If

        If tsbLogin.Image Is tsmLoginQQAndQZone.Image Then
            AddLogin(lvAccounts.SelectedItems, QQLoginMode.QQAndQZone)
            Exit Sub
        End If

        ' Custom mode sends copies rather than the selected items, so every account can carry
        ' FixedCustomLoginStatus without the Status of the account held in the list's Tag being
        ' changed.
        If tsbLogin.Image Is tsmLoginCustom.Image Then
            Dim List As New List(Of QQAccount)

            For Each Item As ListViewItem In lvAccounts.SelectedItems
                ' Only Status and the four fields below are set on the copy; any other member of
                ' QQAccount, such as FlagsState, keeps whatever a new instance holds.
                Dim Acc As New QQAccount

                Acc.Status = FixedCustomLoginStatus
                Acc.Account = CType(Item.Tag, QQAccount).Account
                Acc.Password = CType(Item.Tag, QQAccount).Password
                Acc.Nickname = CType(Item.Tag, QQAccount).Nickname
                Acc.LoginInfo = CType(Item.Tag, QQAccount).LoginInfo

                List.Add(Acc)
            Next

            ' The List overload of AddLogin is used here, and it is passed FixedCustomLoginMode
            ' instead of a QQLoginMode member.
            AddLogin(List, FixedCustomLoginMode)
            Exit Sub
        End If

        ' Reached when the image is tsmLoginQQ's or any image not tested above, so plain QQ mode
        ' is the default.
        AddLogin(lvAccounts.SelectedItems, QQLoginMode.QQ)
    End Sub

    Private Sub tsmLoginQQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoginQQ.Click
        On Error Resume Next

        ' The stored image is what tsbLogin_ButtonClick later tests to repeat this mode; the text
        ' is only the label shown on the button.
        tsbLogin.Image = tsmLoginQQ.Image
        tsbLogin.Text = "登录 QQ"
        AddLogin(lvAccounts.SelectedItems, QQLoginMode.QQ)
    End Sub

    Private Sub tsmLoginQZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoginQZone.Click
        On Error Resume Next

        ' Same pattern as tsmLoginQQ_Click: the image makes QZone the button's mode for later
        ' clicks.
        tsbLogin.Image = tsmLoginQZone.Image
        tsbLogin.Text = "登录空间"
        AddLogin(lvAccounts.SelectedItems, QQLoginMode.QZone)
    End Sub

    Private Sub tsmLoginQQAndQZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoginQQAndQZone.Click
        On Error Resume Next

        ' Same pattern again, making QQ and QZone together the button's mode.
        tsbLogin.Image = tsmLoginQQAndQZone.Image
        tsbLogin.Text = "登录 QQ 和空间"
        AddLogin(lvAccounts.SelectedItems, QQLoginMode.QQAndQZone)
    End Sub

    ''' <summary>
    ''' Recomputes the check marks of the main flags menu from the current selection each time it
    ''' opens, so the marks reflect the accounts selected at that moment. With nothing selected the
    ''' block is skipped, and the items keep whatever marks they had when the menu last opened.
    ''' </summary>
    Private Sub mnuAccountFlags_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlags.DropDownOpening
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        Dim Num As Integer = Sel.Count

        ' The reset item is enabled while accounts are selected.
        mnuResetAccountFlags.Enabled = Num > 0

        If Num > 0 Then
            ' One array per flag byte, indexed like Sel, so Array.TrueForAll can test the whole
            ' selection in one call.
            Dim Flag0(0 To Num - 1) As Boolean
            Dim Flag1(0 To Num - 1) As Boolean
            Dim Flag2(0 To Num - 1) As Boolean
            Dim Flag3(0 To Num - 1) As Boolean
            Dim Flag4(0 To Num - 1) As Boolean
            Dim ColorIndex(0 To Num - 1) As Byte

            For i As Integer = 0 To Num - 1
                ' Sel.Item(i) follows the selection order, so index i refers to the same account
                ' in every array.
                Dim Acc As QQAccount = CType(Sel.Item(i).Tag, QQAccount)

                ' CBool on a Byte gives True for any nonzero value, so a stored 2 counts as set
                ' just like 1.
                Flag0(i) = CBool(Acc.FlagsState(0))
                Flag1(i) = CBool(Acc.FlagsState(1))
                Flag2(i) = CBool(Acc.FlagsState(2))
                Flag3(i) = CBool(Acc.FlagsState(3))
                Flag4(i) = CBool(Acc.FlagsState(4))
                ' Byte 5 is kept as a number because items 5 to 9 stand for its values 0 to 4, not
                ' for on/off.
                ColorIndex(i) = Acc.FlagsState(5)
            Next

            ' Three-state rule: all set gives Checked, none set gives Unchecked, and a mix gives
            ' Indeterminate. For three accounts whose byte 0 is 1, 0, 1, Flag0 is True, False,
            ' True, so both tests fail and the item shows Indeterminate.
            If Array.TrueForAll(Flag0, AddressOf AllIsTrue) Then
                mnuAccountFlag0.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag0, AddressOf AllIsFalse) Then
                mnuAccountFlag0.CheckState = CheckState.Unchecked
            Else
                mnuAccountFlag0.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag1, AddressOf AllIsTrue) Then
                mnuAccountFlag1.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag1, AddressOf AllIsFalse) Then
                mnuAccountFlag1.CheckState = CheckState.Unchecked
            Else
                mnuAccountFlag1.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag2, AddressOf AllIsTrue) Then
                mnuAccountFlag2.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag2, AddressOf AllIsFalse) Then
                mnuAccountFlag2.CheckState = CheckState.Unchecked
            Else
                mnuAccountFlag2.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag3, AddressOf AllIsTrue) Then
                mnuAccountFlag3.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag3, AddressOf AllIsFalse) Then
                mnuAccountFlag3.CheckState = CheckState.Unchecked
            Else
                mnuAccountFlag3.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag4, AddressOf AllIsTrue) Then
                mnuAccountFlag4.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag4, AddressOf AllIsFalse) Then
                mnuAccountFlag4.CheckState = CheckState.Unchecked
            Else
                mnuAccountFlag4.CheckState = CheckState.Indeterminate
            End If

            ' Items 5 to 9 act as a choice of one, so all are cleared first and no mark from an
            ' earlier opening can remain.
            mnuAccountFlag5.Checked = False
            mnuAccountFlag6.Checked = False
            mnuAccountFlag7.Checked = False
            mnuAccountFlag8.Checked = False
            mnuAccountFlag9.Checked = False

            ' An item is checked only when every selected account holds its value. With byte 5
            ' values 0 and 2, no test passes and none of the five is checked; a value above 4 also
            ' leaves all of them unchecked.
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum0) Then
                mnuAccountFlag5.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum1) Then
                mnuAccountFlag6.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum2) Then
                mnuAccountFlag7.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum3) Then
                mnuAccountFlag8.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum4) Then
                mnuAccountFlag9.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Predicates for Array.TrueForAll over the byte 5 values; AllIsNum0 to AllIsNum4 belong to
    ''' items 5 to 9 in that order.
    ''' </summary>
    Private Function AllIsNum0(ByVal Value As Byte) As Boolean
        On Error Resume Next

        Return Value = 0
    End Function

    Private Function AllIsNum1(ByVal Value As Byte) As Boolean
        On Error Resume Next

        Return Value = 1
    End Function

    Private Function AllIsNum2(ByVal Value As Byte) As Boolean
        On Error Resume Next

        Return Value = 2
    End Function

    Private Function AllIsNum3(ByVal Value As Byte) As Boolean
        On Error Resume Next

        Return Value = 3
    End Function

    Private Function AllIsNum4(ByVal Value As Byte) As Boolean
        On Error Resume Next

        Return Value = 4
    End Function

    ''' <summary>
    ''' Predicates for the Boolean flag arrays; testing AllIsTrue and then AllIsFalse is how the
    ''' three check states are told apart.
    ''' </summary>
    Private Function AllIsTrue(ByVal Value As Boolean) As Boolean
        On Error Resume Next

        Return Value
    End Function

    Private Function AllIsFalse(ByVal Value As Boolean) As Boolean
        On Error Resume Next

        Return Not Value
    End Function

    ''' <summary>
    ''' Toggles flag byte 0 for the whole selection. A Checked item clears the byte on every
    ''' selected account, while Unchecked or Indeterminate sets it to 1, so a mixed selection
    ''' becomes all set on the first click.
    ''' </summary>
    Private Sub mnuAccountFlag0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag0.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case mnuAccountFlag0.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    ' The byte is changed in the account's own array before the write, and
                    ' SetValue stores the entire FlagsState array as a REG_BINARY value under a
                    ' key named after the account, so all six bytes are saved together.
                    Acc.FlagsState(0) = 0
                    ' If the write throws, as writes under HKEY_LOCAL_MACHINE commonly do without
                    ' administrator rights, On Error Resume Next skips it: the changed byte stays
                    ' in memory and the loop goes on with the next account.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(0) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Same rule as mnuAccountFlag0_Click, applied to byte 1.
    ''' </summary>
    Private Sub mnuAccountFlag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag1.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case mnuAccountFlag1.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(1) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(1) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Same rule, applied to byte 2.
    ''' </summary>
    Private Sub mnuAccountFlag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag2.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case mnuAccountFlag2.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(2) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(2) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Same rule, applied to byte 3.
    ''' </summary>
    Private Sub mnuAccountFlag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag3.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case mnuAccountFlag3.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(3) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(3) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Same rule, applied to byte 4.
    ''' </summary>
    Private Sub mnuAccountFlag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag4.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case mnuAccountFlag4.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(4) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(4) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Handles both the main and the context menu item, so the two menus share one action. It sets
    ''' byte 5 to 0 on every selected account, replacing any earlier choice, and writes the array
    ''' back.
    ''' </summary>
    Private Sub mnuAccountFlag5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag5.Click, cmAccountFlag5.Click
        On Error Resume Next

        For Each Item As ListViewItem In lvAccounts.SelectedItems
            Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

            Acc.FlagsState(5) = 0
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' Stores value 1 in byte 5, the value AllIsNum1 tests for when marking item 6.
    ''' </summary>
    Private Sub mnuAccountFlag6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag6.Click, cmAccountFlag6.Click
        On Error Resume Next

        For Each Item As ListViewItem In lvAccounts.SelectedItems
            Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

            Acc.FlagsState(5) = 1
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' Stores value 2 in byte 5, matched by AllIsNum2 for item 7.
    ''' </summary>
    Private Sub mnuAccountFlag7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag7.Click, cmAccountFlag7.Click
        On Error Resume Next

        For Each Item As ListViewItem In lvAccounts.SelectedItems
            Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

            Acc.FlagsState(5) = 2
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' Stores value 3 in byte 5, matched by AllIsNum3 for item 8.
    ''' </summary>
    Private Sub mnuAccountFlag8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag8.Click, cmAccountFlag8.Click
        On Error Resume Next

        For Each Item As ListViewItem In lvAccounts.SelectedItems
            Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

            Acc.FlagsState(5) = 3
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' Stores value 4 in byte 5, matched by AllIsNum4 for item 9.
    ''' </summary>
    Private Sub mnuAccountFlag9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountFlag9.Click, cmAccountFlag9.Click
        On Error Resume Next

        For Each Item As ListViewItem In lvAccounts.SelectedItems
            Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

            Acc.FlagsState(5) = 4
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
        Next
    End Sub

    ''' <summary>
    ''' Same computation as mnuAccountFlags_DropDownOpening, applied to the context menu items, but
    ''' it enables no reset item. As there, an empty selection leaves the marks unchanged.
    ''' </summary>
    Private Sub cmAccountFlags_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlags.DropDownOpening
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems
        Dim Num As Integer = Sel.Count

        If Num > 0 Then
            Dim Flag0(0 To Num - 1) As Boolean
            Dim Flag1(0 To Num - 1) As Boolean
            Dim Flag2(0 To Num - 1) As Boolean
            Dim Flag3(0 To Num - 1) As Boolean
            Dim Flag4(0 To Num - 1) As Boolean
            Dim ColorIndex(0 To Num - 1) As Byte

            For i As Integer = 0 To Num - 1
                Dim Acc As QQAccount = CType(Sel.Item(i).Tag, QQAccount)

                Flag0(i) = CBool(Acc.FlagsState(0))
                Flag1(i) = CBool(Acc.FlagsState(1))
                Flag2(i) = CBool(Acc.FlagsState(2))
                Flag3(i) = CBool(Acc.FlagsState(3))
                Flag4(i) = CBool(Acc.FlagsState(4))
                ColorIndex(i) = Acc.FlagsState(5)
            Next

            If Array.TrueForAll(Flag0, AddressOf AllIsTrue) Then
                cmAccountFlag0.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag0, AddressOf AllIsFalse) Then
                cmAccountFlag0.CheckState = CheckState.Unchecked
            Else
                cmAccountFlag0.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag1, AddressOf AllIsTrue) Then
                cmAccountFlag1.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag1, AddressOf AllIsFalse) Then
                cmAccountFlag1.CheckState = CheckState.Unchecked
            Else
                cmAccountFlag1.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag2, AddressOf AllIsTrue) Then
                cmAccountFlag2.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag2, AddressOf AllIsFalse) Then
                cmAccountFlag2.CheckState = CheckState.Unchecked
            Else
                cmAccountFlag2.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag3, AddressOf AllIsTrue) Then
                cmAccountFlag3.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag3, AddressOf AllIsFalse) Then
                cmAccountFlag3.CheckState = CheckState.Unchecked
            Else
                cmAccountFlag3.CheckState = CheckState.Indeterminate
            End If

            If Array.TrueForAll(Flag4, AddressOf AllIsTrue) Then
                cmAccountFlag4.CheckState = CheckState.Checked
            ElseIf Array.TrueForAll(Flag4, AddressOf AllIsFalse) Then
                cmAccountFlag4.CheckState = CheckState.Unchecked
            Else
                cmAccountFlag4.CheckState = CheckState.Indeterminate
            End If

            cmAccountFlag5.Checked = False
            cmAccountFlag6.Checked = False
            cmAccountFlag7.Checked = False
            cmAccountFlag8.Checked = False
            cmAccountFlag9.Checked = False

            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum0) Then
                cmAccountFlag5.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum1) Then
                cmAccountFlag6.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum2) Then
                cmAccountFlag7.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum3) Then
                cmAccountFlag8.Checked = True
            End If
            If Array.TrueForAll(ColorIndex, AddressOf AllIsNum4) Then
                cmAccountFlag9.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Context menu twin of mnuAccountFlag0_Click. It reads cmAccountFlag0's own check state, which
    ''' cmAccountFlags_DropDownOpening set from the selection, not the main menu's.
    ''' </summary>
    Private Sub cmAccountFlag0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlag0.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case cmAccountFlag0.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(0) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(0) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Context menu twin of mnuAccountFlag1_Click, changing byte 1 and writing the array back the
    ''' same way.
    ''' </summary>
    Private Sub cmAccountFlag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAccountFlag1.Click
        On Error Resume Next

        Dim Sel As ListView.SelectedListViewItemCollection = lvAccounts.SelectedItems

        Select Case cmAccountFlag1.CheckState
            Case CheckState.Checked
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(1) = 0
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next

            Case Else
                For Each Item As ListViewItem In Sel
                    Dim Acc As QQAccount = CType(Item.Tag, QQAccount)

                    Acc.FlagsState(1) = 1
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Soul\QQ2009 登录器\Users\" & Acc.Account, "FlagsState", Acc.FlagsState, RegistryValueKind.Binary)
                Next
        End Select
    End Sub
End Class
