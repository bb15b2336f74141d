' Manages the look of the readings panel: background color and image chosen from the menus, a
' fixed ladder of text sizes, and named themes stored in the settings database. Loading a theme
' (by number, at random, or the next in numeric order) fills the shared Theme object and then
' calls DisplayTheme and DisplayTextSize. Saving a theme reads the live label fonts, label colors
' and panel background and appends them as a new database row. The methods share nTheme, Theme,
' strSettingsUserPathFilename and ValidSettingsUserFile. Any database error sets
' ValidSettingsUserFile to False and calls UpdateSettingsRelatedControls.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Xml
Imports System.Media

#End Region

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region " Widget Click EventHandlers "

    ''' <summary>
    ''' The panel's color changes only when SelectColor returns a color different from the current
    ''' one, so returning the same color leaves both the color and any background image untouched.
    ''' </summary>
    Private Sub MenuItemFmtBackgroundColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemFmtBackgroundColor.Click
        'change background color

        Dim c As Color
        c = SelectColor(PanelReadings.BackColor)
        If Not c.Equals(PanelReadings.BackColor) Then
            PanelReadings.BackColor = c
            ' The background image is cleared because an image drawn on the panel would hide the
            ' new back color.
            PanelReadings.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the picture and the texture menu items. The old image and filename
    ''' are kept so that a failed load can restore the Theme object to its previous state.
    ''' </summary>
    Private Sub MenuItemFmtBackgroundImage_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles MenuItemFmtBackgroundPicture.Click, _
                MenuItemFmtBackgroundTexture.Click
        'open the Background Image Sub/function
        Dim oimgOld As Image, strImageFilenameOld As String

        oimgOld = Theme.Background.BackgroundImage
        strImageFilenameOld = Theme.Background.ImageFilename
        Dim DialogBI As New OpenFileDialog
        DialogBI.Title = "Open Image File"
        DialogBI.CheckFileExists = True
        DialogBI.CheckPathExists = True
        DialogBI.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF"
        ' sender is typed as Object, so .index is resolved at run time and compared with each menu
        ' item's Index. Texture starts in strBackgroundPath and picture starts in My Documents.
        Select Case sender.index
            Case MenuItemFmtBackgroundTexture.Index
                DialogBI.InitialDirectory = strBackgroundPath
            Case MenuItemFmtBackgroundPicture.Index
                DialogBI.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Select
        Try
            If DialogBI.ShowDialog = DialogResult.OK Then
                ' The Bitmap is built before any field is changed. If the file cannot be read as
                ' an image, the constructor throws and the panel assignment below never runs, so
                ' the panel keeps its old image.
                Theme.Background.BackgroundImage = New Bitmap(DialogBI.FileName.Replace("\", "/"))
                Theme.Background.ImageFilename = DialogBI.FileName
                PanelReadings.BackgroundImage = Theme.Background.BackgroundImage
            End If
        Catch ex As Exception
            ' On error only the Theme fields need restoring, because the panel was never given the
            ' new image.
            MsgBox(ex.Source & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Background Image")
            Theme.Background.BackgroundImage = oimgOld
            Theme.Background.ImageFilename = strImageFilenameOld
        End Try
        ' Every exception is caught above, so execution always reaches this disposal.
        DialogBI.Dispose()
    End Sub

#End Region

#Region "Change Size of  Widgets' Text"

#Region " ChangeTextSize "

    ''' <summary>
    ''' Steps the reading text one rung along the ladder 9, 10, 11, 12, 14, 16, 18 points, starting
    ''' from Label5's current size. It then rebuilds the fonts of six labels with the same typeface
    ''' and style. Any argument other than "up" or "down" returns at once. Going up from 18 or more,
    ''' or down from below 10, only beeps.
    ''' </summary>
    Private Sub ChangeTextSize(ByVal NewSize As String)

        If Not (NewSize = "up" Or NewSize = "down") Then Exit Sub

        Dim nCurrentSize, nNewSize, DateSize, nStyle, nStyleSubtitle As Single
        Dim oCurrentFont As Font
        Dim strTypeface As String

        '   Change the type and size for the Bible displayed on the form
        'NOTE: row.style are enumerations from system.drawing.fontstyle
        oCurrentFont = Label5.Font
        strTypeface = oCurrentFont.Name.ToString
        nCurrentSize = oCurrentFont.Size
        Select Case NewSize
            Case "up"
                ' Sizes between rungs snap to the next rung in the chosen direction. For example,
                ' 13 goes up to 14 and down to 11, and 10.5 goes up to 11 and down to 9.
                If nCurrentSize < 10 Then
                    nNewSize = 10
                ElseIf nCurrentSize >= 10 And nCurrentSize < 11 Then
                    nNewSize = 11
                ElseIf nCurrentSize >= 11 And nCurrentSize < 12 Then
                    nNewSize = 12
                ElseIf nCurrentSize >= 12 And nCurrentSize < 14 Then
                    nNewSize = 14
                ElseIf nCurrentSize >= 14 And nCurrentSize < 16 Then
                    nNewSize = 16
                ElseIf nCurrentSize >= 16 And nCurrentSize < 18 Then
                    nNewSize = 18
                ElseIf nCurrentSize >= 18 Then
                    Beep()
                    Exit Sub
                End If

            Case "down"
                If nCurrentSize >= 18 Then
                    nNewSize = 16
                ElseIf nCurrentSize >= 16 And nCurrentSize < 18 Then
                    nNewSize = 14
                ElseIf nCurrentSize >= 14 And nCurrentSize < 16 Then
                    nNewSize = 12
                ElseIf nCurrentSize >= 12 And nCurrentSize < 14 Then
                    nNewSize = 11
                ElseIf nCurrentSize >= 11 And nCurrentSize < 12 Then
                    nNewSize = 10
                ElseIf nCurrentSize >= 10 And nCurrentSize < 11 Then
                    nNewSize = 9
                ElseIf nCurrentSize < 10 Then
                    Beep()
                    Exit Sub
                End If
        End Select

        ' Label2 and Label3 are 1.2 times the base size, so a base of 12 gives 14.4 points.
        DateSize = nNewSize * 1.2
        nStyle = oCurrentFont.Style
        ' The subtitle style adds Bold to the body style: Regular becomes Bold, and Italic becomes
        ' Bold Italic. A style outside these four cases, such as Underline, leaves nStyleSubtitle
        ' at its default of 0, which is Regular.
        Select Case nStyle
            Case FontStyle.Regular
                nStyleSubtitle = FontStyle.Bold
            Case FontStyle.Bold
                nStyleSubtitle = FontStyle.Bold
            Case FontStyle.Italic
                nStyleSubtitle = FontStyle.Bold Or FontStyle.Italic
            Case FontStyle.Bold Or FontStyle.Italic
                nStyleSubtitle = FontStyle.Bold Or FontStyle.Italic
        End Select
        ' The size and style pairings match those SelectTheme gives to SubTitle, DateDisplay,
        ' Header, Narration and BibleRef. Label8 also follows the body size.
        Label2.Font = New Font(strTypeface, DateSize, nStyleSubtitle, GraphicsUnit.Point)
        Label3.Font = New Font(strTypeface, DateSize, nStyle, GraphicsUnit.Point)
        Label4.Font = New Font(strTypeface, nNewSize, nStyleSubtitle, GraphicsUnit.Point)
        Label5.Font = New Font(strTypeface, nNewSize, nStyle, GraphicsUnit.Point)
        Label6.Font = New Font(strTypeface, nNewSize, nStyle, GraphicsUnit.Point)
        Label8.Font = New Font(strTypeface, nNewSize, nStyle, GraphicsUnit.Point)

        'change the size of the narration textbox panel rectangle
        SetNarrationBoxSize()

        'change text size infobox in format menu
        DisplayTextSize()

    End Sub

#End Region

#End Region

#Region "Theme"

#Region " SelectTheme "

    ''' <summary>
    ''' Loads the Theme row with the given number from the settings database, opened read-only. It
    ''' copies the row's name, description, background image, five fonts and six colors into the
    ''' Theme object, then displays them. Theme number 2 means "pick another theme at random".
    ''' </summary>
    Private Sub SelectTheme(ByVal nThemeNumber As Integer)

        ' When an earlier failure has already marked the settings file invalid, no database access
        ' is attempted.
        If Not ValidSettingsUserFile Then
            UpdateSettingsRelatedControls()
            MsgBox("Error in settings user file." & vbCrLf & vbCrLf & _
                    "Start-Up Options, Theme and related controls were disabled." & vbCrLf & vbCrLf & _
                    "Run the Data Integrity Check in the Tools Menu to fix this error.", MsgBoxStyle.Critical, "Select Theme")
            Exit Sub
        End If

        Dim dbConnUS As OleDbConnection, strSettingsUserPathFile As String
        Dim odbadUS As OleDbDataAdapter, dsUS As DataSet
        Dim nSubTitleSize, nHeaderSize, nStyle As Single, nStyleSubTitle As Single

        Dim strTypeface, strImageFilename As String, Row As DataRow, nUpperBound As Integer
        Dim nRandomRow As Integer
        Dim Columns As DataColumnCollection    'rows collection in a datatable

        Try
            strSettingsUserPathFile = strSettingsUserPathFilename
            dbConnUS = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "User ID=Admin;Data Source=" & strSettingsUserPathFile & _
                        ";Mode=Read;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            odbadUS = New OleDbDataAdapter
            dsUS = New DataSet
            dbConnUS.Open()

            ' The random entry itself (nTheme 2) can never be the result. The loop keeps drawing
            ' rows until one has a different nTheme. Int(nUpperBound * Rnd()) yields 0 to count−1,
            ' so with 5 rows the index is 0 to 4.
            If nThemeNumber = 2 Then 'get random theme

                '   get upperbound
                Dim commandALL As OleDbCommand = dbConnUS.CreateCommand
                commandALL.CommandText = "SELECT * FROM Theme"
                odbadUS.SelectCommand = commandALL
                odbadUS.Fill(dsUS, "dtThemeAll")
                nUpperBound = dsUS.Tables("dtThemeAll").Rows.Count

                Do While nThemeNumber = 2
                    ' Randomize reseeds from the system timer on every pass.
                    Randomize()
                    nRandomRow = Int(nUpperBound * Rnd())
                    If dsUS.Tables("dtThemeAll").Rows(nRandomRow).Item("nTheme") <> 2 Then
                        nThemeNumber = dsUS.Tables("dtThemeAll").Rows(nRandomRow).Item("nTheme")
                    End If
                Loop
            End If

            '   get the data
            Dim command As OleDbCommand = dbConnUS.CreateCommand
            ' If no row has this number, Rows(0) below raises an error and the Catch path disables
            ' the settings controls.
            command.CommandText = "SELECT * FROM Theme WHERE nTheme=" & nThemeNumber.ToString
            odbadUS.SelectCommand = command
            odbadUS.Fill(dsUS, "dtSettingsTable")
            dbConnUS.Close()

            '   save information to theme object
            Theme.Number = nThemeNumber
            Theme.Name = dsUS.Tables("dtSettingsTable").Rows(0).Item("Name")
            Theme.Description = dsUS.Tables("dtSettingsTable").Rows(0).Item("Description")
            ' An empty filename clears both image fields. Otherwise the bitmap is loaded now, and
            ' a missing or unreadable file throws into the Catch path.
            If Len(dsUS.Tables("dtSettingsTable").Rows(0).Item("strImageFilename").ToString) > 0 Then
                strImageFilename = dsUS.Tables("dtSettingsTable").Rows(0).Item("strImageFilename").ToString
                ' Mono's GDI+ does not map "\" to "/" as MONO_IOMAP does for file access.
                Theme.Background.BackgroundImage = New Bitmap(strImageFilename.Replace("\", "/"))
                Theme.Background.ImageFilename = strImageFilename
            Else
                Theme.Background.ImageFilename = Nothing
                Theme.Background.BackgroundImage = Nothing
            End If

            strTypeface = dsUS.Tables("dtSettingsTable").Rows(0).Item("strFontName")
            nHeaderSize = dsUS.Tables("dtSettingsTable").Rows(0).Item("nFontSize")
            ' Subtitle and date text are 1.2 times the stored size. A stored 12 gives 14.4 points.
            nSubTitleSize = nHeaderSize * 1.2
            nStyle = dsUS.Tables("dtSettingsTable").Rows(0).Item("nFontStyle")
            'even if the font does not have bold and italic, then use it
            Select Case nStyle
                Case FontStyle.Regular 'bold
                    nStyleSubtitle = FontStyle.Bold
                Case FontStyle.Bold
                    nStyleSubtitle = FontStyle.Bold
                Case FontStyle.Italic
                    nStyleSubtitle = FontStyle.Bold Or FontStyle.Italic
                Case FontStyle.Bold Or FontStyle.Italic
                    nStyleSubtitle = FontStyle.Bold Or FontStyle.Italic
                ' Unlike ChangeTextSize, an unlisted style explicitly falls back to Regular here.
                Case Else
                    nStyleSubtitle = FontStyle.Regular
            End Select
            '   assign the text attributes
            Theme.SubTitle.Font = New Font(strTypeface, nSubTitleSize, nStyleSubtitle, GraphicsUnit.Point)
            Theme.DateDisplay.Font = New Font(strTypeface, nSubTitleSize, nStyle, GraphicsUnit.Point)
            Theme.Header.Font = New Font(strTypeface, nHeaderSize, nStyleSubtitle, GraphicsUnit.Point)
            Theme.Narration.Font = New Font(strTypeface, nHeaderSize, nStyle, GraphicsUnit.Point)
            Theme.BibleRef.Font = New Font(strTypeface, nHeaderSize, nStyle, GraphicsUnit.Point)

            '   add new columns to the datatable object
            Columns = dsUS.Tables("dtSettingsTable").Columns
            ' Colors are stored as text, so typed Color columns are added to the in-memory table
            ' only. Each string is converted with Val and then Color.FromArgb. The save routine
            ' writes colors as ToArgb().ToString(), so a saved "-16777216" reads back as opaque
            ' black.
            Columns.Add("TranslatedColor", GetType(System.Drawing.Color))
            Columns.Add("ForecolorSubTitle", GetType(System.Drawing.Color))
            Columns.Add("ForecolorDate", GetType(System.Drawing.Color))
            Columns.Add("ForecolorVL", GetType(System.Drawing.Color))
            Columns.Add("ForecolorVN", GetType(System.Drawing.Color))
            Columns.Add("ForecolorBR", GetType(System.Drawing.Color))
            Columns.Add("BackColor", GetType(System.Drawing.Color))
            Columns = Nothing

            Row = dsUS.Tables("dtSettingsTable").Rows(0)
            Row("BackColor") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strBackColor")))
            Row("ForecolorSubTitle") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strForecolorSubTitle")))
            Row("ForecolorDate") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strForeColorDate")))
            Row("ForecolorVL") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strForeColorVerseList")))
            Row("ForecolorVN") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strForeColorVerseNarration")))
            Row("ForecolorBR") = System.Drawing.Color.FromArgb(Val(dsUS.Tables("dtSettingsTable").Rows(0).Item("strForeColorBibleRef")))
            Row = Nothing

            'save theme settings for formatting widgets with background and text colors
            Theme.Background.Backcolor = dsUS.Tables("dtSettingsTable").Rows(0).Item("BackColor")
            With dsUS.Tables("dtSettingsTable").Rows(0)
                Theme.SubTitle.ForeColor = .Item("ForecolorSubTitle")
                Theme.DateDisplay.ForeColor = .Item("ForecolorDate")
                Theme.Header.ForeColor = .Item("ForecolorVL")
                Theme.Narration.ForeColor = .Item("ForecolorVN")
                Theme.BibleRef.ForeColor = .Item("ForecolorBR")
            End With

            'display the new theme, text size and verse
            DisplayTheme()
            DisplayTextSize()

            'cleanup
            dbConnUS.Dispose()
            odbadUS.Dispose()
            dsUS.Dispose()

        Catch ex As Exception
            ' dbConnUS is assigned only inside the Try, so it may still be Nothing when an early
            ' step fails.
            If Not (dbConnUS Is Nothing) Then dbConnUS.Dispose()
            ValidSettingsUserFile = False
            UpdateSettingsRelatedControls()
            MsgBox(ex.Source & vbCrLf & ex.Message & _
                    vbCrLf & vbCrLf & _
                    "Start-Up Options, Theme and other settings related controls were disabled." & vbCrLf & vbCrLf & _
                    "Run the Data Integrity Check in the Tools Menu to fix this error.", _
            MsgBoxStyle.Critical, "Select Theme")
        End Try

    End Sub

#End Region

#Region " ChangeToNextTheme "

    ''' <summary>
    ''' Loads every theme, sorts them by nTheme, and moves nTheme to the number after the current
    ''' one, wrapping from the last to the first. With numbers 1, 2, 3 and 5, the number 3 moves to
    ''' 5 and 5 moves to 1. If the current number is not found, nTheme is unchanged and the same
    ''' theme is reloaded.
    ''' </summary>
    Private Sub ChangeToNextTheme()
        'change the current theme to the next theme

        Dim dbConnUS As OleDbConnection
        Dim odbadUS As OleDbDataAdapter
        Dim dsUS As DataSet       'dataset object is an Internal representation for record sets.

        Dim strSettingsUserPathFile As String, nFoundAt As Integer

        strSettingsUserPathFile = strSettingsUserPathFilename
        dbConnUS = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "User ID=Admin;Data Source=" & strSettingsUserPathFile & _
                    ";Mode=Read;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        odbadUS = New OleDbDataAdapter
        dsUS = New DataSet

        Try 'mdb
            dbConnUS.Open()
            Dim commandAll As OleDbCommand = dbConnUS.CreateCommand
            commandAll.CommandText = "SELECT * FROM Theme"
            odbadUS.SelectCommand = commandAll
            odbadUS.Fill(dsUS, "dtSettingsTable")
            dbConnUS.Close()

            Dim dvSettings As New DataView(dsUS.Tables("dtSettingsTable"))
            dvSettings.Sort = "nTheme ASC"
            '   find the current theme number in the dataview
            Dim nRows As Integer

            nRows = dvSettings.Count
            For ii As Integer = 0 To nRows - 1
                ' The item is an Object, so this comparison is made at run time.
                If nTheme = dvSettings(ii).Item("nTheme") Then
                    If ii < nRows - 1 Then
                        nFoundAt = ii + 1
                    Else : nFoundAt = 0
                    End If
                    ' When the next number is 2, SelectTheme shows a random theme but nTheme stays
                    ' 2. The following call therefore advances to the number after 2.
                    nTheme = dvSettings(nFoundAt).Item("nTheme")
                    Exit For
                End If
            Next

            ' The connection is already closed here. SelectTheme opens its own connection.
            SelectTheme(nTheme)
            dvSettings.Dispose()

        Catch ex As Exception
            ValidSettingsUserFile = False
            UpdateSettingsRelatedControls()
            MsgBox(ex.Source & vbCrLf & ex.Message & _
                                vbCrLf & vbCrLf & _
                                "Start-Up Options, Theme and other settings related controls were disabled." & vbCrLf & vbCrLf & _
                                "Run the Data Integrity Check in the Tools Menu to fix this error.", _
            MsgBoxStyle.Critical, "Theme Next")
        Finally
            ' Closing an already closed OleDbConnection does nothing, so this is harmless on the
            ' success path.
            dbConnUS.Close()
        End Try

        'cleanup
        dbConnUS.Dispose()
        odbadUS.Dispose()
        dsUS.Dispose()

    End Sub

#End Region

#Region " SaveTheme "

    ''' <summary>
    ''' Saves the current on-screen appearance as a new theme. It reads all theme rows with a
    ''' read-write connection and picks the lowest unused ID. It asks for a unique name of up to 30
    ''' characters and, if the user chooses, clears the default flag on other rows. It then appends
    ''' a row built from the live widgets.
    ''' </summary>
    Private Sub MenuItemThemeSave_Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles MenuItemThemeSave.Click

        'save the current theme - settings

        'load the data & fill the dataset with the querystring tables 
        Dim dbConnUS As OleDbConnection, strSettingsUserPathFile As String
        Dim odbadUS As OleDbDataAdapter, dsUS As DataSet

        strSettingsUserPathFile = strSettingsUserPathFilename
        dbConnUS = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "User ID=Admin;Data Source=" & strSettingsUserPathFile & _
                    ";Mode=ReadWrite;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        odbadUS = New OleDbDataAdapter
        dsUS = New DataSet
        ' The command builder generates the insert and update commands that odbadUS.Update needs
        ' from the adapter's SELECT command, which is set before either Update call.
        Dim MdbCmdBuilder As New OleDbCommandBuilder(odbadUS)
        Dim Description As String, bDefault As Boolean

        Try
            dbConnUS.Open()
            Dim commandAll As OleDbCommand = dbConnUS.CreateCommand
            commandAll.CommandText = "SELECT * FROM Theme"
            odbadUS.SelectCommand = commandAll
            odbadUS.Fill(dsUS, "dtSettingsTable")
            dbConnUS.Close()

            'find the new PK for the setting.   I don't trust being able to
            'find the last row (there is no order).  A future check
            'would be to query if the theme is a duplicate.
            'store ID and Description in data grid to find the row number
            Dim dvSettings As New DataView(dsUS.Tables("dtSettingsTable"))
            ' The grid form is never shown. It only holds the ID-sorted view, and UpperBound is
            ' that view's row count.
            Dim InputSettings As New formDataDisplay
            dvSettings.Sort = "ID ASC"
            InputSettings.DataGrid1.DataSource = dvSettings
            Dim UpperBound As Integer
            UpperBound = InputSettings.DataGrid1.DataSource.count
            Dim bFound As Boolean = True
            Dim iGridID As Integer = 0
            ' Tries IDs 1, 2, 3 and so on, stopping at the first ID that no row uses. IDs 1, 2 and
            ' 4 give 3, and IDs 1, 2 and 3 give 4. With no rows, the inner loop never runs, bFound
            ' keeps its initial True, and the ID is 1.
            Do
                iGridID += 1
                For ii As Integer = 0 To UpperBound - 1
                    If InputSettings.DataGrid1.DataSource.item(ii).item("ID") = iGridID Then
                        bFound = False
                        Exit For
                    Else : bFound = True
                    End If
                Next
            Loop Until bFound
            Dim nThemeNumber As Integer, strSettingsDescription As String
            nThemeNumber = iGridID

            'send a dialog box: get description  and checkbox: initial startup setting or not
            Dim InputDescription As New InputDialog
            InputDescription.Text = "Save Theme"
            InputDescription.CheckBox1.Text = "Set as the default theme at Start-Up"
            Dim NewTheme As Boolean = True
            Dim strThemeName As String
            ' "Theme N" is offered as the starting text and is always stored as the Name column.
            ' The user's text goes into Description.
            strSettingsDescription = "Theme " & nThemeNumber.ToString
            strThemeName = strSettingsDescription
            Dim ValidLength As Boolean = True
            ' The outer loop repeats while the entered name matches an existing Description. The
            ' inner loop repeats while the text is longer than 30 characters.
            Do
                If Not NewTheme Then
                    Beep()
                    'should only loop to here if theme exists, so beep on second loop
                    InputDescription.Label1.Text = "The name " & Trim(Description) & " already exists. " & vbCrLf & vbCrLf & _
                        "Please enter a different name for the current setting. (Maximum 30 characters)"
                Else
                    InputDescription.Label1.Text = "Please enter name for the current setting:" & vbCrLf & _
                        "(Maximum 30 characters)"
                End If
                Do
                    If Not ValidLength Then
                        Beep()
                        InputDescription.Label1.Text = "Please enter name for the current setting:" & vbCrLf & _
                        "(Maximum 30 characters)"
                    End If
                    InputDescription.TextBox1.Text = strSettingsDescription
                    If InputDescription.ShowDialog() = DialogResult.OK Then
                        Description = InputDescription.TextBox1.Text
                        ' The untrimmed text is what gets length-checked and stored. The trimmed
                        ' first 30 characters only refill the text box, so a 35-character entry
                        ' reopens the dialog prefilled with its first 30 characters.
                        strSettingsDescription = Mid(Trim(Description), 1, 30)
                        If InputDescription.CheckBox1.Checked Then
                            bDefault = True
                        Else : bDefault = False
                        End If
                    Else
                        ' Cancel leaves Description as Nothing. Len(Nothing) is 0, so it passes
                        ' the length check and then takes the empty-name exit below without
                        ' saving.
                        Description = Nothing
                    End If

                    'check field length is within limit of database field
                    If Len(Description) > 30 Then
                        ValidLength = False
                    Else
                        ValidLength = True
                    End If
                Loop Until ValidLength

                ' This early exit disposes everything itself, because the Finally block only
                ' closes the connection.
                If Len(Trim(Description)) = 0 Then
                    InputDescription.Dispose()
                    InputSettings.Dispose()
                    dbConnUS.Dispose()
                    dsUS.Dispose()
                    odbadUS.Dispose()
                    MdbCmdBuilder.Dispose()
                    Exit Sub
                End If
                'does the theme exist
                For ii As Integer = 0 To UpperBound - 1
                    ' Names are compared after trimming, so "Blue " and "Blue" count as the same
                    ' theme.
                    If Trim(InputSettings.DataGrid1.DataSource.item(ii).item("Description")) = Trim(Description) Then
                        NewTheme = False
                        Exit For
                    Else : NewTheme = True
                    End If
                Next
            Loop Until NewTheme 'end of existing theme check

            InputDescription.Dispose()

            'create a datarow for the new theme
            Dim bUserDefined As Boolean, strImageFilename, strGraphicsFilename, strCurrentReading As String
            Dim nFontSize, nFontStyle As Single
            Dim strFontName, strForecolorSubTitle, strForeColorDate As String
            Dim strForeColorVL, strForeColorVN, strForeColorBR, strForecolorBK As String

            ' Values come from the live widgets rather than the Theme object. Label5 supplies the
            ' font, and each color is written as ARGB integer text, the form SelectTheme parses
            ' back with Val and FromArgb.
            bUserDefined = True
            strCurrentReading = strReading
            nFontSize = Label5.Font.SizeInPoints
            nFontStyle = Label5.Font.Style
            strFontName = Label5.Font.Name
            strForecolorSubTitle = Label2.ForeColor.ToArgb.ToString
            strForeColorDate = Label3.ForeColor.ToArgb.ToString
            strForeColorVL = Label4.ForeColor.ToArgb.ToString
            strForeColorVN = Label5.ForeColor.ToArgb.ToString
            strForeColorBR = Label6.ForeColor.ToArgb.ToString
            strForecolorBK = PanelReadings.BackColor.ToArgb.ToString
            ' Image filenames are saved only while the panel shows an image. After a background
            ' color change has cleared the image, the theme saves no image.
            If PanelReadings.BackgroundImage Is Nothing Then
                strImageFilename = Nothing
                strGraphicsFilename = Nothing
            Else
                strImageFilename = Theme.Background.ImageFilename
                strGraphicsFilename = Theme.Background.GraphicsFilename
            End If

            'poke the values into the database
            Dim dtSettingstable As DataTable
            dtSettingstable = dsUS.Tables("dtSettingsTable")

            'set all default to false if the user wants this theme to be default
            If bDefault Then
                ' Before the new row is added, every row flagged as default is set to False, and
                ' only those modified rows are written back. This leaves the new row as the only
                ' default in the table.
                Dim ArrRowDefaultsFalse() As DataRow
                ' Concatenating the Boolean produces the filter "DefaultSetting =True", which
                ' DataTable.Select accepts as a Boolean literal.
                ArrRowDefaultsFalse = dtSettingstable.Select("DefaultSetting =" & True) 'find current themes that are default
                For Each RowL As DataRow In ArrRowDefaultsFalse 'set to false
                    RowL("DefaultSetting") = False
                Next RowL

                Dim ArrRowDefaultsGridFalse() As DataRow

                'get the grid to check and update default setting
                ArrRowDefaultsGridFalse = dsUS.Tables("dtSettingsTable").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                dbConnUS.Open()
                odbadUS.Update(ArrRowDefaultsGridFalse)
                dbConnUS.Close()
            End If

            Dim RowNew As DataRow
            ' Fields are set by position, so this relies on the column order returned by SELECT *
            ' FROM Theme. Position 0 is the ID, 1 the theme number, 2 the name and 3 the
            ' description. Positions 6 to 10 are left empty.
            RowNew = dtSettingstable.NewRow
            RowNew(0) = iGridID
            RowNew(1) = nThemeNumber
            RowNew(2) = strThemeName
            RowNew(3) = Description
            RowNew(4) = bDefault
            RowNew(5) = bUserDefined
            RowNew(6) = Nothing
            RowNew(7) = Nothing
            RowNew(8) = Nothing
            RowNew(9) = Nothing
            RowNew(10) = Nothing
            RowNew(11) = nFontSize
            RowNew(12) = nFontStyle
            RowNew(13) = strFontName
            RowNew(14) = strForecolorSubTitle
            RowNew(15) = strForeColorDate
            RowNew(16) = strForeColorVL
            RowNew(17) = strForeColorVN
            RowNew(18) = strForeColorBR
            RowNew(19) = strForecolorBK
            RowNew(20) = strImageFilename
            RowNew(21) = strGraphicsFilename
            dtSettingstable.Rows.Add(RowNew)

            'get the grid to check and update default setting
            Dim ArrRowNew() As DataRow
            ' Only rows in the Added state are sent. The default-clearing rows were already
            ' written and accepted by the earlier Update, so they are not sent again.
            ArrRowNew = dsUS.Tables("dtSettingsTable").Select(Nothing, Nothing, DataViewRowState.Added)
            dbConnUS.Open()
            odbadUS.Update(ArrRowNew)
            dbConnUS.Close()

            If bDefault Then
                ' Default_nTheme is updated only when the user ticked the start-up checkbox.
                Default_nTheme = nThemeNumber
            End If

            'cleanup
            dbConnUS.Dispose()
            dtSettingstable.Dispose()
            dsUS.Dispose()
            odbadUS.Dispose()
            MdbCmdBuilder.Dispose()

        Catch ex As Exception
            ' Any failure while reading or writing marks the settings file invalid and disables
            ' the dependent controls.
            ValidSettingsUserFile = False
            UpdateSettingsRelatedControls()
            MsgBox(ex.Source & vbCrLf & ex.Message & _
                    vbCrLf & vbCrLf & _
                    "Start-Up Options, Theme and other settings related controls were disabled." & vbCrLf & vbCrLf & _
                    "Run the Data Integrity Check in the Tools Menu to fix this error.", _
                                MsgBoxStyle.Critical, "Theme Save")

        Finally
            dbConnUS.Close()
        End Try
    End Sub

#End Region

#Region " OpenTheme "

    ''' <summary>
    ''' Shows the theme list. On OK, it reads the chosen row's nTheme and loads that theme. On any
    ''' other result, it reports an error only if the settings file has been marked invalid.
    ''' </summary>
    Private Sub MenuItemThemeOpen_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles MenuItemThemeOpen.Click

        ' allows User to open saved theme settings.

        Dim DialogOpen As New formThemeDialog
        Dim result As DialogResult = DialogOpen.ShowDialog(Me)
        If result = DialogResult.OK Then
            ' nTheme is set before loading, so ChangeToNextTheme later continues from the theme
            ' opened here.
            nTheme = DialogOpen.ListBox1.SelectedItem.item("nTheme")
            SelectTheme(nTheme)
        Else
            If Not ValidSettingsUserFile Then
                UpdateSettingsRelatedControls()
                MsgBox("Error in settings user file." & vbCrLf & vbCrLf & _
                       "Start-Up Options, Theme and related controls were disabled." & vbCrLf & vbCrLf & _
                       "Run the Data Integrity Check in the Tools Menu to fix this error.", MsgBoxStyle.Critical, "Theme Open")
            End If
        End If
        DialogOpen.Dispose()

    End Sub

#End Region

#End Region

End Class
