' This partial form class routes toolbar clicks to the same handlers the menus use, and it keeps a
' per-user copy of the settings database in step with the installation. It also declares the
' structures for themes and Bible details. Settings work runs in a fixed order:
' CopySettingsToSettingsUser replaces the user copy, then UpdateSettingsUserFile rewrites its
' image paths, then the ValidSettingsUserFile flag is set. UpdateSettingsRelatedControls then
' enables or disables the theme and start-up controls from that flag. ValidateHelpFile checks a
' file name against a table in a separate database, and UpdateSettingsFileInstallPath stores the
' current install path in the settings database.
Option Explicit On 

Imports System.Data.OleDb
Imports System.IO

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region "procedures toolbars context menus"

    ''' <summary>
    ''' The clicked button's index is compared with each known button's index, and the first match
    ''' runs. Most buttons call the matching menu handler and pass the menu item as sender, so
    ''' toolbar and menu take one code path. Handlers shared by several items, such as
    ''' MenuItemDate_Click and MenuItemReading_Click, receive a different menu item for each button.
    ''' </summary>
    Private Sub ToolBarReadings_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarReadings.ButtonClick
        Select Case ToolBarReadings.Buttons.IndexOf(e.Button)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarSaveAs)
                MenuItemSaveAs_Click(MenuItemSaveAs, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarSelectAllCopy)
                MenuItemSelectAllCopy_Click(MenuItemSelectAllCopy, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarBibles)
                ' The button is drawn pressed for the length of the call and released when the
                ' call returns.
                ToolBarBibles.Pushed = True
                ActivateContextMenuSelectBible()
                ToolBarBibles.Pushed = False
            Case ToolBarReadings.Buttons.IndexOf(ToolBarBibleInfo)
                DefineAndShowBibleInformation()
            Case ToolBarReadings.Buttons.IndexOf(ToolBarBibleNext)
                MenuItemBibleNext_Click(MenuItemBibleNext, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarDayPrevious)
                MenuItemDate_Click(MenuItemDayPrevious, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarDateSelect)
                MenuItemDate_Click(MenuItemDateSelect, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarDayNext)
                MenuItemDate_Click(MenuItemDayNext, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarReadingFirst)
                MenuItemReading_Click(MenuItemReadingFirst, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarReadingPsalm)
                MenuItemReading_Click(MenuItemReadingPsalm, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarReadingSecond)
                MenuItemReading_Click(MenuItemReadingSecond, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarReadingGospel)
                MenuItemReading_Click(MenuItemReadingGospel, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarViewVerseNumber)
                MenuItemViewVerseNumber_Click(MenuItemViewVerseNumber, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarTheme)
                MenuItemThemeOpen_Click(MenuItemThemeOpen, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarThemeNext)
                ChangeToNextTheme()
            Case ToolBarReadings.Buttons.IndexOf(ToolBarFormat)
                ToolBarFormat.Pushed = True
                ' The menu is placed at the button's bottom-left corner in toolbar coordinates, so
                ' it drops down under the button. ContextMenu.Show returns only when the menu
                ' closes, so the button stays pressed while the menu is open.
                ContextMenuFormatSave.Show(ToolBarReadings, New Point(ToolBarFormat.Rectangle.Left, ToolBarFormat.Rectangle.Bottom))
                ToolBarFormat.Pushed = False
            Case ToolBarReadings.Buttons.IndexOf(ToolBarTextSizeUp)
                ' The direction is passed as a lowercase word, "up" or "down".
                ChangeTextSize("up")
            Case ToolBarReadings.Buttons.IndexOf(ToolBarTextSizeDown)
                ChangeTextSize("down")
            Case ToolBarReadings.Buttons.IndexOf(ToolBarWindowSizes)
                ToolBarWindowSizes.Pushed = True
                ContextMenuWindowSizes.Show(ToolBarReadings, New Point(ToolBarWindowSizes.Rectangle.Left, ToolBarWindowSizes.Rectangle.Bottom))
                ToolBarWindowSizes.Pushed = False
            Case ToolBarReadings.Buttons.IndexOf(ToolBarStartUpOptions)
                MenuItemStartUpOptions_Click(MenuItemStartUpOptions, New System.EventArgs)
            Case ToolBarReadings.Buttons.IndexOf(ToolBarBtnHelp)
                ToolBarBtnHelp.Pushed = True
                ContextMenuHelp.Show(ToolBarReadings, New Point(ToolBarBtnHelp.Rectangle.Left, ToolBarBtnHelp.Rectangle.Bottom))
                ToolBarBtnHelp.Pushed = False
        End Select
    End Sub

    ''' <summary>
    ''' The window-state toolbar uses the same index matching; a click on a button not listed does
    ''' nothing.
    ''' </summary>
    Private Sub ToolBarWindowState_ButtonClick(ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarWindowState.ButtonClick
        With ToolBarWindowState
            Select Case .Buttons.IndexOf(e.Button)
                Case .Buttons.IndexOf(ToolBarBtnViewForm)
                    ChangeViewForm()
                Case .Buttons.IndexOf(ToolBarBtnMinimize)
                    WindowMinimize()
                Case .Buttons.IndexOf(ToolBarBtnRestore)
                    WindowRestore()
                Case .Buttons.IndexOf(ToolBarBtnMaximize)
                    WindowMaximize()
                Case .Buttons.IndexOf(ToolBarBtnHide)
                    HideReadings()
                Case .Buttons.IndexOf(ToolBarBtnHorizontal)
                    WindowHorizontal()
                Case .Buttons.IndexOf(ToolBarBtnCenter)
                    WindowCenter()
                Case .Buttons.IndexOf(ToolBarBtnVertical)
                    WindowVertical()
            End Select
        End With
    End Sub

#End Region

#Region "Bible Readings Settings Files"

    Private Sub CopySettingsToSettingsUser()
        Try
            ' Without an installed settings file there is nothing to copy, and the flag becomes
            ' False.
            If System.IO.File.Exists(strSettingsPathFilename) = True Then
                If System.IO.File.Exists(strSettingsUserPathFilename) = True Then
                    ' File.Delete fails on a read-only file, so the attributes are reset before
                    ' the old user copy is deleted.
                    System.IO.File.SetAttributes(strSettingsUserPathFilename, IO.FileAttributes.Normal)
                    System.IO.File.Delete(strSettingsUserPathFilename)
                ElseIf System.IO.Directory.Exists(strSettingsUserPath) = False Then
                    System.IO.Directory.CreateDirectory(strSettingsUserPath)
                End If
                ' File.Copy is called without overwrite, so it would throw if the earlier delete
                ' had not removed the old copy.
                System.IO.File.Copy(strSettingsPathFilename, strSettingsUserPathFilename)
                ' A copy keeps the source's attributes, so a read-only installed file would give a
                ' read-only user copy that the update below could not write.
                System.IO.File.SetAttributes(strSettingsUserPathFilename, IO.FileAttributes.Normal)

                'copy up to date installation directory
                UpdateSettingsUserFile()

                'set module variable to reference as valid SettingsUser file
                ValidSettingsUserFile = True
            Else
                ' With the flag False, UpdateSettingsRelatedControls below disables the theme and
                ' start-up controls.
                ValidSettingsUserFile = False
            End If
        Catch ex As Exception
            ' Any failure in the file steps is reported and leaves the flag False.
            ' UpdateSettingsUserFile reports its own errors, so a failure inside it still leaves
            ' the flag True.
            MsgBox(ex.Source & vbNewLine & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1, _
              "Copy Settings To Settings User")
            ValidSettingsUserFile = False
        End Try
        ' This runs after both the success and the failure paths, so the controls always match the
        ' final flag.
        UpdateSettingsRelatedControls()
    End Sub

    ''' <summary>
    ''' Reads the ThemeInitial and Theme tables of the user copy, rebuilds each Theme image path
    ''' from ThemeInitial, and writes back only the changed rows. Rows are paired by position, not
    ''' by key. Both queries must therefore return rows in matching order, and Theme needs at least
    ''' as many rows as ThemeInitial.
    ''' </summary>
    Private Sub UpdateSettingsUserFile()
        Dim fullPath As String = strSettingsUserPathFilename
        Dim sConnect As String = "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & _
          fullPath & ";Mode=ReadWrite;Jet OLEDB:Database Password=SETTINGS_DB_PASSWORD"
        Dim connection As New OleDbConnection(sConnect)

        Try
            Dim myOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter()
            Dim myDataSet As DataSet = New DataSet()
            ' The command builder creates the UPDATE from the adapter's current SelectCommand.
            ' Theme is filled last for that reason, so the update goes to Theme and not
            ' ThemeInitial. The builder also needs a key column in Theme.
            Dim myOleDbCommandBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(myOleDbDataAdapter)

            connection.Open()
            With myOleDbDataAdapter
                Dim cmdInitial As OleDbCommand = connection.CreateCommand()
                cmdInitial.CommandText = "SELECT * FROM ThemeInitial"
                .SelectCommand = cmdInitial
                .Fill(myDataSet, "dtThemeInitial")
                Dim cmdLatest As OleDbCommand = connection.CreateCommand()
                cmdLatest.CommandText = "SELECT * FROM Theme"
                .SelectCommand = cmdLatest
                .Fill(myDataSet, "dtTheme")
            End With
            connection.Close()

            'replace installation directory 
            'with that of the latest installation directory
            'in the latest copy of the Settings_User.mdb file
            Dim dt As System.Data.DataTable = myDataSet.Tables("dtThemeInitial")
            Dim dv As DataView = New DataView(dt)
            Dim intItem, numItems As Integer
            ' The count comes from a default view of ThemeInitial, so it is the number of its
            ' loaded rows.
            numItems = dv.Count()
            For intItem = 0 To numItems - 1
                ' A null value becomes an empty string through ToString, so a missing filename is
                ' copied unchanged and gets no path prefix.
                If Len(dt.Rows(intItem)("strImageFilename").ToString) > 0 Then
                    ' The path is a plain join with no separator added: an install path "C:\App\"
                    ' and a filename "img\a.jpg" give "C:\App\img\a.jpg".
                    myDataSet.Tables("dtTheme").Rows(intItem)("strImageFilename") = strInstallPath & dt.Rows(intItem)("strImageFilename")
                Else
                    myDataSet.Tables("dtTheme").Rows(intItem)("strImageFilename") = dt.Rows(intItem)("strImageFilename")
                End If
            Next
            Dim dataRowArray() As DataRow
            ' Only rows in the Modified state are selected, so Update sends an UPDATE for the
            ' rewritten rows alone.
            dataRowArray = myDataSet.Tables("dtTheme").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
            connection.Open()
            myOleDbDataAdapter.Update(dataRowArray)
            connection.Close()
            ' Objects are disposed only on the success path. Exit Sub still runs the Finally
            ' block, which closes the connection in every case.
            connection.Dispose()
            myOleDbDataAdapter.Dispose()
            myDataSet.Dispose()
            myOleDbCommandBuilder.Dispose()
            Exit Sub
        Catch excpt As Exception
            MsgBox(excpt.Source & vbNewLine & excpt.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1, _
              "Update Settings User File")
        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ValidSettingsUserFile onto seven theme and start-up controls. Both branches list the
    ''' same controls, so any new control that depends on the settings file must be added to both.
    ''' </summary>
    Private Sub UpdateSettingsRelatedControls()
        If ValidSettingsUserFile = True Then
            MenuItemThemeOpen.Enabled = True
            MenuItemThemeSave.Enabled = True
            MenuItemStartUpOptions.Enabled = True
            ToolBarTheme.Enabled = True
            ToolBarThemeNext.Enabled = True
            ToolBarStartUpOptions.Enabled = True
            cmItemFmtThemeSave.Enabled = True
        Else
            MenuItemThemeOpen.Enabled = False
            MenuItemThemeSave.Enabled = False
            MenuItemStartUpOptions.Enabled = False
            ToolBarTheme.Enabled = False
            ToolBarThemeNext.Enabled = False
            ToolBarStartUpOptions.Enabled = False
            cmItemFmtThemeSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and its name appears in the first column of the
    ''' FileData table. The check is done by rebuilding the full path from the file's parent folder
    ''' and comparing it with strFile. For example, "C:\H\help.chm" passes when a row holds
    ''' "help.chm".
    ''' </summary>
    Function ValidateHelpFile(ByVal strFile As String) As Boolean
        If System.IO.File.Exists(strFile) = False Then
            Return False
        End If

        Dim fullPath As String = strProjDataPathFilename
        Dim sConnect As String

        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & fullPath & _
          ";Mode=Read;Jet OLEDB:Database Password=PROJDATA_DB_PASSWORD"

        Dim connection As New OleDbConnection(sConnect)
        Dim strSql As String, command As OleDbCommand, reader As OleDbDataReader
        Dim booleanValidated As Boolean = False

        Try
            ' The test is exact equality with ReadOnly, so a file marked read-only plus another
            ' flag still goes through the reset. Setting Normal first clears every other flag,
            ' which leaves the file plain read-only.
            If System.IO.File.GetAttributes(strFile) <> FileAttributes.ReadOnly Then
                'set the attributes to ReadOnly
                System.IO.File.SetAttributes(strFile, System.IO.FileAttributes.Normal)
                System.IO.File.SetAttributes(strFile, System.IO.FileAttributes.ReadOnly)
            End If

            'select data from the supportFiles table
            connection.Open()
            strSql = "SELECT * FROM FileData"

            command = New OleDbCommand(strSql, connection)
            reader = command.ExecuteReader

            If reader.HasRows = True Then
                While reader.Read
                    ' Every row is read, even after a match is found; one match is enough for
                    ' True.
                    If System.IO.Directory.GetParent(strFile).ToString & "\" & reader.GetValue(0) = strFile Then
                        booleanValidated = True
                    End If
                End While
            Else
                'This should not happen. It can only if the HBPsettings file is absent.
                MsgBox(strFile & " not validated.")
                ' This only sets the function's value. The Return below still uses
                ' booleanValidated, which stays False when the table is empty.
                ValidateHelpFile = False
            End If

            reader.Close()

            connection.Close()
            connection.Dispose()

            If booleanValidated = True Then
                Return True
            Else
                Return False
            End If
        Catch excpt As Exception
            MsgBox(excpt.Source & vbNewLine & excpt.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1, _
              "Validate Help File")
            ' Any database or file error is shown and the file counts as not validated.
            Return False
        Finally
            connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the InstallPath table of the installed settings file, overwrites strInstallPath in its
    ''' first row only, and writes that row back through the command builder. An empty table makes
    ''' Rows(0) throw. Unlike the other routines, this one shows the error and then rethrows it, so
    ''' the caller sees the failure.
    ''' </summary>
    Private Sub UpdateSettingsFileInstallPath()
        Dim path As String = strSettingsPathFilename
        ' ReadWrite, as the install path is written back below.
        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & path & ";Mode=ReadWrite;Jet OLEDB:Database Password=SETTINGS_DB_PASSWORD"

        Dim connection As New OleDbConnection(connectionString)
        Try
            Dim myOleDbCommand As OleDbCommand
            Dim myOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter()
            Dim myDataSet As DataSet = New DataSet()
            Dim myOleDbCommandBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(myOleDbDataAdapter)

            connection.Open()
            myOleDbCommand = connection.CreateCommand()
            myOleDbCommand.CommandText = "SELECT * FROM InstallPath"
            myOleDbDataAdapter.SelectCommand = myOleDbCommand
            myOleDbDataAdapter.Fill(myDataSet, "dtInstallPath")
            connection.Close()

            'replace all installation directories 
            'with that of the latest installation directory
            'in the latest revision of the Settings.mdb file
            myDataSet.Tables("dtInstallPath").Rows(0)("strInstallPath") = strInstallPath

            Dim dataRowArray() As DataRow
            ' Only the row just changed is selected, so Update sends at most one UPDATE.
            dataRowArray = myDataSet.Tables("dtInstallPath").Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
            connection.Open()
            myOleDbDataAdapter.Update(dataRowArray)
            connection.Close()
            Exit Sub
        Catch excpt As Exception
            MsgBox(excpt.Source & vbNewLine & excpt.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1, "InitializeSettings")
            connection.Close()
            connection.Dispose()
            Throw excpt
        End Try
    End Sub

#End Region

#Region "Bible Reading Structure on the Form"

#Region " Structures "

    ''' <summary>
    ''' Groups a background colour, its image and a second image, each image with its filename.
    ''' </summary>
    Public Structure HBPBackgroundSetting
        Dim Backcolor As Color
        Dim BackgroundImage As Image
        Dim ImageFilename As String
        Dim ActiveGraphics As Image
        Dim GraphicsFilename As String
    End Structure

    Public Structure HBPFontSetting
        Dim Font As Font
        Dim ForeColor As Color
    End Structure

    ''' <summary>
    ''' One theme: its number, name and description, a background, and a font and colour for each of
    ''' seven text areas of the readings.
    ''' </summary>
    Public Structure ThemeSettings
        Dim Number As Integer
        Dim Name As String
        Dim Description As String
        Dim Background As HBPBackgroundSetting
        Dim Title As HBPFontSetting
        Dim SubTitle As HBPFontSetting
        Dim DateDisplay As HBPFontSetting
        Dim Header As HBPFontSetting
        Dim Narration As HBPFontSetting
        Dim BibleRef As HBPFontSetting
        Dim Footer As HBPFontSetting
    End Structure

#End Region

    Public Structure HBPBibleCode
        Dim ID As String
        Dim Code As String
        Dim NameAbbrev As String
        Dim NameComplete As String
        Dim Filename As String
        Dim Version As String
        Dim Versiondate As Date
        Dim FilenameFound As Boolean
        Dim Edition As String
        Dim Disclaimer As String
        Dim Copyright As String
        Dim OtherInformation As String
    End Structure

    ''' <summary>
    ''' Builds a modal information box by writing styled text into its rich text box. Each Selection
    ''' property applies to the text inserted next at the caret, so every colour, font or indent
    ''' must be set before the text it styles. AppendText moves the caret to the end, so each later
    ''' insert follows it.
    ''' </summary>
    Private Sub DefineAndShowHelpAboutHBP()
        Dim dlg As New formInfoDialogOK()
        With dlg
            .Text = "About Holy Bible Project"
            .Width = 400
            .Height = 200
            .ControlBox = True
            .BackColor = SystemColors.Info
            With .RichTextBox1
                .Dock = DockStyle.Fill
                .BorderStyle = BorderStyle.None
                .BackColor = Color.PaleGoldenrod
                .Clear()

                .AppendText(vbNewLine & vbNewLine)
                .SelectionAlignment = HorizontalAlignment.Center
                ' The indents are in pixels and apply to the paragraph that holds the caret.
                .SelectionIndent = 24
                .SelectionRightIndent = 24
                .SelectionColor = Color.Maroon
                .SelectionFont = New Font("Verdana", 14, FontStyle.Bold, GraphicsUnit.Point, 0)
                .SelectedText = "Holy Bible Project" & vbNewLine
                .SelectionColor = Color.Teal
                .SelectionFont = New Font("Verdana Ref", 12, FontStyle.Regular, GraphicsUnit.Point, 0)
                .SelectedText = "Daily Readings First Edition" & vbNewLine
                .AppendText(vbNewLine & vbNewLine)
                .SelectionColor = Color.Black
                .SelectionFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, 0)
                .SelectedText = strProductName & " v" & strProductVersion & vbNewLine
            End With
            ' ShowDialog blocks until the user closes the box, and only then are Close and Dispose
            ' called.
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

#End Region

End Class
