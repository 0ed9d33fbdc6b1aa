Option Compare Text

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Form Events"

	Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click, cmExit.Click
		On Error Resume Next

		Me.Close()

	End Sub

	Private Sub mnuAddAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddAccount.Click, tsbAddAccount.Click, cmAddAccount.Click

		On Error Resume Next

		' With Shift held the dialog reopens after each OK until Cancel. The items selected after
		' each close are collected and reselected at the end, so repeat additions stay selected
		' together.
		If My.Computer.Keyboard.ShiftKeyDown Then

			Dim selection As New List(Of ListViewItem)
			Dim item As ListViewItem
			Dim selItem As ListViewItem

			Do While frmAddAccount.ShowDialog <> Windows.Forms.DialogResult.Cancel

				For Each item In lvAccounts.SelectedItems
					selection.Add(item)
				Next

			Loop

			For Each selItem In selection
				selItem.Selected = True
			Next

		Else

			' Without Shift the dialog is shown once and its result is ignored.
			frmAddAccount.ShowDialog()

		End If

	End Sub

	Private Sub mnuToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolBar.Click

		On Error Resume Next

		' The search box and its prompt follow the toolbar's visibility. The prompt shows only
		' while the box is empty.
		barTool.Visible = Not barTool.Visible
		cboSearch.Visible = barTool.Visible
		labSearchPrompt.Visible = barTool.Visible And Len(cboSearch.Text) = 0

	End Sub

	Private Sub mnuStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStatusBar.Click

		On Error Resume Next

		barStatus.Visible = Not barStatus.Visible

	End Sub

	Private Sub cboSearch_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cboSearch.GotFocus

		On Error Resume Next

		labSearchPrompt.Hide()
		' Selecting all lets new typing replace the previous search.
		cboSearch.SelectAll()

	End Sub

	Private Sub cboSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboSearch.KeyDown

		On Error Resume Next

		Select Case e.KeyCode

			Case Keys.Escape

				' Escape abandons the search and returns focus to the list.
				cboSearch.Text = String.Empty
				labSearchPrompt.Show()
				lvAccounts.Focus()

			Case Keys.Enter

				' Enter with an empty box does nothing; the check also stops InStr from matching
				' every item on empty text.
				If Len(cboSearch.Text) > 0 Then

					Dim item As ListViewItem
					Dim ac As QQAccount
					Dim bestMatch As ListViewItem

					bestMatch = Nothing

					For Each item In lvAccounts.Items
						' Each list item's Tag is expected to hold its QQAccount.
						ac = item.Tag
						' Option Compare Text makes StrComp and InStr ignore case, so "bob"
						' matches "Bob" here and in the later checks.
						If StrComp(ac.Nickname, cboSearch.Text) = 0 Then	'Perfect match

							' A successful search is stored once in the history, newest first.
							If cboSearch.Items.Contains(cboSearch.Text) = False Then
								cboSearch.Items.Insert(0, cboSearch.Text)
							End If

							' The box is cleared before focus moves, so LostFocus sees empty text
							' and leaves the prompt visible.
							cboSearch.Text = String.Empty
							labSearchPrompt.Show()
							lvAccounts.Focus()

							' Holding Shift keeps the current selection and adds the match to it.
							If My.Computer.Keyboard.ShiftKeyDown = False Then
								lvAccounts.SelectedItems.Clear()
							End If

							item.Focused = True
							item.Selected = True
							item.EnsureVisible()

							Exit Sub

						Else	'Hope for the best

							If InStr(ac.Nickname, cboSearch.Text) > 0 Then
								If bestMatch Is Nothing Then
									bestMatch = item
								End If
							End If

						End If
					Next

					' Reached only after every item was checked, so an exact nickname match
					' anywhere in the list wins over the first partial match.
					If Not bestMatch Is Nothing Then

						If cboSearch.Items.Contains(cboSearch.Text) = False Then
							cboSearch.Items.Insert(0, cboSearch.Text)
						End If

						cboSearch.Text = String.Empty
						labSearchPrompt.Show()
						lvAccounts.Focus()

						If My.Computer.Keyboard.ShiftKeyDown = False Then
							lvAccounts.SelectedItems.Clear()
						End If

						bestMatch.Focused = True
						bestMatch.Selected = True
						bestMatch.EnsureVisible()

						Exit Sub

					End If

					bestMatch = Nothing

					' Accounts are searched only when no nickname contains the text, so a partial
					' nickname match beats an exact account match. With nickname "Bob12" and
					' account "12" on different items, searching "12" picks "Bob12".
					For Each item In lvAccounts.Items
						ac = item.Tag
						If StrComp(ac.Account, cboSearch.Text) = 0 Then	'Perfect match

							If cboSearch.Items.Contains(cboSearch.Text) = False Then
								cboSearch.Items.Insert(0, cboSearch.Text)
							End If

							cboSearch.Text = String.Empty
							labSearchPrompt.Show()
							lvAccounts.Focus()

							If My.Computer.Keyboard.ShiftKeyDown = False Then
								lvAccounts.SelectedItems.Clear()
							End If

							item.Focused = True
							item.Selected = True
							item.EnsureVisible()

							Exit Sub

						Else	'Hope for the best

							If InStr(ac.Account, cboSearch.Text) > 0 Then
								If bestMatch Is Nothing Then
									bestMatch = item
								End If
							End If

						End If
					Next

					If Not bestMatch Is Nothing Then

						If cboSearch.Items.Contains(cboSearch.Text) = False Then
							cboSearch.Items.Insert(0, cboSearch.Text)
						End If

						cboSearch.Text = String.Empty
						labSearchPrompt.Show()
						lvAccounts.Focus()

						If My.Computer.Keyboard.ShiftKeyDown = False Then
							lvAccounts.SelectedItems.Clear()
						End If

						bestMatch.Focused = True
						bestMatch.Selected = True
						bestMatch.EnsureVisible()

						Exit Sub

					End If

				End If

		End Select

	End Sub

	Private Sub cboSearch_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cboSearch.LostFocus

		On Error Resume Next

		' The prompt reappears only when the box is left empty.
		labSearchPrompt.Visible = Len(cboSearch.Text) = 0

	End Sub

	Private Sub mnuLargeIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLargeIcon.Click

		On Error Resume Next

		lvAccounts.View = View.LargeIcon

	End Sub

	Private Sub mnuSmallIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSmallIcon.Click

		On Error Resume Next

		lvAccounts.View = View.SmallIcon

	End Sub

	Private Sub mnuDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDetails.Click

		On Error Resume Next

		lvAccounts.View = View.Details

	End Sub

	Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTopMost.Click

		On Error Resume Next

		' The state is flipped first, so the icon shows the new state.
		Me.TopMost = Not Me.TopMost
		If Me.TopMost Then
			tsbTopMost.Image = imgGeneric.Images("TopMostON")
		Else
			tsbTopMost.Image = imgGeneric.Images("TopMostOFF")
		End If

	End Sub

	Private Sub mnuView_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuView.DropDownOpening

		On Error Resume Next

		' Check marks are refreshed each time the menu opens rather than kept in step with every
		' change.
		mnuToolBar.Checked = barTool.Visible
		mnuStatusBar.Checked = barStatus.Visible

		mnuLargeIcon.Checked = False
		mnuSmallIcon.Checked = False
		mnuDetails.Checked = False

		Select Case lvAccounts.View

			Case View.SmallIcon
				mnuSmallIcon.Checked = True

			Case View.Details
				mnuDetails.Checked = True

			' Any view other than SmallIcon or Details, List and Tile included, is shown as Large
			' Icon.
			Case Else
				mnuLargeIcon.Checked = True

		End Select

		mnuTopMost.Checked = Me.TopMost

	End Sub

	Private Sub tsbView_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles tsbView.DropDownOpening

		On Error Resume Next

		tsmLargeIcon.Checked = False
		tsmSmallIcon.Checked = False
		tsmDetails.Checked = False

		Select Case lvAccounts.View

			Case View.SmallIcon
				tsmSmallIcon.Checked = True

			Case View.Details
				tsmDetails.Checked = True

			' Any view other than SmallIcon or Details, List and Tile included, is shown as Large
			' Icon.
			Case Else
				tsmLargeIcon.Checked = True

		End Select

	End Sub

	Private Sub tsmLargeIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmLargeIcon.Click

		On Error Resume Next

		lvAccounts.View = View.LargeIcon

	End Sub

	Private Sub tsmSmallIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSmallIcon.Click

		On Error Resume Next

		lvAccounts.View = View.SmallIcon

	End Sub

	Private Sub tsmDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmDetails.Click

		On Error Resume Next

		lvAccounts.View = View.Details

	End Sub

	Private Sub tsbTopMost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbTopMost.Click

		On Error Resume Next

		' Same toggle as the View menu item, so the menu and button always agree.
		Me.TopMost = Not Me.TopMost
		If Me.TopMost Then
			tsbTopMost.Image = imgGeneric.Images("TopMostON")
		Else
			tsbTopMost.Image = imgGeneric.Images("TopMostOFF")
		End If

	End Sub

	Private Sub labSearchPrompt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles labSearchPrompt.Click

		On Error Resume Next

		' Clicking the prompt moves focus to the search box, and its GotFocus handler then hides
		' the prompt.
		cboSearch.Focus()

	End Sub

#End Region


End Class
