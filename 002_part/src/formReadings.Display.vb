' Code behind the daily readings window: it shows one reading of the selected day, saves the
' start-up defaults, switches Bible translations, exports the reading, and arranges the window.
' ReadVerseList looks up the chosen date and fills the day event and the four verse-list fields.
' The Display routines then copy these fields, and the Bible fields set by SelectBible, into the
' labels and the status bar. Each change to the narration text or to the theme must be followed by
' SetNarrationBoxSize, because Label5's height is estimated from its text and font.
' LabelToRichText rebuilds the labels as formatted text for Save As and Copy.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

    'Modularized routines are placed here
    Public strFooter As String
    Public strHeader As String
    Public strTitle As String

    ''' <summary>
    ''' SelectBible sets these four from Bible(n). strBibleRef also feeds the Bible reference label
    ''' and the status bar.
    ''' </summary>
    Dim strBibleID As String
    Dim strBibleCode As String
    Dim strBibleRef As String
    Dim strBibleFilename As String

    ''' <summary>
    ''' DisplayVerseNarration shows strVerseNarration when viewVerseNumbers is True and strNarration
    ''' otherwise.
    ''' </summary>
    Dim strVerseNarration As String
    Dim strNarration As String

    ''' <summary>
    ''' ReadVerseList fills these from the VLFR, VLPR, VLSR and VLGR columns of the matching date.
    ''' DisplayReadingAndVerseList picks one of them by strReading.
    ''' </summary>
    Dim strVLFR As String
    Dim strVLPR As String
    Dim strVLSR As String
    Dim strVLGR As String

    ''' <summary>
    ''' Comes from the DayEvent column. When it is empty, the View Day Event menu item is disabled.
    ''' </summary>
    Dim strDayEvent As String

    ''' <summary>
    ''' Label7 shows this instead of strFooter while DayEventIsShown is True.
    ''' </summary>
    Dim strNotes As String

    ''' <summary>
    ''' Reads the StartUp table into a DataSet and overwrites its first row with the current global
    ''' defaults. It then writes back only the modified rows through the adapter. The first row must
    ''' exist; otherwise Rows(0) throws and the handler below reports it.
    ''' </summary>
    Private Sub SaveSettingsStartUp()

        Dim dbase As Data.OleDb.OleDbConnection
        Dim dataPathFilename As String = strSettingsUserPathFilename

        dbase = New Data.OleDb.OleDbConnection( _
        "Provider=Microsoft.Jet.OLEDB.4.0;" _
        & "User ID=Admin;" _
        & "Data Source=" & dataPathFilename & ";" _
        & "Mode=ReadWrite;" _
        & "Jet OLEDB:Database Password=<SETTINGS_DB_PASSWORD>")

        Try
            Dim da As New Data.OleDb.OleDbDataAdapter
            Dim ds As New Data.DataSet

            Dim cmd As Data.OleDb.OleDbCommandBuilder

            ' The builder generates the UPDATE for da.Update from the SELECT below. This needs
            ' StartUp to have a primary key or a unique column.
            cmd = New Data.OleDb.OleDbCommandBuilder(da)

            dbase.Open()
            Dim sqlcmd As Data.OleDb.OleDbCommand = dbase.CreateCommand
            sqlcmd.CommandText = "SELECT * FROM StartUp"
            da.SelectCommand = sqlcmd

            da.Fill(ds, "dtStartUp")
            ' The connection is closed while the values are edited in memory and is opened again
            ' only for the update.
            dbase.Close()

            ds.Tables("dtStartUp").Rows(0)("Default_nTheme") = Default_nTheme
            ds.Tables("dtStartUp").Rows(0)("Default_nBible") = Default_nBible
            ds.Tables("dtStartUp").Rows(0)("Default_strReading") = Default_strReading
            ds.Tables("dtStartUp").Rows(0)("Default_ViewVerseNumbers") = Default_ViewVerseNumbers
            ds.Tables("dtStartUp").Rows(0)("Default_DayEventIsShown") = Default_DayEventIsShown
            ds.Tables("dtStartUp").Rows(0)("Default_FormStyle") = Default_FormStyle
            ds.Tables("dtStartUp").Rows(0)("Default_WindowSize") = Default_WindowSize
            ds.Tables("dtStartUp").Rows(0)("Default_ViewMainMenu") = Default_ViewMainMenu
            ds.Tables("dtStartUp").Rows(0)("Default_ViewToolBar") = Default_ViewToolBar
            ds.Tables("dtStartUp").Rows(0)("Default_ViewStatusBar") = Default_ViewStatusBar

            ds.Tables("dtStartUp").Rows(0)("ActivateAtStartUp") = ActivateAtStartUp
            ds.Tables("dtStartUp").Rows(0)("ActivateDailyTime") = ActivateDailyTime
            ds.Tables("dtStartUp").Rows(0)("ActivateManually") = ActivateManually
            ds.Tables("dtStartUp").Rows(0)("ActivateTime") = ActivateTime

            Dim dsr() As DataRow
            ' ModifiedCurrent passes on only the rows that are in the modified state, so the
            ' update touches the first row alone.
            dsr = ds.Tables("dtStartUp").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
            dbase.Open()
            da.Update(dsr)
            dbase.Close()
            dbase.Dispose()

            da.Dispose()
            ds.Dispose()
            cmd.Dispose()

        Catch ex As Exception
            ' On failure the stored settings stay as they were. The error is only reported and is
            ' not passed on to the caller.
            MsgBox(ex.Source & vbNewLine _
            & ex.Message & vbNewLine _
            & vbNewLine _
            & "The settings file was not updated.", _
            MsgBoxStyle.Critical, "Save Settings")
        Finally
            ' Runs on both paths, so a failure after Open does not leave the settings file open.
            dbase.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Intercepts window messages so the form learns that a session end is being queried before its
    ''' closing handler runs.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        ' Listen for operating system messages.
        If (m.Msg = WM_QUERYENDSESSION) Then

            'must manually set the flag "WM_QUERYENDSESSION" to True so the Form_Closing
            ' event in Me_Closing will NOT save the user's MachineDailySettings when the system
            ' terminates itself.  This protects the user's original machine settings in cases
            ' such as, user forgetting to exit this program, and accidentally triggering an auto
            ' system shutoff.  Otherwise, this program's version of machine daily settings replaces
            ' the user's original settings in the registry.
            systemEndSession = True

        End If

        ' Every message, including the end-session query, still goes to the base form, so normal
        ' handling goes on.
        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Label7 holds the notes when the day event is shown and the footer otherwise.
    ''' DisplayDayEventAndComments calls this after it changes the flag's effect.
    ''' </summary>
    Private Sub DisplayTitleAndFooter()

        If DayEventIsShown Then
            Label7.Text = strNotes
        Else
            Label7.Text = strFooter
        End If


    End Sub

    Private Sub DisplayDate()

        ' Long date in the current culture's format, taken from the shared dateSelected.
        Label3.Text = FormatDateTime(dateSelected, DateFormat.LongDate)

    End Sub

    Private Sub DisplayReadingAndVerseList()

        ' "FR", "PR", "SR" and "GR" pick the heading and the verse-list line; the psalm line has
        ' no prefix. An unknown code leaves both labels unchanged. Example: "GR" with strVLGR "Mt
        ' 5:1-12" gives "Holy Gospel of Jesus Christ according to Mt 5:1-12".
        Select Case strReading
            Case "FR"
                Label2.Text = "FIRST READING"
                Label4.Text = "First reading according to " & strVLFR
            Case "PR"
                Label2.Text = "PSALM"
                Label4.Text = strVLPR
            Case "SR"
                Label2.Text = "SECOND READING"
                Label4.Text = "Second reading according to " & strVLSR
            Case "GR"
                Label2.Text = "DAILY GOSPEL"
                Label4.Text = "Holy Gospel of Jesus Christ according to " & strVLGR
        End Select


    End Sub

    Private Sub DisplayVerseNarration()

        If viewVerseNumbers Then
            Label5.Text = strVerseNarration
        Else
            Label5.Text = strNarration
        End If
        ' Label5's height depends on the length of its text, so it is recalculated after every
        ' text change.
        SetNarrationBoxSize()

    End Sub

    Private Sub DisplayBibleRef()

        Label6.Text = "Bible Reference: " & strBibleRef
        StatusBarPanel1.Text = strBibleRef

    End Sub

    ''' <summary>
    ''' Applies the shared Theme to the panel and labels. Label8 (day event) uses the Narration font
    ''' with the SubTitle colour, the same pairing that LabelToRichText uses.
    ''' </summary>
    Private Sub DisplayTheme()

        PanelReadings.BackColor = Theme.Background.Backcolor
        PanelReadings.BackgroundImage = Theme.Background.BackgroundImage
        Label2.Font = Theme.SubTitle.Font
        Label2.ForeColor = Theme.SubTitle.ForeColor
        Label3.Font = Theme.DateDisplay.Font
        Label3.ForeColor = Theme.DateDisplay.ForeColor
        Label4.Font = Theme.Header.Font
        Label4.ForeColor = Theme.Header.ForeColor
        Label5.Font = Theme.Narration.Font
        Label5.ForeColor = Theme.Narration.ForeColor
        Label6.Font = Theme.BibleRef.Font
        Label6.ForeColor = Theme.BibleRef.ForeColor

        Label8.Font = Theme.Narration.Font
        Label8.ForeColor = Theme.SubTitle.ForeColor

        ' A new font changes the line height and the text width, so the narration box is resized.
        SetNarrationBoxSize()


    End Sub

    ''' <summary>
    ''' Maps Label5's point size to a word in the status bar. Bands: below 10 Smallest, 10 to under
    ''' 11 Smaller, 11 to under 12 Small, 12 to under 14 Medium, 14 to under 16 Large, 16 to under
    ''' 18 Larger, 18 and up Largest. Example: 13 points gives "Medium".
    ''' </summary>
    Private Sub DisplayTextSize()

        Dim fontSize As Single = Label5.Font.Size
        Dim fontName As String = Label5.Font.Name
        If fontSize < 10 Then
            StatusBarPanel2.Text = fontName & ", " & "Smallest"
        ElseIf fontSize >= 10 And fontSize < 11 Then
            StatusBarPanel2.Text = fontName & ", " & "Smaller"
        ElseIf fontSize >= 11 And fontSize < 12 Then
            StatusBarPanel2.Text = fontName & ", " & "Small"
        ElseIf fontSize >= 12 And fontSize < 14 Then
            StatusBarPanel2.Text = fontName & ", " & "Medium"
        ElseIf fontSize >= 14 And fontSize < 16 Then
            StatusBarPanel2.Text = fontName & ", " & "Large"
        ElseIf fontSize >= 16 And fontSize < 18 Then
            StatusBarPanel2.Text = fontName & ", " & "Larger"
        ElseIf fontSize >= 18 Then
            StatusBarPanel2.Text = fontName & ", " & "Largest"
        End If


    End Sub

    Private Sub DisplayDayEventAndComments()

        Label8.Text = strDayEvent

        ' The menu item is enabled only when there is a day event to show.
        If Label8.Text.Length = 0 Then
            MenuItemViewDayEvent.Enabled = False
        Else
            MenuItemViewDayEvent.Enabled = True
        End If

        ' Visibility follows the flag even when the text is empty. An empty label takes no visible
        ' space.
        If DayEventIsShown Then
            Label8.Visible = True
        Else
            Label8.Visible = False
        End If

        ' The footer choice also depends on DayEventIsShown, so it is refreshed together with the
        ' day event.
        DisplayTitleAndFooter() 'DisplayComments

    End Sub

    ''' <summary>
    ''' Builds an unshown RichTextBox from the labels in this order: title, date, day event, verse
    ''' list, narration, Bible reference. Each block takes the theme style of the label it copies.
    ''' It returns Nothing after an error when the settings file is valid, so callers must check for
    ''' Nothing.
    ''' </summary>
    Private Function LabelToRichText() As RichTextBox

        Try

            'Create a rich text box
            Dim rtb As New RichTextBox
            rtb.Clear()

            ' The selection style is set before SelectedText, so the inserted text takes that
            ' font, colour and alignment.
            rtb.SelectionFont = Theme.SubTitle.Font
            rtb.SelectionColor = Theme.SubTitle.ForeColor
            rtb.SelectionAlignment = HorizontalAlignment.Center
            rtb.SelectedText = Label2.Text
            rtb.AppendText(vbNewLine)

            rtb.SelectionFont = Theme.DateDisplay.Font
            rtb.SelectionColor = Theme.DateDisplay.ForeColor
            rtb.SelectionAlignment = HorizontalAlignment.Center
            rtb.SelectedText = Label3.Text
            rtb.AppendText(vbNewLine & vbNewLine)

            ' The day event block is added only when it is shown and has text, which avoids an
            ' empty gap in the output.
            If DayEventIsShown And Label8.Text.Length > 0 Then

                rtb.SelectionFont = Theme.Narration.Font
                rtb.SelectionColor = Theme.SubTitle.ForeColor
                rtb.SelectionAlignment = HorizontalAlignment.Left
                rtb.SelectedText = Label8.Text
                rtb.AppendText(vbNewLine & vbNewLine)


            End If

            rtb.SelectionFont = Theme.Header.Font
            rtb.SelectionColor = Theme.Header.ForeColor
            rtb.SelectionAlignment = HorizontalAlignment.Left
            rtb.SelectedText = Label4.Text
            rtb.AppendText(vbNewLine & vbNewLine)

            rtb.SelectionFont = Theme.Narration.Font
            rtb.SelectionColor = Theme.Narration.ForeColor
            rtb.SelectedText = Label5.Text
            rtb.AppendText(vbNewLine & vbNewLine)

            rtb.SelectionFont = Theme.BibleRef.Font
            rtb.SelectionColor = Theme.BibleRef.ForeColor

            rtb.SelectedText = Label6.Text
            rtb.AppendText(vbNewLine & vbNewLine)

            Return rtb

        Catch ex As Exception

            ' With an invalid settings file, the user is told and a plain box with the same labels
            ' (minus the day event) is returned, with no formatting.
            If Not ValidSettingsUserFile Then

                MsgBox("The font type, size and color cannot be copied or saved unless the theme control is enabled.  To enable the theme control, run the Data Integrity Check in the Tools Menu." & vbNewLine & vbNewLine & "Instead, your system's default text format will be used.", MsgBoxStyle.Information, "Label To RichText")

                Dim rtb As New RichTextBox
                rtb.Clear()
                rtb.SelectedText = Label2.Text & vbNewLine & Label3.Text & vbNewLine & vbNewLine & Label4.Text & vbNewLine & vbNewLine & Label5.Text & vbNewLine & vbNewLine & Label6.Text
                Return rtb

            Else

                ' The function ends here without a Return, so the caller gets Nothing and skips
                ' the save or copy.
                MsgBox(ex.Source & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Label To RichText")

            End If

        End Try

    End Function

    Private Sub ShowReadings()

        Me.Show()
        Me.Activate()

        ' A minimized form is restored so that showing it actually brings it on screen.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If

        ' These calls keep the Hide and Show items in step with formReadingsIsHidden.
        cmHideReadingIsEnabled(True)
        cmShowReadingIsEnabled(False)
        formReadingsIsHidden = False

    End Sub

    Private Sub HideReadings()

        ' Restoring before Hide means the form comes back at normal size, not minimized, when it
        ' is shown again.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If

        Me.Hide()

        cmHideReadingIsEnabled(False)
        cmShowReadingIsEnabled(True)
        formReadingsIsHidden = True

    End Sub

    Private Sub formReadings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            ' Resizing is skipped while hidden or minimized, and any exception during it is
            ' swallowed. An overflow in the height formula, for example, leaves the size
            ' unchanged.
            If Me.Visible = True And Me.WindowState <> FormWindowState.Minimized Then
                SetNarrationBoxSize()
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Estimates the narration height as: text width divided by 95% of the label width, rounded up
    ''' to whole lines, plus one line per CR or LF, plus 2 spare lines, times the font's line
    ''' height. Example: width 2000 against a 500-wide label gives 2000/475=4.2, so 5 lines. With 3
    ''' breaks that is 10 lines, so 200 px at line height 20.
    ''' </summary>
    Private Sub SetNarrationBoxSize()

        Dim w As Int32 = 0
        Dim n As Int32
        Dim thisChar As Char
        ' The temporary label only holds a copy of the text and font; the measurement itself comes
        ' from Label5.PreferredWidth.
        Dim newLabel As New Label
        Dim approxTextWidth As Double

        newLabel.Text = Label5.Text
        newLabel.Font = Label5.Font
        approxTextWidth = Label5.PreferredWidth

        ' A non-positive width, or one below 0.4 × characters × point size, is replaced by 0.64 ×
        ' characters × point size. Example: 500 characters at 12 points gives a threshold of 2400;
        ' a reported 1800 is replaced by 3840.
        If approxTextWidth <= 0 Or approxTextWidth < (newLabel.Text.Length * Label5.Font.Size * 0.4) Then

            approxTextWidth = newLabel.Text.Length * Label5.Font.Size * 0.64

        End If
        ' GetChar is 1-based, hence 1 To Length. CR and LF are counted separately, so each CRLF
        ' adds 2 lines.
        For n = 1 To newLabel.Text.Length

            thisChar = GetChar(newLabel.Text, n)
            If thisChar = vbLf Or thisChar = vbCr Or thisChar = vbCrLf Then

                w += 1

            End If

        Next n

        ' The width comes first because the height formula below divides by it. It fills the panel
        ' inside its dock padding.
        Label5.Width = PanelReadings.Width - PanelReadings.DockPadding.Left - PanelReadings.DockPadding.Right
        Label5.Height = CInt((Math.Ceiling(approxTextWidth / (Label5.Width * 0.95)) + w + 2) * Label5.Font.Height)

    End Sub

    Private Sub WindowMinimize()

        If Me.WindowState <> FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Minimized
        End If

    End Sub

    Private Sub WindowVertical()

        ' Left half of the primary screen at full height, anchored at the top-left corner. A
        ' maximized form is set back to Normal.
        Me.Width = CInt(Screen.PrimaryScreen.Bounds.Width / 2)
        Me.Height = Screen.PrimaryScreen.Bounds.Height
        Me.Location = New Point(0, 0)
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub WindowHorizontal()

        ' Top half of the primary screen, anchored at the top-left corner.
        Me.Width = Screen.PrimaryScreen.Bounds.Width
        Me.Height = CInt(Screen.PrimaryScreen.Bounds.Height / 2)
        Me.Location = New Point(0, 0)
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub WindowMaximize()

        ' Only a Normal form is maximized, so a minimized form stays minimized.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub

    Private Sub WindowCenter()

        ' Sizes the form to nStdSize percent of the primary screen and centres it, writing the
        ' shared size fields. Example: 1280×1024 at 75 gives 960×768, placed at (160,128).
        nMaxWidth = Screen.PrimaryScreen.Bounds.Width
        nMaxHeight = Screen.PrimaryScreen.Bounds.Height
        nStdWidth = CInt(nMaxWidth * nStdSize / 100)
        nStdHeight = CInt(nMaxHeight * nStdSize / 100)
        Me.Width = nStdWidth
        Me.Height = nStdHeight
        Me.Location = New Point(CInt((nMaxWidth - nStdWidth) / 2), CInt((nMaxHeight - nStdHeight) / 2))

        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub WindowRestore()

        ' Only a maximized form is returned to Normal; a minimized one is left as is.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' Asks for a file name and saves the labels, formatted by LabelToRichText. The format follows
    ''' the name's extension.
    ''' </summary>
    Private Sub MenuItemSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSaveAs.Click

        'create and setup a file dialog
        Dim myFileDialog As New SaveFileDialog
        myFileDialog.Title = "Save File"
        myFileDialog.CheckPathExists = True
        myFileDialog.AddExtension = True
        myFileDialog.ValidateNames = True
        myFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        myFileDialog.Filter = "rich text files (*.rtf)|*.rtf|MS Word files (*.doc)|*.doc|txt files (*.txt)|*.txt|All files (*.*)|*.*"

        Try
            'save if user clicks ok
            If myFileDialog.ShowDialog() = DialogResult.OK Then
                'create a rich text box
                Dim rtb As RichTextBox = LabelToRichText() 'Label to rich text box
                ' Exit Try jumps past End Try, so the dialog is still disposed below.
                If rtb Is Nothing Then Exit Try
                rtb.AutoSize = True
                rtb.AppendText("")

                ' Compares the last four characters, ignoring case. ".DOC" saves rich text and
                ' ".txt" saves plain text. "x.docx" yields "docx" and falls to Case Else.
                Select Case Microsoft.VisualBasic.Right(myFileDialog.FileName, 4).ToLower
                    Case ".txt" : rtb.SaveFile(myFileDialog.FileName, RichTextBoxStreamType.PlainText)
                    Case ".rtf" : rtb.SaveFile(myFileDialog.FileName, RichTextBoxStreamType.RichText)
                    Case ".doc" : rtb.SaveFile(myFileDialog.FileName, RichTextBoxStreamType.RichText)
                    Case Else
                        rtb.SaveFile(myFileDialog.FileName, RichTextBoxStreamType.TextTextOleObjs)
                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Source & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Save As")
        End Try

        myFileDialog.Dispose()

    End Sub

    Private Sub MenuItemSelectAllCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSelectAllCopy.Click

        Dim rtb As RichTextBox = LabelToRichText() 'Label to rich text box
        ' Nothing comes back when the text could not be built; the message has been shown.
        If rtb Is Nothing Then Exit Sub
        ' Mono's SelectAll selects nothing when the text ends in a line break, as this one does.
        rtb.Select(0, rtb.TextLength)
        ' The selection goes to the clipboard with its formatting. The box itself is never shown.
        rtb.Copy()

    End Sub

    Private Sub MenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click

        ExitReadings()

    End Sub

    Private Sub MenuItemHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHide.Click

        HideReadings()

    End Sub

    Private Sub MenuItemShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemShow.Click

        ShowReadings()

    End Sub

    ''' <summary>
    ''' Each listed menu item is enabled only when the file of the Bible entry with the same number
    ''' was found.
    ''' </summary>
    Private Sub CheckMenuBible()

        'enable any off parts
        MenuItemBible1.Enabled = Bible(1).FilenameFound
        MenuItemBible2.Enabled = Bible(2).FilenameFound
        MenuItemBible3.Enabled = Bible(3).FilenameFound
        MenuItemBible4.Enabled = Bible(4).FilenameFound
        MenuItemBible5.Enabled = Bible(5).FilenameFound
        MenuItemBible6.Enabled = Bible(6).FilenameFound
        MenuItemBible7.Enabled = Bible(7).FilenameFound
        MenuItemBible8.Enabled = Bible(8).FilenameFound
        MenuItemBible9.Enabled = Bible(9).FilenameFound
        MenuItemBible10.Enabled = Bible(10).FilenameFound
        MenuItemBible11.Enabled = Bible(11).FilenameFound
        MenuItemBible13.Enabled = Bible(13).FilenameFound
        MenuItemBible15.Enabled = Bible(15).FilenameFound
        MenuItemBible16.Enabled = Bible(16).FilenameFound
        MenuItemBible17.Enabled = Bible(17).FilenameFound
        MenuItemBible18.Enabled = Bible(18).FilenameFound
        MenuItemBible19.Enabled = Bible(19).FilenameFound
        MenuItemBible20.Enabled = Bible(20).FilenameFound

    End Sub

    Private Sub SelectBible(ByVal n As Int32)

        ' Copies entry n's fields into the form's Bible fields, which the display and the
        ' narration reader use.
        strBibleID = Bible(n).ID
        strBibleCode = Bible(n).Code
        strBibleRef = Bible(n).NameComplete
        strBibleFilename = Bible(n).Filename

    End Sub

    ''' <summary>
    ''' Switches to translation nBibleNew, re-reads the narration for the current verse list and
    ''' shows it. On any failure, nBible and the Bible fields go back to the previous translation.
    ''' </summary>
    Private Sub SelectNewBible(ByVal nBibleNew As Int32)

        Dim nBiblePrevious As Int32 = nBible
        nBible = nBibleNew
        SelectBible(nBible)
        Try
            ReadVerseNarration(strVerseList)
            DisplayBibleRef()
            DisplayVerseNarration()
        Catch ex As Exception
            MsgBox(ex.Source & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Change Bible")
            nBible = nBiblePrevious
            SelectBible(nBible)
        End Try


    End Sub

    ''' <summary>
    ''' Each numbered menu item switches to the translation with the same number.
    ''' </summary>
    Private Sub MenuItemBible1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible1.Click

        SelectNewBible(1)

    End Sub

    Private Sub MenuItemBible2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible2.Click

        SelectNewBible(2)

    End Sub

    Private Sub MenuItemBible3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible3.Click

        SelectNewBible(3)

    End Sub

    Private Sub MenuItemBible4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible4.Click

        SelectNewBible(4)

    End Sub

    Private Sub MenuItemBible5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible5.Click

        SelectNewBible(5)

    End Sub

    Private Sub MenuItemBible6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible6.Click

        SelectNewBible(6)

    End Sub

    Private Sub MenuItemBible7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible7.Click

        SelectNewBible(7)

    End Sub

    Private Sub MenuItemBible8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible8.Click

        SelectNewBible(8)

    End Sub

    Private Sub MenuItemBible9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible9.Click

        SelectNewBible(9)

    End Sub

    Private Sub MenuItemBible10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible10.Click

        SelectNewBible(10)

    End Sub

    Private Sub MenuItemBible11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible11.Click

        SelectNewBible(11)

    End Sub

    Private Sub MenuItemBible12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible12.Click

        SelectNewBible(12)

    End Sub

    Private Sub MenuItemBible13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible13.Click

        SelectNewBible(13)

    End Sub

    Private Sub MenuItemBible14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible14.Click

        SelectNewBible(14)

    End Sub

    Private Sub MenuItemBible15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible15.Click

        SelectNewBible(15)

    End Sub

    Private Sub MenuItemBible16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible16.Click

        SelectNewBible(16)

    End Sub

    Private Sub MenuItemBible17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible17.Click

        SelectNewBible(17)

    End Sub

    Private Sub MenuItemBible18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible18.Click

        SelectNewBible(18)

    End Sub

    Private Sub MenuItemBible19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible19.Click

        SelectNewBible(19)

    End Sub

    Private Sub MenuItemBible20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBible20.Click

        SelectNewBible(20)

    End Sub

    Private Sub MenuItemBibleNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBibleNext.Click

        Dim nBiblePrevious As Int32 = nBible
        Dim nBibleNew As Int32
        ' Moves to the next index and wraps from nBibleMax back to 1. Example: nBible 20 with
        ' nBibleMax 20 starts the search at 1.
        If nBible < nBibleMax Then
            nBibleNew = nBible + 1
        Else
            nBibleNew = 1
        End If

        ' Skips entries whose file was not found, wrapping as it goes. The loop ends only if some
        ' entry from 1 to nBibleMax has FilenameFound True.
        Do While Bible(nBibleNew).FilenameFound = False
            nBibleNew = nBibleNew + 1
            If nBibleNew > nBibleMax Then
                nBibleNew = 1
            End If
        Loop

        nBible = nBibleNew
        SelectBible(nBible)
        Try
            ReadVerseNarration(strVerseList)
            DisplayBibleRef()
            DisplayVerseNarration()
        Catch ex As Exception
            MsgBox(ex.Source & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Next Bible")
            nBible = nBiblePrevious
            SelectBible(nBible)
        End Try

    End Sub

    Private Sub MenuItemBibleInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBibleInformation.Click

        DefineAndShowBibleInformation()

    End Sub

    ''' <summary>
    ''' Reads every DailyGuide row in read-only mode and keeps the day event and the verse lists of
    ''' rows whose date equals DateInput. Any error ends the program. With no match, dateFound stays
    ''' False and the fields keep their earlier values. With several matches, the last one wins.
    ''' </summary>
    Private Sub ReadVerseList(ByVal DateInput As DateTime)

        dateFound = False

        Dim dataPathFilename As String
        dataPathFilename = strProjDataPathFilename

        Dim dbaseCmd As OleDbCommand
        Dim dbaseConn As OleDbConnection

        Dim strSQL As String
        strSQL = "SELECT Date, DayEvent, VLFR, VLPR, VLSR, VLGR FROM DailyGuide"

        dbaseConn = New OleDbConnection( _
        "Provider=Microsoft.Jet.OLEDB.4.0;" _
        & "User ID=Admin;" _
        & "Data Source=" & dataPathFilename & ";" _
        & "Mode=Read;" _
        & "Jet OLEDB:Database Password=<PROJECT_DB_PASSWORD>")

        dbaseCmd = New OleDbCommand(strSQL, dbaseConn)

        Try
            dbaseConn.Open()
            Dim dbaseReader As OleDbDataReader
            dbaseReader = dbaseCmd.ExecuteReader()
            While dbaseReader.Read
                ' Comparing short date strings ignores the time of day. Column 0 must hold a date
                ' for this late-bound call to succeed; any other value throws into the Catch.
                If DateInput.ToShortDateString = dbaseReader.GetValue(0).ToShortDateString Then

                    dateFound = True

                    ' ToString turns a DBNull into an empty string, so a missing day event leaves
                    ' the menu item disabled.
                    strDayEvent = Trim(dbaseReader.GetValue(1).ToString)
                    strVLFR = Trim(dbaseReader.GetValue(2).ToString)
                    strVLPR = Trim(dbaseReader.GetValue(3).ToString)
                    strVLSR = Trim(dbaseReader.GetValue(4).ToString)
                    strVLGR = Trim(dbaseReader.GetValue(5).ToString)

                End If

            End While
            dbaseReader.Close()
            dbaseConn.Close()
            dbaseConn.Dispose()

        Catch ex As Exception
            ' After this message, End stops the whole program at once, so nothing below runs.
            MsgBox(ex.Source & vbNewLine _
            & ex.Message & vbNewLine & vbNewLine _
            & "The program will now close.", _
            MsgBoxStyle.Critical, "Read Verse List")
            End
        End Try

        ' Runs after every successful read, whether or not the date was found.
        CheckReadingMenuToolBar()

    End Sub

    ''' <summary>
    ''' Returns the part of xVL from position xnbv (1-based) up to just before the last hyphen
    ''' within xnbv..xnev, or the whole span when it has no hyphen. Example: "5:1-12" with 3 and 6
    ''' finds the hyphen at 4 and returns "1".
    ''' </summary>
    Private Function Get_bv(ByVal xVL As String, ByVal xnbv As Int32, ByVal xnev As Int32) As String

        Dim value As String
        Dim i As Int32
        Dim bHasHyphen As Boolean
        Dim xnhyphen As Int32

        bHasHyphen = False
        For i = xnbv To xnev
            If Mid(xVL, i, 1) = "-" Then
                bHasHyphen = True
                xnhyphen = i
            End If
        Next

        If bHasHyphen = True Then
            value = Mid(xVL, xnbv, xnhyphen - xnbv)
        Else
            value = Mid(xVL, xnbv, xnev + 1 - xnbv)
        End If


        Return value

    End Function

    ''' <summary>
    ''' Returns the part after the last hyphen within xnbv..xnev, or "" when there is none. Example:
    ''' "5:1-12" with 3 and 6 returns Mid(xVL, 5, 2) = "12".
    ''' </summary>
    Private Function Get_ev(ByVal xVL As String, ByVal xnbv As Int32, ByVal xnev As Int32) As String

        Dim value As String
        Dim i As Int32
        Dim bHasHyphen As Boolean
        Dim xnhyphen As Int32

        bHasHyphen = False
        For i = xnbv To xnev
            If Mid(xVL, i, 1) = "-" Then
                bHasHyphen = True
                xnhyphen = i
            End If
        Next

        If bHasHyphen = True Then
            value = Mid(xVL, xnhyphen + 1, xnev + 1 - (xnhyphen + 1))
        Else
            value = ""
        End If


        Return value

    End Function


End Class
