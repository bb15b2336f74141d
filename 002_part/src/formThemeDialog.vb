''' <summary>
''' Lets the user browse the themes in the Theme table of the settings database named by
''' formReadings.strSettingsUserPathFilename, preview each one, pick the start-up default and delete
''' user-saved themes. Each handler opens its own OleDb connection, fills a fresh DataSet with
''' SELECT * FROM Theme and closes the connection again, so no table is kept between calls and list
''' positions are matched to row positions of the table just read. Changes are written back through
''' an OleDbCommandBuilder, and the chosen default is also copied into formReadings.Default_nTheme.
''' The DefaultThemeDeleted field carries the outcome of a delete into CheckDefaultTheme, which runs
''' after the list is rebound and moves the start-up default to theme 1. Caught database failures
''' set formReadings.ValidSettingsUserFile to False, and most of them also close the dialog.
''' </summary>
Public Class formThemeDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in btnDelete_Click when the theme being deleted held the start-up flag, and read
    ''' afterwards by CheckDefaultTheme; it is reset to False at the start of each delete and when a
    ''' delete fails.
    ''' </summary>
    Dim DefaultThemeDeleted As Boolean

    Private Sub formThemeDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Filling the list on load also selects the default theme, and that selection change
        ' drives the preview through ListBox1_SelectedIndexChanged.
        BindListBox()

    End Sub

    ' ********** Binds the List Box ********************

    Public Sub BindListBox()

        Dim strSettingsFilename As String
        strSettingsFilename = formReadings.strSettingsUserPathFilename

        ' Opened with Mode=Read, because this method only reads; the file is whichever settings
        ' file formReadings currently points to.
        Dim dbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & strSettingsFilename & ";Mode=Read;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        Try
            Dim dbCommand As OleDb.OleDbCommand
            Dim dbDataAdapter As New OleDb.OleDbDataAdapter
            Dim dataSetOleDb As New DataSet


            dbConnection.Open()
            dbCommand = dbConnection.CreateCommand
            dbCommand.CommandText = "SELECT * FROM Theme"


            dbDataAdapter.SelectCommand = dbCommand
            ' The other handlers re-run this query and index its rows by ListBox1.SelectedIndex,
            ' so they rely on getting the rows back in the same order as here.
            dbDataAdapter.Fill(dataSetOleDb, "dtSettingsTable")


            dbConnection.Close()


            'Business Layer:  Bind the dataset to the ListBox
            ListBox1.DataSource = dataSetOleDb.Tables("dtSettingsTable")
            ' Each item shows the theme's Description, while the item itself is a row view of the
            ' bound table.
            ListBox1.DisplayMember = "Description"

            Dim nCount As Integer

            nCount = ListBox1.Items.Count
            Dim i As Integer
            ' Item i of the bound list is row i of the table, so the first row whose
            ' DefaultSetting is true gives the position to select; if no row is flagged, nothing
            ' further is selected here.
            For i = 0 To nCount - 1

                If dataSetOleDb.Tables("dtSettingsTable").Rows(i).Item("DefaultSetting") Then
                    ' Changing the selection raises SelectedIndexChanged, which redraws the
                    ' preview for this theme.
                    ListBox1.SetSelected(i, True)
                    Exit For
                End If

            Next

            dbDataAdapter.Dispose()
            ' The list still holds the table as its DataSource, so its items remain after the
            ' DataSet is disposed.
            dataSetOleDb.Dispose()

        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Bind List Box")
            formReadings.ValidSettingsUserFile = False
            Me.Close()
        Finally

            ' Close is repeated here so the connection is released even when Fill or the binding
            ' throws; closing an OleDbConnection that is already closed does nothing.
            dbConnection.Close()
            dbConnection.Dispose()
        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' With no item selected, SelectedIndex is -1 and there is no row to preview.
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim strSettingsFilename As String
        strSettingsFilename = formReadings.strSettingsUserPathFilename

        Dim dbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & strSettingsFilename & ";Mode=Read;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        Try
            Dim dbCommand As OleDb.OleDbCommand
            Dim dbDataAdapter As New OleDb.OleDbDataAdapter
            Dim dataSetOleDb As New DataSet

            dbConnection.Open()

            dbCommand = dbConnection.CreateCommand
            dbCommand.CommandText = "SELECT * FROM Theme"

            dbDataAdapter.SelectCommand = dbCommand
            ' The table is read again on every selection change, so the preview reflects what is
            ' in the file at that moment.
            dbDataAdapter.Fill(dataSetOleDb, "dtSettingsTable")

            dbConnection.Close()

            'Business Layer:  Bind the dataset to the Control

            Dim nSelectedTheme As Integer = ListBox1.SelectedIndex

            ' These Color columns exist only in this in-memory copy; this DataSet is never passed
            ' to Update, so they are not written to the file.
            Dim dc As DataColumnCollection = dataSetOleDb.Tables("dtSettingsTable").Columns

            dc.Add("TranslatedColor", GetType( _
            System.Drawing.Color))                          'May need to go from ADO.NET data type into their own data type
            dc.Add("ForecolorSubTitle", GetType(System.Drawing.Color))
            dc.Add("ForecolorDate", GetType(System.Drawing.Color))
            dc.Add("ForecolorVL", GetType(System.Drawing.Color))
            dc.Add("ForecolorVN", GetType(System.Drawing.Color))
            dc.Add("ForecolorBR", GetType(System.Drawing.Color))
            dc.Add("BackColor", GetType(System.Drawing.Color))

            dc = Nothing   'Release DataColumnCollection

            Dim dr As DataRow
            For Each dr In dataSetOleDb.Tables("dtSettingsTable").Rows

                ' Val reads the leading number of the stored string and FromArgb takes it as a
                ' 32-bit ARGB value, e.g. "-16777216" is 0xFF000000, opaque black; a string with
                ' no leading number gives 0, fully transparent black. TranslatedColor and
                ' BackColor are both built from strBackColor.
                dr("translatedColor") = Color.FromArgb(Val(dr("strBackColor")))
                dr("ForecolorSubTitle") = Color.FromArgb(Val(dr("strForecolorSubTitle")))
                dr("ForecolorDate") = Color.FromArgb(Val(dr("strForeColorDate")))
                dr("ForecolorVL") = Color.FromArgb(Val(dr("strForeColorVerseList")))
                dr("ForecolorVN") = Color.FromArgb(Val(dr("strForeColorVerseNarration")))
                dr("ForecolorBR") = Color.FromArgb(Val(dr("strForeColorBibleRef")))
                dr("BackColor") = Color.FromArgb(Val(dr("strBackColor")))
            Next

            Panel2.BackColor = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("BackColor")

            ' The previous preview picture is released first, so it does not hold its file.
            If Not (Panel2.BackgroundImage Is Nothing) Then
                Panel2.BackgroundImage.Dispose()
                Panel2.BackgroundImage = Nothing
            End If

            Dim strImageFullPath As String
            ' An empty strImageFilename means the theme has no picture, and the panel then shows
            ' only its back colour.
            If Len(dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("strImageFilename").ToString) > 0 Then
                strImageFullPath = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("strImageFilename").ToString
                Try
                    ' A missing or unreadable image file flags the settings file as invalid and
                    ' closes the dialog. Mono's GDI+ does not map "\" to "/" as MONO_IOMAP does.
                    Panel2.BackgroundImage = New System.Drawing.Bitmap(strImageFullPath.Replace("\", "/"))
                Catch ex As Exception
                    MsgBox(ex.Source() + vbCrLf + ex.Message + vbCrLf + vbCrLf + strImageFullPath + " not found.", MsgBoxStyle.Exclamation, "Theme: List Box 1 Selected Index Changed")
                    formReadings.ValidSettingsUserFile = False
                    Me.Close()
                End Try
            Else
                Panel2.BackgroundImage = Nothing
            End If

            With dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme)
                ' Label2 to Label6 preview the subtitle, date, verse list, verse narration and
                ' reference text, each in its own stored foreground colour.
                Label2.ForeColor = .Item("ForecolorSubTitle")
                Label3.ForeColor = .Item("ForecolorDate")
                Label4.ForeColor = .Item("ForecolorVL")
                Label5.ForeColor = .Item("ForecolorVN")
                Label6.ForeColor = .Item("ForecolorBR")
            End With

            ' Prepare for font change processing
            Dim nNewFontStyle As Single  'Set Font values
            Dim strFaceName As String
            Dim nSizeLarge As Single
            Dim nSizeDate As Single
            Dim nStyleCode As Single

            strFaceName = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("strFontName")
            nSizeLarge = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("nFontSize")
            ' The subtitle and date labels use a size 20% larger than the stored one, e.g. 10
            ' points becomes 12.
            nSizeDate = nSizeLarge * 1.2
            nStyleCode = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("nFontStyle")
            ' Picks a bold form of the stored style for Label2 and Label4: Regular or Bold gives
            ' Bold, Italic or Bold Italic gives Bold Italic, and any other value, such as one with
            ' Underline set, falls back to Regular. A stored 2 (Italic) therefore shows those two
            ' labels in Bold Italic while the other three stay plain Italic.
            Select Case nStyleCode
                Case FontStyle.Regular
                    nNewFontStyle = FontStyle.Bold
                Case FontStyle.Bold
                    nNewFontStyle = FontStyle.Bold
                Case FontStyle.Italic
                    nNewFontStyle = FontStyle.Bold Or FontStyle.Italic
                Case FontStyle.Bold Or FontStyle.Italic
                    nNewFontStyle = FontStyle.Bold Or FontStyle.Italic
                Case Else
                    nNewFontStyle = FontStyle.Regular
            End Select


            Label2.Font = New System.Drawing.Font(strFaceName, nSizeDate, nNewFontStyle, GraphicsUnit.Point)
            ' nStyleCode is passed to the Font constructor as stored, so Label3, Label5 and Label6
            ' show the theme's own style.
            Label3.Font = New System.Drawing.Font(strFaceName, nSizeDate, nStyleCode, GraphicsUnit.Point)
            Label4.Font = New System.Drawing.Font(strFaceName, nSizeLarge, nNewFontStyle, GraphicsUnit.Point)
            Label5.Font = New System.Drawing.Font(strFaceName, nSizeLarge, nStyleCode, GraphicsUnit.Point)
            Label6.Font = New System.Drawing.Font(strFaceName, nSizeLarge, nStyleCode, GraphicsUnit.Point)

            ' The stored flag decides the note under the preview; btnSetDefault_Click sets the
            ' same label directly after it saves.
            If dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("DefaultSetting") = True Then
                Label7.Text = "Default at start-up"
            Else
                Label7.Text = Nothing
            End If


            Label5.Text = "Narration of the verse list.  It may or may not include the verse numbers depending on your show verse numbers setting."
            ToolBar1.Enabled = False
            ToolBar1.Visible = False
            StatusBar1.Enabled = False
            StatusBar1.Visible = False

            dbDataAdapter.Dispose()
            dataSetOleDb.Dispose()

        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Theme: List Box 1 Selected Index Changed")
            formReadings.ValidSettingsUserFile = False
            Me.Close()

        Finally
            dbConnection.Close()
            dbConnection.Dispose()


        End Try
    End Sub

    Private Sub btnSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefault.Click

        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim strSettingsFilename As String
        strSettingsFilename = formReadings.strSettingsUserPathFilename

        ' Opened with Mode=ReadWrite, unlike the preview code, because the flags are saved back to
        ' the file.
        Dim dbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & strSettingsFilename & ";Mode=ReadWrite;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        Try
            Dim dbCommand As OleDb.OleDbCommand
            Dim dbDataAdapter As OleDb.OleDbDataAdapter
            Dim dataSetOleDb As DataSet
            Dim dbCommandBuilder As OleDb.OleDbCommandBuilder

            Dim nSelectedTheme As Integer = ListBox1.SelectedIndex

            dbDataAdapter = New OleDb.OleDbDataAdapter
            dataSetOleDb = New DataSet

            ' The builder derives the UPDATE that Update needs from the SELECT set below, which it
            ' can do only if the Theme table has a primary key or unique column.
            dbCommandBuilder = New OleDb.OleDbCommandBuilder(dbDataAdapter)
            dbConnection.Open()

            dbCommand = dbConnection.CreateCommand
            dbCommand.CommandText = "SELECT * FROM Theme"

            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dataSetOleDb, "dtSettingsTable")

            dbConnection.Close()

            Dim dtSettings As DataTable
            dtSettings = dataSetOleDb.Tables("dtSettingsTable")

            Dim dr As DataRow
            ' CStr(True) gives "True", so the filter reads "DefaultSetting =True"; every flagged
            ' row is cleared, so only the selected row is flagged once the next line runs, even if
            ' the file held several defaults.
            Dim adr() As DataRow = dtSettings.Select("DefaultSetting =" & CStr(True))
            For Each dr In adr
                dr("DefaultSetting") = False
            Next dr


            dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("DefaultSetting") = True

            ' ModifiedCurrent picks the rows changed above: each former default and the selected
            ' row, which counts as modified even when it already was the default.
            Dim adrUpdated() As DataRow = dataSetOleDb.Tables("dtSettingsTable").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

            dbConnection.Open()
            dbDataAdapter.Update(adrUpdated)
            dbConnection.Close()

            Label7.Text = "Default at start-up"
            Dim strMsg As String
            strMsg = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("Description") & " was successfully set as the default theme."
            MsgBox(strMsg, MsgBoxStyle.Information, "Default Theme")

            ' formReadings keeps the theme's nTheme key, not its list position; a theme shown
            ' third in the list can carry any nTheme value.
            formReadings.Default_nTheme = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("nTheme")

            dataSetOleDb.Dispose()
            dbDataAdapter.Dispose()
            dbCommandBuilder.Dispose()

        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "btnSetDefault")
            formReadings.ValidSettingsUserFile = False
            Me.Close()
        Finally

            dbConnection.Close()
            dbConnection.Dispose()

        End Try

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim dbCommandBuilder As OleDb.OleDbCommandBuilder

        Dim nSelectedTheme As Integer = ListBox1.SelectedIndex

        DefaultThemeDeleted = False

        Dim strSettingsFilename As String
        strSettingsFilename = formReadings.strSettingsUserPathFilename


        Dim dbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & strSettingsFilename & ";Mode=ReadWrite;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")


        Dim dbDataAdapter As New OleDb.OleDbDataAdapter
        Dim dataSetOleDb As New DataSet
        dbCommandBuilder = New OleDb.OleDbCommandBuilder(dbDataAdapter)

        Try

            dbConnection.Open()

            Dim dbCommand As OleDb.OleDbCommand = dbConnection.CreateCommand
            dbCommand.CommandText = "SELECT * FROM Theme"

            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dataSetOleDb, "dtSettingsTable")

            dbConnection.Close()

            Dim dtSettings As DataTable
            dtSettings = dataSetOleDb.Tables("dtSettingsTable")

            ' Only themes with UserSaved set may be deleted, and only after the user presses OK.
            ' Cancelling, or choosing a built-in theme, returns before any row is changed and
            ' without rebinding the list; the Finally block still closes the connection.
            If dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("UserSaved") = True Then

                Dim strMsg As String
                strMsg = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("Description") & " will be deleted." & vbCrLf & vbCrLf & "Press OK to confirm."
                Dim MbResult As Microsoft.VisualBasic.MsgBoxResult
                MbResult = MsgBox(strMsg, MsgBoxStyle.OkCancel, "Delete Theme")
                If MbResult <> Microsoft.VisualBasic.MsgBoxResult.Ok Then
                    Exit Sub
                End If

            Else

                Dim strMsg As String
                strMsg = dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("Description") & " is a built-in theme and cannot be deleted."
                MsgBox(strMsg, MsgBoxStyle.Information, "Delete Theme")
                Exit Sub

            End If

            ' Record whether the row is the start-up default before deleting it. After Delete()
            ' its current values can no longer be read. Theme 1 then takes the default flag.
            If dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Item("DefaultSetting") = True Then
                DefaultThemeDeleted = True
                ' This changes only the Theme table, and if no row has nTheme 1 the loop does
                ' nothing; the StartUp table is written later by CheckDefaultTheme.
                For Each drThemeOne As DataRow In dtSettings.Select("nTheme = 1")
                    drThemeOne("DefaultSetting") = True
                Next
            End If

            ' Delete leaves the row in the table with RowState Deleted until Update sends it to
            ' the file.
            dataSetOleDb.Tables("dtSettingsTable").Rows(nSelectedTheme).Delete()

            ' Picks the row marked deleted and the one given the default flag, so Update issues a
            ' DELETE and at most one UPDATE.
            Dim adrUpdated() As DataRow = dataSetOleDb.Tables("dtSettingsTable").Select(Nothing, Nothing, DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent)

            dbConnection.Open()
            dbDataAdapter.Update(adrUpdated)
            dbConnection.Close()


        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "btnDelete")
            ' The theme was not deleted, so the start-up default stays as it is.
            DefaultThemeDeleted = False
            formReadings.ValidSettingsUserFile = False
            Me.Close()

        Finally

            dbConnection.Close()

        End Try

        ' Reached after a successful delete and also after a caught failure, because the Catch
        ' block does not leave the method.
        dbConnection.Dispose()
        dataSetOleDb.Dispose()
        dbDataAdapter.Dispose()
        dbCommandBuilder.Dispose()

        ' Rebinding reloads the list from the file so the deleted theme disappears and the default
        ' is selected again. CheckDefaultTheme must come after the delete, since it reads the
        ' DefaultThemeDeleted value set above.
        BindListBox()
        CheckDefaultTheme()

    End Sub

    ''' <summary>
    ''' When the deleted theme held the start-up flag, makes theme 1 both the start-up and the
    ''' current theme in formReadings, then writes the new default into the StartUp table.
    ''' </summary>
    Private Sub CheckDefaultTheme()

        If DefaultThemeDeleted = False Then Exit Sub
        'deleted theme was default theme. Make theme 1 the default theme


        formReadings.Default_nTheme = 1
        formReadings.nTheme = 1

        Dim dbCommand As OleDb.OleDbCommand
        Dim dbCommandBuilder As OleDb.OleDbCommandBuilder


        Dim strSettingsFilename As String
        strSettingsFilename = formReadings.strSettingsUserPathFilename

        Dim dbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & strSettingsFilename & ";Mode=ReadWrite;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        Dim dbDataAdapter As New OleDb.OleDbDataAdapter
        Dim dataSetOleDb As New DataSet
        dbCommandBuilder = New OleDb.OleDbCommandBuilder(dbDataAdapter)

        Try

            dbConnection.Open()

        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message + vbCrLf + vbCrLf + "Cannot connect to " + formReadings.strSettingsUserPathFilename, MsgBoxStyle.Exclamation, "Check Default Theme")
            formReadings.ValidSettingsUserFile = False

            ' A failed connect returns with ValidSettingsUserFile set to False but, unlike the
            ' other failure paths, leaves the dialog open.
            Exit Sub

        End Try

        dbCommand = dbConnection.CreateCommand
        dbCommand.CommandText = "SELECT * FROM StartUp"

        dbDataAdapter.SelectCommand = dbCommand
        ' Fill and the row edit below sit outside any Try, so an exception from them is not caught
        ' in this method.
        dbDataAdapter.Fill(dataSetOleDb, "dtStartUp")

        dbConnection.Close()

        ' StartUp keeps its settings in its first row; Rows(0) is the one edited, and an empty
        ' table would throw here.
        dataSetOleDb.Tables("dtStartUp").Rows(0).Item("Default_nTheme") = formReadings.Default_nTheme

        ' Only the edited StartUp row is passed on, so Update sends a single UPDATE built by the
        ' command builder.
        Dim adrUpdated() As DataRow = dataSetOleDb.Tables("dtStartUp").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

        Try
            dbConnection.Open()
            dbDataAdapter.Update(adrUpdated)
            dbConnection.Close()
        Catch ex As Exception

            MsgBox(ex.Source() + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Check Default Theme")
            formReadings.ValidSettingsUserFile = False
            Me.Close()

        Finally

            dbConnection.Close()

        End Try

        dbConnection.Dispose()
        dataSetOleDb.Dispose()
        dbDataAdapter.Dispose()
        dbCommandBuilder.Dispose()

    End Sub

End Class
