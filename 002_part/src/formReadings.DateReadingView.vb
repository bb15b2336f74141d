' Drives the readings form's date navigation, reading choice, view toggles and font and color
' settings. Every date change calls ReadVerseList first, and the shared dateFound flag it leaves
' decides whether the change stands. A date that stands then picks the current reading's verse
' list with SelectVerseList, loads its narration with ReadVerseNarration, and runs the Display
' routines in a fixed order. State passes between handlers through form fields such as
' dateSelected, dateMin, dateMax, strReading and the view flags. Each view toggle flips its flag
' and keeps menu text, context menu checks and toolbar state in step with it.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class formReadings
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Builds the information dialog for Bible(nBible) one block at a time, setting color and font
	''' just before each SelectedText so each block gets its own formatting, with AppendText adding
	''' the line breaks between blocks; the dialog is then shown modally and disposed.
	''' </summary>
	Private Sub DefineAndShowBibleInformation()
		Dim frmInfoDialog As formInfoDialogOK
		Dim txtControl As System.Windows.Forms.RichTextBox

		frmInfoDialog = New formInfoDialogOK
		frmInfoDialog.Text = "Bible Information"
		frmInfoDialog.Width = 640
		frmInfoDialog.Height = 480
		frmInfoDialog.ControlBox = True
		frmInfoDialog.MaximizeBox = True
		frmInfoDialog.MinimizeBox = False
		frmInfoDialog.Icon = Nothing

		txtControl = frmInfoDialog.RichTextBox1
		With txtControl
			.BackColor = Color.Beige
			.Clear()

			.SelectionAlignment = HorizontalAlignment.Left
			.SelectionIndent = 8
			.SelectionRightIndent = 8

			.SelectionColor = Color.Teal
			.SelectionFont = New Font("Microsoft Sans Serif", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			' After Clear the caret sits at the start, so SelectedText inserts at the end of the
			' text so far, using the selection color and font set just above.
			.SelectedText = vbCrLf & "Holy Bible Project"
			.AppendText(vbCrLf)

			.SelectionColor = Color.Maroon
			.SelectionFont = New Font("Microsoft Sans Serif", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
			' An empty Edition drops the ", " separator, so only the full name is written.
			If Bible(nBible).Edition.Length > 0 Then
				.SelectedText = Bible(nBible).NameComplete & ", " & Bible(nBible).Edition
			Else
				.SelectedText = Bible(nBible).NameComplete
			End If
			.AppendText(vbCrLf)

			.SelectionColor = Color.Maroon
			.SelectionFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			.SelectedText = "Bible Database: " & Bible(nBible).NameAbbrev & " Version " & Bible(nBible).Version
			.AppendText(vbCrLf & vbCrLf & vbCrLf)

			' The font is set again before each later block, so each block is written at 10 point
			' regular.
			.SelectionFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			.SelectedText = Bible(nBible).Copyright
			.AppendText(vbCrLf & vbCrLf)

			.SelectionFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			.SelectedText = Bible(nBible).OtherInformation
			.AppendText(vbCrLf & vbCrLf)

		End With
		txtControl = Nothing

		' ShowDialog blocks until the user closes the dialog, and only then are Close and Dispose
		' reached.
		frmInfoDialog.ShowDialog()
		frmInfoDialog.Close()
		frmInfoDialog.Dispose()

	End Sub

	''' <summary>
	''' Shows the calendar dialog modally, owned by this form. Only OK copies the calendar's
	''' SelectionStart into dateSelected, so Cancel leaves the date unchanged, which the select-date
	''' loop in MenuItemDate_Click relies on.
	''' </summary>
	Private Sub SelectDate()
		Dim frmDateSet As formDateDialog

		frmDateSet = New formDateDialog
		If frmDateSet.ShowDialog(Me) = DialogResult.OK Then

			dateSelected = frmDateSet.MonthCalendar1.SelectionStart

		End If
		frmDateSet.Dispose()

	End Sub

	''' <summary>
	''' Shared handler for the three date menu items, told apart by comparing the sender's
	''' late-bound Index with each item's Index. Each branch leaves the loaded lists matching a date
	''' found in the guide before the shared refresh at the end runs.
	''' </summary>
	Private Sub MenuItemDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDayNext.Click, MenuItemDayPrevious.Click, MenuItemDateSelect.Click
		Dim index As Object = sender.index

		If index = MenuItemDateSelect.Index Then
			' dateShown keeps the date on show, so a date not found in the guide can be undone.
			Dim dateShown As Date = dateSelected
			dateFound = False
			' Cancelling the dialog keeps dateSelected, so the loop re-reads the current date and
			' ends once the read date is in the guide. A date not found gives way to the date on
			' show, so a later Cancel keeps that one.
			Do Until dateFound = True
				SelectDate()

				ReadVerseList(dateSelected)

				If dateFound = False Then
					VB.MsgBox("Selected date not found in the Daily Reading Guide.", VB.MsgBoxStyle.OkOnly, "Select Date")
					dateSelected = dateShown
				End If

			Loop

		ElseIf index = MenuItemDayNext.Index Then
			' At either end of the range a message is shown and the date stays put, but the shared
			' refresh below still redraws the same date.
			If dateSelected = dateMax Then
				VB.MsgBox("Daily readings are available from " & dateMin.ToString("MMMM dd, yyyy") & " to " & dateMax.ToString("MMMM dd, yyyy") & ".", VB.MsgBoxStyle.OkOnly, "View Date Range")

			Else
				' Example: on the 1st, Next reads the 2nd. If the 2nd is missing, the date steps
				' back to the 1st and is read again, so the verse lists match the date on show.
				' Exit Sub then skips a redraw that would show nothing new.
				dateSelected = DateAdd(DateInterval.Day, 1, dateSelected)
				ReadVerseList(dateSelected)

				If Not (dateFound) Then
					VB.MsgBox("Selected date not found in the Daily Reading Guide.", VB.MsgBoxStyle.OkOnly, "Next Day")
					dateSelected = DateAdd(DateInterval.Day, -1, dateSelected)
					ReadVerseList(dateSelected)
					Exit Sub
				End If
			End If
		ElseIf index = MenuItemDayPrevious.Index Then
			If dateSelected = dateMin Then
				VB.MsgBox("Daily readings are available from " & dateMin.ToString("MMMM dd, yyyy") & " to " & dateMax.ToString("MMMM dd, yyyy") & ".", VB.MsgBoxStyle.OkOnly, "View Date Range")
			Else
				' Mirrors the Next branch: a missing earlier day steps forward again, and the day
				' on show is read again.
				dateSelected = DateAdd(DateInterval.Day, -1, dateSelected)
				ReadVerseList(dateSelected)

				If Not (dateFound) Then
					VB.MsgBox("Selected date not found in the Daily Reading Guide.", VB.MsgBoxStyle.OkOnly, "Previous Day")
					dateSelected = DateAdd(DateInterval.Day, 1, dateSelected)
					ReadVerseList(dateSelected)
					Exit Sub
				End If

			End If

		End If

		' The verse list for the current reading must be chosen before its narration is read, and
		' the four displays run only after both.
		SelectVerseList(strReading)
		ReadVerseNarration(strVerseList)

		DisplayDate()
		DisplayDayEventAndComments()
		DisplayReadingAndVerseList()
		DisplayVerseNarration()

	End Sub

	Private Sub MenuItemDateViewRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDateViewRange.Click

		' Shows the project data name and version together with the range of dates that have
		' readings.
		VB.MsgBox(strProjectDataName & " Version " & strProjectDataVersion & vbCrLf & vbCrLf & "Daily readings are available from " & dateMin.ToString("MMMM dd, yyyy") & " to " & dateMax.ToString("MMMM dd, yyyy") & ".", VB.MsgBoxStyle.OkOnly, "View Date Range")

	End Sub

	''' <summary>
	''' Moves the view to NewDate only if it is not the first load, lies within dateMin to dateMax,
	''' differs from dateSelected and is in the guide. Example: with dateMax on Dec 31, a NewDate of
	''' Jan 1 brings up the maximum-date message and changes nothing.
	''' </summary>
	Private Sub ChangeDate(ByVal NewDate As Date)
		If FirstLoad Then
			Exit Sub
		End If

		If NewDate < dateMin Then
			VB.MsgBox("Minimum date allowed is " & dateMin.ToLongDateString & vbCrLf & "Cannot change date to " & NewDate.ToLongDateString)
			Exit Sub
		End If

		If NewDate > dateMax Then
			VB.MsgBox("Maximum date allowed is " & dateMax.ToLongDateString & vbCrLf & "Cannot change date to " & NewDate.ToLongDateString)
			Exit Sub
		End If

		If NewDate = dateSelected Then 'no change
			Exit Sub
		End If

		' The guide is read for NewDate before dateSelected changes. On a miss, the read is
		' repeated for dateSelected so the loaded lists match the date still on show.
		ReadVerseList(NewDate)
		If Not (dateFound) Then
			VB.MsgBox("New date not found in the Daily Reading Guide.")
			ReadVerseList(dateSelected)
			Exit Sub
		End If

		' dateSelected is updated only after a successful read, so every earlier exit leaves it on
		' a date that was found.
		dateSelected = NewDate

		SelectVerseList(strReading)
		ReadVerseNarration(strVerseList)

		DisplayDate()
		DisplayDayEventAndComments()
		DisplayReadingAndVerseList()
		DisplayVerseNarration()

	End Sub

	''' <summary>
	''' Updates the status bar clock on each tick, follows the calendar day, and fires the daily
	''' reminder.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Dim winState As FormWindowState


		Me.StatusBarPanel3.Text = Now.ToLongDateString & "  " & Now.ToShortTimeString

		' dateToday holds the last day seen, so the first tick after midnight moves the view to
		' the new day through ChangeDate.
		If Not dateToday = Today.Date Then
			dateToday = Today.Date
			winState = Me.WindowState
			' A minimized window is set to Normal while ChangeDate runs, and the saved state is
			' put back afterward.
			If Me.WindowState = FormWindowState.Minimized Then
				winState = FormWindowState.Minimized
				Me.WindowState = FormWindowState.Normal
			End If

			ChangeDate(Today.Date)
			Me.WindowState = winState
		End If

		' The reminder fires once, on the first tick at or after its time of day today, however
		' far the ticks drift. One reading of the clock serves the test and the next tick's start,
		' so no moment falls between two ticks.
		Dim dateTick As Date = Now
		' Only the time of day of ActivateTime counts. Example: with ActivateTime at 07:30, a last
		' tick at 07:29:59.8 and this tick at 07:30:00.3, the reminder time falls in that interval
		' and fires once; the next tick starts after 07:30, so it does not fire again.
		Dim dateReminder As Date = dateTick.Date.Add(ActivateTime.TimeOfDay)
		If ActivateDailyTime = True And dateReminder > dateLastTick And dateReminder <= dateTick Then
			Beep()
			ShowReadings()
		End If
		dateLastTick = dateTick

	End Sub

	''' <summary>
	''' Maps a two-letter reading code to that reading's verse list; any other code leaves
	''' strVerseList as it was.
	''' </summary>
	Private Sub SelectVerseList(ByVal strRdg As String)

		Select Case strRdg
			Case "FR"
				strVerseList = strVLFR
			Case "PR"
				strVerseList = strVLPR
			Case "SR"
				strVerseList = strVLSR
			Case "GR"
				strVerseList = strVLGR
		End Select

	End Sub

	''' <summary>
	''' Chooses the reading code by menu position, 0 to 3 for first, psalm, second and gospel, so
	''' reordering these items changes the mapping. Only the reading and narration displays refresh,
	''' since the date does not change.
	''' </summary>
	Private Sub MenuItemReading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemReadingFirst.Click, MenuItemReadingPsalm.Click, MenuItemReadingSecond.Click, MenuItemReadingGospel.Click
		Dim index As Object = sender.index

		If index = 0 Then
			strReading = "FR"
		ElseIf index = 1 Then
			strReading = "PR"
		ElseIf index = 2 Then
			strReading = "SR"
		ElseIf index = 3 Then
			strReading = "GR"
		End If

		SelectVerseList(strReading)
		ReadVerseNarration(strVerseList)

		DisplayReadingAndVerseList()
		DisplayVerseNarration()

	End Sub

	''' <summary>
	''' For each reading, an empty verse list disables its menu item and hides its toolbar button.
	''' If that reading is the current one, the current reading falls back to "GR". The gospel entry
	''' is the fallback, so it has no fallback of its own.
	''' </summary>
	Private Sub CheckReadingMenuToolBar()

		If strVLFR = "" Then
			MenuItemReadingFirst.Enabled = False
			ToolBarReadingFirst.Enabled = False
			ToolBarReadingFirst.Visible = False

			If strReading = "FR" Then
				strReading = "GR"
			End If
		Else
			MenuItemReadingFirst.Enabled = True
			ToolBarReadingFirst.Enabled = True
			ToolBarReadingFirst.Visible = True
		End If
		If strVLPR = "" Then
			MenuItemReadingPsalm.Enabled = False
			ToolBarReadingPsalm.Enabled = False
			ToolBarReadingPsalm.Visible = False

			If strReading = "PR" Then
				strReading = "GR"
			End If
		Else
			MenuItemReadingPsalm.Enabled = True
			ToolBarReadingPsalm.Enabled = True
			ToolBarReadingPsalm.Visible = True
		End If
		If strVLSR = "" Then
			MenuItemReadingSecond.Enabled = False
			ToolBarReadingSecond.Enabled = False
			ToolBarReadingSecond.Visible = False

			If strReading = "SR" Then
				strReading = "GR"
			End If
		Else
			MenuItemReadingSecond.Enabled = True
			ToolBarReadingSecond.Enabled = True
			ToolBarReadingSecond.Visible = True
		End If
		If strVLGR = "" Then
			MenuItemReadingGospel.Enabled = False
			ToolBarReadingGospel.Enabled = False
			ToolBarReadingGospel.Visible = False
		Else
			MenuItemReadingGospel.Enabled = True
			ToolBarReadingGospel.Enabled = True
			ToolBarReadingGospel.Visible = True
		End If

	End Sub

	Private Sub MenuItemViewVerseNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemViewVerseNumber.Click

		ChangeViewVerseNumbers()

	End Sub

	Private Sub MenuItemViewToolBars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemViewToolBars.Click

		ChangeViewToolbars()

	End Sub

	Private Sub MenuItemViewStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemViewStatusBar.Click

		ChangeViewStatusBar()

	End Sub

	Private Sub MenuItemWindowSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemWindowVertical.Click, MenuItemWindowMaximize.Click, MenuItemWindowNormal.Click, MenuItemWindowHorizontal.Click
		Dim index As Object = sender.index

		If index = MenuItemWindowNormal.Index Then
			WindowCenter()
		ElseIf index = MenuItemWindowHorizontal.Index Then
			WindowHorizontal()
		ElseIf index = MenuItemWindowVertical.Index Then
			WindowVertical()
		ElseIf index = MenuItemWindowMaximize.Index Then
			WindowMaximize()
		End If
		SetNarrationBoxSize()

	End Sub

	Private Sub MenuItemViewDayEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemViewDayEvent.Click

		ChangeViewDayEvent()

	End Sub

	Private Sub MenuItemViewSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemViewForm.Click

		ChangeViewForm()

	End Sub

	Private Sub btnViewMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewMainMenu.Click

		ChangeViewMainMenu()

	End Sub

	''' <summary>
	''' Flips viewVerseNumbers. The menu text, tooltip and context menu text name the opposite
	''' action, with toolbar images 11 and 12 to match, and the narration is redrawn under the new
	''' flag.
	''' </summary>
	Private Sub ChangeViewVerseNumbers()

		If viewVerseNumbers = True Then

			Me.MenuItemViewVerseNumber.Text = "Show &Verse Numbers"
			Me.ToolBarViewVerseNumber.ToolTipText = "Show Verse Numbers"
			Me.ToolBarViewVerseNumber.ImageIndex = 11

			viewVerseNumbers = False
			Me.cmItemVerseNumbers.Text = "Show Verse Numbers"

		Else
			Me.MenuItemViewVerseNumber.Text = "Hide &Verse Numbers"
			Me.ToolBarViewVerseNumber.ToolTipText = "Hide Verse Numbers"
			Me.ToolBarViewVerseNumber.ImageIndex = 12

			viewVerseNumbers = True
			Me.cmItemVerseNumbers.Text = "Hide Verse Numbers"

		End If

		DisplayVerseNarration()

	End Sub

	Private Sub ChangeViewMainMenu()

		' Hiding the main menu detaches it by setting Menu to Nothing; showing it attaches
		' MainMenuReadings again. The context menu check mirrors the flag.
		If viewMainMenu = True Then
			Me.Menu = Nothing
			viewMainMenu = False
			Me.cmItemMainMenu.Checked = False

		Else
			Me.Menu = MainMenuReadings
			viewMainMenu = True
			Me.cmItemMainMenu.Checked = True

		End If

	End Sub

	Private Sub ChangeViewToolbars()

		' Context menu entry 6 is checked by position, alongside cmItemToolBars, so both stay in
		' step with viewToolBar.
		If viewToolBar = True Then
			viewToolBar = False
			Me.MenuItemViewToolBars.Text = "Show T&ool Bar"
			Me.cmItemToolBars.Checked = False
			Me.ContextMenuReadings.MenuItems(6).Checked = False

			With Me.PanelToolBars
				.Enabled = False
				.Visible = False
			End With

			With Me.ToolBarReadings
				.Enabled = False
				.Visible = False
			End With

		Else
			viewToolBar = True
			Me.MenuItemViewToolBars.Text = "Hide T&ool Bar"
			Me.cmItemToolBars.Checked = True
			Me.ContextMenuReadings.MenuItems(6).Checked = True

			With Me.PanelToolBars
				.Enabled = True
				.Visible = True
				' Showing the toolbar docks the panel to the top at the origin and sends it to the
				' back, which undoes the floating top-right layout ChangeViewForm gives the panel
				' in simple style.
				.Dock = DockStyle.Top
				.Location = New Point(0, 0)
				.BackColor = System.Drawing.SystemColors.ActiveBorder
				.BackgroundImage = Nothing
				.BorderStyle = BorderStyle.None
				.SendToBack()
			End With


			With Me.ToolBarReadings
				.Enabled = True
				.Visible = True
			End With
		End If

	End Sub

	Private Sub ChangeViewStatusBar()

		' Context menu entry 7 is set by position, alongside cmItemStatusBar, to follow
		' viewStatusBar.
		If viewStatusBar = True Then
			Me.MenuItemViewStatusBar.Text = "Show St&atus Bar"
			viewStatusBar = False
			Me.StatusBarReadings.Enabled = False
			Me.StatusBarReadings.Visible = False

			Me.cmItemStatusBar.Checked = False
			Me.ContextMenuReadings.MenuItems(7).Checked = False
		Else
			Me.MenuItemViewStatusBar.Text = "Hide St&atus Bar"
			viewStatusBar = True
			Me.StatusBarReadings.Enabled = True
			Me.StatusBarReadings.Visible = True

			Me.cmItemStatusBar.Checked = True
			Me.ContextMenuReadings.MenuItems(7).Checked = True
		End If

	End Sub

	Private Sub ChangeViewDayEvent()

		' Flips DayEventIsShown, sets the menu text to the opposite action, and redraws the day
		' event area.
		If DayEventIsShown = True Then
			Me.MenuItemViewDayEvent.Text = "Show Reading Topic Or Day &Event"
			DayEventIsShown = False
		Else
			Me.MenuItemViewDayEvent.Text = "Hide Reading Topic Or Day &Event"
			DayEventIsShown = True
		End If

		DisplayDayEventAndComments()

	End Sub

	''' <summary>
	''' Switches between the standard bordered style and a simple borderless style. The form is
	''' hidden while its layout changes and shown again at the end.
	''' </summary>
	Private Sub ChangeViewForm()

		' Leaves the maximized state first, so the size changes below take effect on a normal
		' window.
		If Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal

		Me.Hide()
		If viewStandardForm = True Then
			viewStandardForm = False
			Me.ToolBarBtnViewForm.ToolTipText = "Restore Standard Form Style"

			Call AutoFitAndCenterForm()
			' Each toggle flips its flag, so it is called only while that bar is on, which turns
			' it off and keeps the flags true to what is shown.
			If viewMainMenu = True Then Call ChangeViewMainMenu()
			If viewToolBar = True Then Call ChangeViewToolbars()
			If viewStatusBar = True Then Call ChangeViewStatusBar()

			Me.FormBorderStyle = FormBorderStyle.None
			Me.PanelReadings.BorderStyle = BorderStyle.FixedSingle

			Me.cmItemMainMenu.Enabled = False
			Me.cmItemMainMenu.Visible = False
			Me.cmItemToolBars.Enabled = False
			Me.cmItemToolBars.Visible = False
			Me.cmItemStatusBar.Enabled = False
			Me.cmItemStatusBar.Visible = False
			' Context menu entries 1 and 5 to 7 are chosen by position, so reordering
			' ContextMenuReadings changes which entries hide.
			Me.ContextMenuReadings.MenuItems(1).Visible = False
			Me.ContextMenuReadings.MenuItems(5).Visible = False
			Me.ContextMenuReadings.MenuItems(6).Visible = False
			Me.ContextMenuReadings.MenuItems(7).Visible = False

			With Me.PanelToolBars
				.Enabled = True
				.Visible = True
				.Dock = DockStyle.None
				' The panel holds two window-state buttons. Example: with 23 by 22 buttons, the
				' panel is (23+10)*2+2 = 68 wide and 22+11 = 33 high. It sits 18 pixels in from
				' the right and top of PanelReadings and is anchored to stay in that corner.
				.Size = New Size((Me.ToolBarWindowState.ButtonSize.Width + 5 + 5) * 2 + 2, Me.ToolBarWindowState.ButtonSize.Height + 5 + 5 + 1)
				.Location = New Point(Me.PanelReadings.Width - ((Me.ToolBarWindowState.ButtonSize.Width + 5 + 5) * 2 + 2) - 18, 18)
				.Anchor = AnchorStyles.Top Or AnchorStyles.Right
				.BackColor = System.Drawing.SystemColors.ActiveBorder
				.BorderStyle = BorderStyle.FixedSingle
				.BringToFront()
			End With

			With Me.ToolBarReadings
				.Enabled = False
				.Visible = False
			End With

			With Me.ToolBarWindowState
				.Enabled = True
				.Visible = True
				.Location = New Point(1, 1)
			End With

			With Me.ToolBarBtnViewForm
				.Enabled = True
				.Visible = True
			End With

			With Me.ToolBarBtnHide
				.Enabled = True
				.Visible = True
			End With
		Else
			viewStandardForm = True
			Me.ToolBarBtnViewForm.ToolTipText = "Simple Flat Style"

			Me.FormBorderStyle = FormBorderStyle.Sizable
			Me.PanelReadings.BorderStyle = BorderStyle.Fixed3D

			Me.cmItemMainMenu.Enabled = True
			Me.cmItemMainMenu.Visible = True
			Me.cmItemToolBars.Enabled = True
			Me.cmItemToolBars.Visible = True
			Me.cmItemStatusBar.Enabled = True
			Me.cmItemStatusBar.Visible = True
			Me.ContextMenuReadings.MenuItems(1).Visible = True
			Me.ContextMenuReadings.MenuItems(5).Visible = True
			Me.ContextMenuReadings.MenuItems(6).Visible = True
			Me.ContextMenuReadings.MenuItems(7).Visible = True

			With Me.PanelToolBars
				.Enabled = False
				.Visible = False
			End With
			With Me.ToolBarWindowState
				.Enabled = False
				.Visible = False
			End With

			' Back in standard style, only the bars whose default flag is set and that are now off
			' are turned back on.
			If (Default_ViewMainMenu = True) And (Not viewMainMenu) Then Call ChangeViewMainMenu()
			If (Default_ViewToolBar = True) And (Not viewToolBar) Then Call ChangeViewToolbars()
			If (Default_ViewStatusBar = True) And (Not viewStatusBar) Then Call ChangeViewStatusBar()

		End If
		Me.Show()
	End Sub

	''' <summary>
	''' Sizes the form to 90% of the primary screen. While Label6 still fits inside PanelReadings,
	''' it shrinks the width by a factor of 1.02, keeping the screen's aspect ratio, until Label6
	''' overflows. It then grows the form 3% and centers it. If Label6 already overflows at 90%,
	''' that size stays.
	''' </summary>
	Private Sub AutoFitAndCenterForm()

		If Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal
		nMaxWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
		nMaxHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

		Dim nP As Integer
		Dim nLimitFound As Boolean
		Const nLIMITPERCENT As Integer = 90

		nP = nLIMITPERCENT
		nLimitFound = False
		Me.Width = nMaxWidth * nP / 100
		Me.Height = nMaxHeight * nP / 100
		Call SetNarrationBoxSize()

		If Me.Label6.Location.Y + Me.Label6.Height < Me.PanelReadings.Height Then
			Do Until nLimitFound = True
				Me.Width = Me.Width / 1.02
				' Example on a 1920 by 1080 screen: the start is 1728 by 972. One step gives
				' 1728/1.02, about 1694, and 1694/1920*1080, about 953, each rounded to whole
				' pixels.
				Me.Height = (Me.Width / nMaxWidth) * nMaxHeight
				Call SetNarrationBoxSize()

				If Me.Label6.Location.Y + Me.Label6.Height > Me.PanelReadings.Height Then
					nLimitFound = True
				Else
					nLimitFound = False
				End If
			Loop

			' Growing by 1.03 is a little more than the last 1.02 shrink, so the form returns past
			' the size at which Label6 still fitted.
			Me.Width = Me.Width * 1.03
			Me.Height = (Me.Width / nMaxWidth) * nMaxHeight

			Call SetNarrationBoxSize()
		End If

		' Centers on the full primary screen bounds, half the spare width and height on each side.
		Me.Location = New Point((nMaxWidth - Me.Width) / 2, (nMaxHeight - Me.Height) / 2)

	End Sub

	''' <summary>
	''' Returns the picked color on OK and the passed color otherwise, so callers detect a change by
	''' comparing the result with the current color.
	''' </summary>
	Private Function SelectColor(ByVal CurrentColor As Color) As Color
		Dim frmColorDialog As ColorDialog

		frmColorDialog = New ColorDialog()

		frmColorDialog.SolidColorOnly = True
		frmColorDialog.AllowFullOpen = True
		frmColorDialog.Color = CurrentColor
		If frmColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			SelectColor = frmColorDialog.Color
		Else
			SelectColor = CurrentColor
		End If

		frmColorDialog.Dispose()

	End Function

	''' <summary>
	''' The dialog starts from Label5's font, limited to 9 to 18 points. On OK, Label2 and Label3
	''' get 1.2 times the size (10 gives 12), Label2 and Label4 are always bold and keep any italic,
	''' Label3 keeps the picked style, and Label5, Label6 and Label8 take the dialog font as it is.
	''' DisplayTextSize runs even after Cancel.
	''' </summary>
	Private Sub MenuItemFmtFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFmtFont.Click
		Dim frmFontDialog As FontDialog
		Dim tmpFamily As String
		Dim tmpSize As Single
		Dim tmpSizeSubTitle As Single
		Dim tmpFontStyle As Single
		Dim tmpStyle As Single

		frmFontDialog = New FontDialog()
		frmFontDialog.Font = Me.Label5.Font

		'set the FontDialog properties
		frmFontDialog.MinSize = 9
		frmFontDialog.MaxSize = 18
		frmFontDialog.ShowColor = False
		frmFontDialog.ShowEffects = False
		frmFontDialog.ShowApply = False
		frmFontDialog.ShowHelp = False
		frmFontDialog.ScriptsOnly = True
		frmFontDialog.AllowSimulations = False
		frmFontDialog.AllowVectorFonts = False
		frmFontDialog.AllowVerticalFonts = False

		If frmFontDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			tmpFamily = frmFontDialog.Font.Name.ToString
			tmpSize = frmFontDialog.Font.Size

			tmpSizeSubTitle = tmpSize * 1.2
			' Only the four bold and italic combinations are matched; any other style value leaves
			' tmpStyle at 0, which is Regular.
			tmpFontStyle = CInt(frmFontDialog.Font.Style)
			Select Case tmpFontStyle
				Case FontStyle.Regular
					tmpStyle = FontStyle.Bold 'bold
				Case FontStyle.Bold
					tmpStyle = FontStyle.Bold 'bold
				Case FontStyle.Italic
					tmpStyle = FontStyle.Bold Or FontStyle.Italic 'bold, italic
				Case FontStyle.Bold Or FontStyle.Italic
					tmpStyle = FontStyle.Bold Or FontStyle.Italic 'bold, italic
			End Select
			Me.Label2.Font = New Font(tmpFamily, tmpSizeSubTitle, tmpStyle, GraphicsUnit.Point)
			Me.Label3.Font = New Font(tmpFamily, tmpSizeSubTitle, tmpFontStyle, GraphicsUnit.Point)
			Me.Label4.Font = New Font(tmpFamily, tmpSize, tmpStyle, GraphicsUnit.Point)
			Me.Label5.Font = frmFontDialog.Font
			Me.Label6.Font = frmFontDialog.Font
			Me.Label8.Font = frmFontDialog.Font

			Call SetNarrationBoxSize()
		End If

		frmFontDialog.Dispose()

		Call DisplayTextSize()

	End Sub

	''' <summary>
	''' Applies the same label scheme as the font dialog, with a fixed size for each menu item
	''' matched by Index, keeping Label5's family and style. Example: Medium sets 12 points, so the
	''' subtitles get 14.4.
	''' </summary>
	Private Sub MenuItemTextSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTextSizeLargest.Click, MenuItemTextSizeLarger.Click, MenuItemTextSizeSmaller.Click, MenuItemTextSizeSmallest.Click, MenuItemTextSizeMedium.Click, MenuItemTextSizeSmall.Click, MenuItemTextSizeLarge.Click
		Dim tmpFont As Font = Me.Label5.Font
		Dim tmpSize As Single
		Dim tmpSizeSubTitle As Single
		Dim tmpFamily As String
		Dim tmpFontStyle As Single
		Dim tmpStyle As Single

		tmpFamily = tmpFont.Name.ToString

		Select Case sender.index
			Case MenuItemTextSizeLargest.Index
				tmpSize = 18
			Case MenuItemTextSizeLarger.Index
				tmpSize = 16
			Case MenuItemTextSizeLarge.Index
				tmpSize = 14
			Case MenuItemTextSizeMedium.Index
				tmpSize = 12
			Case MenuItemTextSizeSmall.Index
				tmpSize = 11
			Case MenuItemTextSizeSmaller.Index
				tmpSize = 10
			Case MenuItemTextSizeSmallest.Index
				tmpSize = 9
		End Select

		tmpSizeSubTitle = tmpSize * 1.2
		tmpFontStyle = CInt(tmpFont.Style)
		Select Case tmpFontStyle
			Case FontStyle.Regular
				tmpStyle = FontStyle.Bold 'bold
			Case FontStyle.Bold
				tmpStyle = FontStyle.Bold 'bold
			Case FontStyle.Italic
				tmpStyle = FontStyle.Bold Or FontStyle.Italic 'bold, italic
			Case FontStyle.Bold Or FontStyle.Italic
				tmpStyle = FontStyle.Bold Or FontStyle.Italic 'bold, italic
		End Select
		Me.Label2.Font = New Font(tmpFamily, tmpSizeSubTitle, tmpStyle, GraphicsUnit.Point)
		Me.Label3.Font = New Font(tmpFamily, tmpSizeSubTitle, tmpFontStyle, GraphicsUnit.Point)
		Me.Label4.Font = New Font(tmpFamily, tmpSize, tmpStyle, GraphicsUnit.Point)
		Me.Label5.Font = New Font(tmpFamily, tmpSize, tmpFontStyle, GraphicsUnit.Point)
		Me.Label6.Font = New Font(tmpFamily, tmpSize, tmpFontStyle, GraphicsUnit.Point)
		Me.Label8.Font = New Font(tmpFamily, tmpSize, tmpFontStyle, GraphicsUnit.Point)

		Call SetNarrationBoxSize()

		Call DisplayTextSize()

	End Sub

	''' <summary>
	''' Each color choice sets a pair of labels: subtitle for Label2 and Label8, date for Label3 and
	''' Label6, narration for Label4 and Label5. The labels change only when the dialog returns a
	''' different color.
	''' </summary>
	Private Sub MenuItemFmtFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFmtSubTitleColor.Click, MenuItemFmtVerseNarrationColor.Click, MenuItemFmtDateColor.Click
		Dim index As Object = sender.index
		Dim newColor As Color

		If index = MenuItemFmtSubTitleColor.Index Then
			newColor = SelectColor(Label2.ForeColor)
			If Not newColor.Equals(Label2.ForeColor) Then
				Label2.ForeColor = newColor
				Label8.ForeColor = newColor
			End If
		ElseIf index = MenuItemFmtDateColor.Index Then
			newColor = SelectColor(Label3.ForeColor)
			If Not newColor.Equals(Label3.ForeColor) Then
				Label3.ForeColor = newColor
				Label6.ForeColor = newColor
			End If
		ElseIf index = MenuItemFmtVerseNarrationColor.Index Then
			newColor = SelectColor(Label5.ForeColor)
			If Not newColor.Equals(Label5.ForeColor) Then
				Label4.ForeColor = newColor
				Label5.ForeColor = newColor
			End If
		End If

	End Sub


End Class
