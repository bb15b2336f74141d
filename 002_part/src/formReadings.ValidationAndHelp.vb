' Partial form code that checks the program's Jet database files and key paths, computes a
' character checksum of a file, and drives the Help menu and the license and about dialogs. Each
' Validate function opens its database read-only, runs SELECT * on each expected table and reads
' columns by index, so a missing table, a missing column or an empty table makes it return False.
' ValidateASCIIValueCount sums character codes over a temporary copy of a file and compares the
' total with a recorded value. The Check procedures enable or disable Help menu items depending on
' whether their files exist, and the menu click handlers open those files.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing


Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region "Global Data"


    ''' <summary>
    ''' Shown as the fourth line of the about dialog built by DefineAndShowHelpAboutReadings.
    ''' </summary>
    Public Const strCopyright As String = "© 2004-2020  Jordan Q. Sample.  All rights reserved."
    ''' <summary>
    ''' Shown below strCopyright in the about dialog.
    ''' </summary>
    Public Const strCopyrightBibleInfo As String = "For general information and copyright concerning the bibles used in the Holy Bible Project, see Bible Information in the Bible menu."

#End Region


#Region "Public Methods"


    ''' <summary>
    ''' Returns True only if the project data database exists, opens, has at least one row in each
    ''' of Information, DailyGuide, EULA and FileData, and has at least 20 rows in BibleList; any
    ''' exception also yields False.
    ''' </summary>
    Public Function ValidateProjectDataFile() As Boolean

        ' Starts at 0 and is raised once per BibleList row read below.
        Dim intBibleCount As Integer

        ' Exits if file does not exist.
        If Not File.Exists(strProjDataPathFilename) Then Return False

        ' Open the database file.
        Dim connect As New OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;" & _
            "Data Source=" & strProjDataPathFilename & _
            ";Mode=Read;Jet OLEDB:Database Password=PROJDATA_DB_PASSWORD")

        ' Every reader opened below is closed before the next command runs, because a Jet
        ' connection allows only one open data reader at a time.
        Try

            ' The result starts as True; each failed table check sets it to False but checking
            ' goes on, so only an exception ends the run early.
            ValidateProjectDataFile = True

            ' Set file attributes to read-only.
            If File.GetAttributes(strProjDataPathFilename) <> FileAttributes.ReadOnly Then
                ' File.GetAttributes returns a flag set, so this branch runs unless ReadOnly is
                ' the only flag; setting Normal first clears every other flag, leaving the file
                ' marked ReadOnly and nothing else.
                File.SetAttributes(strProjDataPathFilename, FileAttributes.Normal)
                File.SetAttributes(strProjDataPathFilename, FileAttributes.ReadOnly)
            End If

            ' The connection string asks for Mode=Read, so opening works even though the file was
            ' just made read-only.
            connect.Open()

            ' Verify Information.
            Dim cmdInfo As New OleDbCommand("SELECT * FROM Information", connect)
            ' HasRows is tested before reading, so an empty Information table fails the check
            ' instead of simply skipping the loop.
            Dim drInfo As OleDbDataReader = cmdInfo.ExecuteReader
            If drInfo.HasRows Then
                Do While drInfo.Read
                    ' The values are thrown away; each GetValue only proves that the column
                    ' exists, because an index past the last column throws and the Catch turns
                    ' that into False. For example, a table with four columns fails at
                    ' GetValue(4).
                    drInfo.GetValue(0) ' ID
                    drInfo.GetValue(1) ' Description
                    drInfo.GetValue(2) ' Name
                    drInfo.GetValue(3) ' Version
                    drInfo.GetValue(4) ' Copyright
                Loop
            Else
                ValidateProjectDataFile = False
            End If

            ' Close the reader.
            drInfo.Close()

            ' Verify BibleList.
            Dim cmdBibleList As New OleDbCommand("SELECT * FROM BibleList", connect)
            ' Unlike the other tables, BibleList is not tested with HasRows; the row count below
            ' takes its place.
            Dim drBibleList As OleDbDataReader = cmdBibleList.ExecuteReader
            Do While drBibleList.Read
                intBibleCount = intBibleCount + 1
                ' Indexes 0 through 5 require at least six columns in every BibleList row.
                drBibleList.GetValue(0)
                drBibleList.GetValue(1)
                drBibleList.GetValue(2)
                drBibleList.GetValue(3)
                drBibleList.GetValue(4)
                drBibleList.GetValue(5)
            Loop
            ' Expect at least 20 records.
            If intBibleCount < 20 Then
                ' For example, 19 rows give False while 20 or more pass this check.
                ValidateProjectDataFile = False
            End If

            ' Close the reader.
            drBibleList.Close()

            ' Verify DailyGuide.
            Dim cmdDailyGuide As New OleDbCommand("SELECT * FROM DailyGuide", connect)
            ' DailyGuide must have at least one row with seven or more columns (indexes 0 to 6).
            Dim drDailyGuide As OleDbDataReader = cmdDailyGuide.ExecuteReader
            If drDailyGuide.HasRows Then
                Do While drDailyGuide.Read
                    drDailyGuide.GetValue(0) ' ID
                    drDailyGuide.GetValue(1) ' Day
                    drDailyGuide.GetValue(2) ' Month
                    drDailyGuide.GetValue(3) ' Old Testament
                    drDailyGuide.GetValue(4) ' New Testament
                    drDailyGuide.GetValue(5) ' Psalms
                    drDailyGuide.GetValue(6) ' Proverbs
                Loop
            Else
                ValidateProjectDataFile = False
            End If

            ' Close the reader.
            drDailyGuide.Close()

            ' Verify EULA.
            Dim cmdEULA As New OleDbCommand("SELECT * FROM EULA", connect)
            ' EULA must have at least one row with four or more columns; ReadAndShowEULA later
            ' reads column 3 as the license text.
            Dim drEULA As OleDbDataReader = cmdEULA.ExecuteReader
            If drEULA.HasRows Then
                Do While drEULA.Read
                    drEULA.GetValue(0) ' ID
                    drEULA.GetValue(1) ' Description
                    drEULA.GetValue(2) ' Version
                    drEULA.GetValue(3) ' Text
                Loop
            Else
                ValidateProjectDataFile = False
            End If

            ' Close the reader.
            drEULA.Close()

            ' Verify FileData.
            Dim cmdFileData As New OleDbCommand("SELECT * FROM FileData", connect)
            Dim drFileData As OleDbDataReader = cmdFileData.ExecuteReader
            If drFileData.HasRows Then
                ' FileData only has to contain a row; none of its columns are read.
                Do While drFileData.Read
                    ' These may not exist.
                Loop
            Else
                ValidateProjectDataFile = False
            End If

            ' Close the reader.
            drFileData.Close()

            ' Close the connection.
            connect.Close()
            ' Reached only when no exception occurred; the Catch path disposes the connection on
            ' its own.
            connect.Dispose()

        Catch ex As Exception
            ' Error Encounter.
            connect.Dispose()
            ' No message is shown here, unlike ValidateSettingsFile and ValidateBible, so callers
            ' see only False.
            ValidateProjectDataFile = False
        End Try

    End Function


    ''' <summary>
    ''' Checks a settings database at the given path and returns True only if it opens and each of
    ''' Information, InstallPath, StartUp, Theme and ThemeInitial has at least one row with the
    ''' columns read below. A missing file returns False before any connection is made.
    ''' </summary>
    Public Function ValidateSettingsFile(ByVal strFile As String) As Boolean

        If Not File.Exists(strFile) Then
            Return False
        End If

        ' Open the database file.
        Dim connect As New OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;" & _
            "Data Source=" & strFile & _
            ";Mode=Read;Jet OLEDB:Database Password=SETTINGS_DB_PASSWORD")

        Try

            Dim cmdInfo As OleDbCommand
            Dim cmdInstallPath As OleDbCommand
            Dim cmdStartUp As OleDbCommand
            Dim cmdTheme As OleDbCommand
            Dim cmdThemeInitial As OleDbCommand

            Dim drInfo As OleDbDataReader
            Dim drInstallPath As OleDbDataReader
            Dim drStartUp As OleDbDataReader
            Dim drTheme As OleDbDataReader
            Dim drThemeInitial As OleDbDataReader

            ' The result starts as True and is only ever set to False, so later table checks
            ' cannot undo an earlier failure.
            ValidateSettingsFile = True

            ' Set file attributes to read-only.
            Select Case strFile
                ' The file's attributes depend on which settings file it is: the shared settings
                ' file is made read-only the same way as in ValidateProjectDataFile.
                Case strSettingsPathFilename
                    If File.GetAttributes(strFile) <> FileAttributes.ReadOnly Then
                        File.SetAttributes(strFile, FileAttributes.Normal)
                        File.SetAttributes(strFile, FileAttributes.ReadOnly)
                    End If
                ' The user's settings file is set to Normal, which clears ReadOnly and leaves it
                ' writable; any other path keeps its attributes unchanged.
                Case strSettingsUserPathFilename
                    File.SetAttributes(strFile, FileAttributes.Normal)
            End Select

            ' Opening follows the attribute change, and Mode=Read lets it succeed on the read-only
            ' shared file.
            connect.Open()

            ' Verify Information.
            cmdInfo = New OleDbCommand("SELECT * FROM Information", connect)
            drInfo = cmdInfo.ExecuteReader
            If drInfo.HasRows Then
                Do While drInfo.Read
                    drInfo.GetValue(0) ' ID
                    drInfo.GetValue(1) ' Description
                    drInfo.GetValue(2) ' Name
                    drInfo.GetValue(3) ' Version
                    drInfo.GetValue(4) ' Date
                Loop
            Else
                ValidateSettingsFile = False
            End If

            ' Close the reader.
            drInfo.Close()

            ' Verify InstallPath.
            cmdInstallPath = New OleDbCommand("SELECT * FROM InstallPath", connect)
            ' InstallPath needs only a single column per row.
            drInstallPath = cmdInstallPath.ExecuteReader
            If drInstallPath.HasRows Then
                Do While drInstallPath.Read
                    drInstallPath.GetValue(0) ' Path
                Loop
            Else
                ValidateSettingsFile = False
            End If

            ' Close the reader.
            drInstallPath.Close()

            ' Verify StartUp.
            cmdStartUp = New OleDbCommand("SELECT * FROM StartUp", connect)
            ' StartUp rows must have at least 15 columns (indexes 0 to 14).
            drStartUp = cmdStartUp.ExecuteReader
            If drStartUp.HasRows Then
                Do While drStartUp.Read
                    drStartUp.GetValue(0) ' ID
                    drStartUp.GetValue(1) ' Description
                    drStartUp.GetValue(2) ' UseColor
                    drStartUp.GetValue(3) ' BackColorG1Red
                    drStartUp.GetValue(4) ' BackColorG1Green
                    drStartUp.GetValue(5) ' BackColorG1Blue
                    drStartUp.GetValue(6) ' BackColorG2Red
                    drStartUp.GetValue(7) ' BackColorG2Green
                    drStartUp.GetValue(8) ' BackColorG2Blue
                    drStartUp.GetValue(9) ' Font
                    drStartUp.GetValue(10) ' BackgroundImage
                    drStartUp.GetValue(11) ' ShowBackgroundImage
                    drStartUp.GetValue(12) ' StickToTop
                    drStartUp.GetValue(13) ' CheckForUpdates
                    drStartUp.GetValue(14) ' ShowTips
                Loop
            Else
                ValidateSettingsFile = False
            End If

            ' Close the reader.
            drStartUp.Close()

            ' Verify Theme.
            cmdTheme = New OleDbCommand("SELECT * FROM Theme", connect)
            ' Theme rows must have at least 22 columns (indexes 0 to 21).
            drTheme = cmdTheme.ExecuteReader
            If drTheme.HasRows Then
                Do While drTheme.Read
                    drTheme.GetValue(0) ' ID
                    drTheme.GetValue(1) ' UseColor
                    drTheme.GetValue(2) ' BackColorG1Red
                    drTheme.GetValue(3) ' BackColorG1Green
                    drTheme.GetValue(4) ' BackColorG1Blue
                    drTheme.GetValue(5) ' BackColorG2Red
                    drTheme.GetValue(6) ' BackColorG2Green
                    drTheme.GetValue(7) ' BackColorG2Blue
                    drTheme.GetValue(8) ' ForeColorG1Red
                    drTheme.GetValue(9) ' ForeColorG1Green
                    drTheme.GetValue(10) ' ForeColorG1Blue
                    drTheme.GetValue(11) ' ForeColorG2Red
                    drTheme.GetValue(12) ' ForeColorG2Green
                    drTheme.GetValue(13) ' ForeColorG2Blue
                    drTheme.GetValue(14) ' Font
                    drTheme.GetValue(15) ' FontSize
                    drTheme.GetValue(16) ' FontStyleBold
                    drTheme.GetValue(17) ' FontStyleItalic
                    drTheme.GetValue(18) ' FontStyleUnderline
                    drTheme.GetValue(19) ' BackgroundImage
                    drTheme.GetValue(20) ' ShowBackgroundImage
                    drTheme.GetValue(21) ' StickToTop
                Loop
            Else
                ValidateSettingsFile = False
            End If

            ' Close the reader.
            drTheme.Close()

            ' Verify ThemeInitial.
            cmdThemeInitial = New OleDbCommand("SELECT * FROM ThemeInitial", connect)
            ' ThemeInitial is checked against the same 22-column layout as Theme.
            drThemeInitial = cmdThemeInitial.ExecuteReader
            If drThemeInitial.HasRows Then
                Do While drThemeInitial.Read
                    drThemeInitial.GetValue(0) ' ID
                    drThemeInitial.GetValue(1) ' UseColor
                    drThemeInitial.GetValue(2) ' BackColorG1Red
                    drThemeInitial.GetValue(3) ' BackColorG1Green
                    drThemeInitial.GetValue(4) ' BackColorG1Blue
                    drThemeInitial.GetValue(5) ' BackColorG2Red
                    drThemeInitial.GetValue(6) ' BackColorG2Green
                    drThemeInitial.GetValue(7) ' BackColorG2Blue
                    drThemeInitial.GetValue(8) ' ForeColorG1Red
                    drThemeInitial.GetValue(9) ' ForeColorG1Green
                    drThemeInitial.GetValue(10) ' ForeColorG1Blue
                    drThemeInitial.GetValue(11) ' ForeColorG2Red
                    drThemeInitial.GetValue(12) ' ForeColorG2Green
                    drThemeInitial.GetValue(13) ' ForeColorG2Blue
                    drThemeInitial.GetValue(14) ' Font
                    drThemeInitial.GetValue(15) ' FontSize
                    drThemeInitial.GetValue(16) ' FontStyleBold
                    drThemeInitial.GetValue(17) ' FontStyleItalic
                    drThemeInitial.GetValue(18) ' FontStyleUnderline
                    drThemeInitial.GetValue(19) ' BackgroundImage
                    drThemeInitial.GetValue(20) ' ShowBackgroundImage
                    drThemeInitial.GetValue(21) ' StickToTop
                Loop
            Else
                ValidateSettingsFile = False
            End If

            ' Close the reader.
            drThemeInitial.Close()

            ' Close the connection.
            connect.Close()
            connect.Dispose()

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "Validate Settings File")
            ' Unlike ValidateProjectDataFile, a failure here also shows the exception's source and
            ' message in a box.
            ValidateSettingsFile = False
        Finally
            ' Runs on both the normal and the error path, so the connection is closed even when a
            ' reader throws partway through.
            connect.Close()
        End Try

    End Function


    ''' <summary>
    ''' Checks the bible database at index num in Bible and strBiblePw and returns True only if it
    ''' opens and its four tables have rows with the expected number of columns. The file path is
    ''' built outside the Try, so an index out of range in Bible is not caught here and reaches the
    ''' caller.
    ''' </summary>
    Public Function ValidateBible(ByVal num As Integer) As Boolean

        ' Creates the connection to the database.
        Dim bibleFile As String = strBibleDataPath & Bible(num).Filename
        ' A missing file returns False at once, with no message box.
        If Not File.Exists(bibleFile) Then
            Return False
        End If
        ' Each bible has its own password, taken from strBiblePw at the same index as Bible, so
        ' the two arrays must stay aligned.
        Dim connect As New OleDbConnection( _
            "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;" & _
            "Data Source=" & bibleFile & _
            ";Mode=Read;Jet OLEDB:Database Password=" & strBiblePw(num))
        Try
            ValidateBible = True

            ' Set file attributes to read-only.
            If File.GetAttributes(bibleFile) <> FileAttributes.ReadOnly Then
                File.SetAttributes(bibleFile, FileAttributes.Normal)
                File.SetAttributes(bibleFile, FileAttributes.ReadOnly)
            End If

            ' Open the database file
            connect.Open()

            ' Verify Information.
            Dim cmdInfo As New OleDbCommand("SELECT * FROM Information", connect)
            ' Information rows must have at least 13 columns (indexes 0 to 12).
            Dim drInfo As OleDbDataReader = cmdInfo.ExecuteReader
            If drInfo.HasRows Then
                Do While drInfo.Read
                    drInfo.GetValue(0) ' ID
                    drInfo.GetValue(1) ' Currently Installed
                    drInfo.GetValue(2) ' Description
                    drInfo.GetValue(3) ' Name
                    drInfo.GetValue(4) ' Version
                    drInfo.GetValue(5) ' Description
                    drInfo.GetValue(6) ' English Publisher
                    drInfo.GetValue(7) ' English Copyright
                    drInfo.GetValue(8) ' E-Sword Modules Disclaimer
                    drInfo.GetValue(9) ' Programming Notes
                    drInfo.GetValue(10) ' Programmer
                    drInfo.GetValue(11) ' Copyright
                    drInfo.GetValue(12)
                Loop
            Else
                ' Only an empty Information table shows its own message; the other empty tables
                ' fail without one.
                MsgBox("Error on Information")
                ValidateBible = False
            End If

            ' Close the reader.
            drInfo.Close()

            ' Verify BibleBookCategory.
            Dim cmdBibleBookCategory As New OleDbCommand("SELECT * FROM BibleBookCategory", connect)
            ' BibleBookCategory rows need at least two columns.
            Dim drBibleBookCategory As OleDbDataReader = cmdBibleBookCategory.ExecuteReader
            If drBibleBookCategory.HasRows Then
                Do While drBibleBookCategory.Read
                    drBibleBookCategory.GetValue(0)
                    drBibleBookCategory.GetValue(1)
                Loop
            Else
                ValidateBible = False
            End If

            ' Close the reader.
            drBibleBookCategory.Close()

            ' Verify BibleBooks.
            Dim cmdBibleBooks As New OleDbCommand("SELECT * FROM BibleBooks", connect)
            ' BibleBooks rows need at least five columns.
            Dim drBibleBooks As OleDbDataReader = cmdBibleBooks.ExecuteReader
            If drBibleBooks.HasRows Then
                Do While drBibleBooks.Read
                    drBibleBooks.GetValue(0)
                    drBibleBooks.GetValue(1)
                    drBibleBooks.GetValue(2)
                    drBibleBooks.GetValue(3)
                    drBibleBooks.GetValue(4)
                Loop
            Else
                ValidateBible = False
            End If

            ' Close the reader.
            drBibleBooks.Close()

            ' Verify BibleVerses.
            Dim cmdBibleVerses As New OleDbCommand("SELECT * FROM BibleVerses", connect)
            ' BibleVerses rows need at least four columns; every row is read, so on a large bible
            ' this loop takes the most time.
            Dim drBibleVerses As OleDbDataReader = cmdBibleVerses.ExecuteReader
            If drBibleVerses.HasRows Then
                Do While drBibleVerses.Read
                    drBibleVerses.GetValue(0)
                    drBibleVerses.GetValue(1)
                    drBibleVerses.GetValue(2)
                    drBibleVerses.GetValue(3)
                Loop
            Else
                ValidateBible = False
            End If

            ' Close the reader.
            drBibleVerses.Close()

            ' Close the connection.
            connect.Close()
            connect.Dispose()

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "Validate Bible")
            ' Any exception, such as a wrong password when opening or a missing column, ends here
            ' with a message and False.
            ValidateBible = False
        Finally
            connect.Close()
        End Try

    End Function


    ''' <summary>
    ''' Returns False at the first of four files or three directories that is missing and True only
    ''' when all seven exist. It checks existence only; contents are not opened.
    ''' </summary>
    Public Function ValidateKeyPathsAndFiles() As Boolean

        If Not File.Exists(strHBPApplicationPathFilename) Then
            Return False
        End If
        If Not File.Exists(strProjDataPathFilename) Then
            Return False
        End If
        If Not File.Exists(strSettingsPathFilename) Then
            Return False
        End If
        If Not File.Exists(strReadingIconPathFilename) Then
            Return False
        End If
        If Not Directory.Exists(strBibleDataPath) Then
            Return False
        End If
        If Not Directory.Exists(strGraphicsPath) Then
            Return False
        End If
        If Not Directory.Exists(strBackgroundPath) Then
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Copies the file at strPathFilename into strSettingsUserPath, sums the character code of
    ''' every character in that copy while showing progress, deletes the copy, and compares the sum
    ''' with ASCIIValueOnRecord. n and nTotal only place the overall progress bar, strName labels
    ''' it, and strFilename names the copy and chooses between an exact match and a tolerance.
    ''' </summary>
    Public Function ValidateASCIIValueCount(ByVal n As Integer, _
        ByVal nTotal As Integer, ByVal strName As String, _
        ByVal strFilename As String, ByVal strPathFilename As String, _
        ByVal ASCIIValueOnRecord As Integer) As Boolean

        Try

            ' Holds the file length in bytes; the loop below reads one character per pass until it
            ' has done that many passes.
            Dim lngFileLength As Long
            ' The running checksum is a Long, so large files can add up to well past the Integer
            ' range.
            Dim lngFileASCIIValue As Long
            Dim intCharacterCount As Integer
            Dim strLine As String
            Dim frmBar As formProgressBar2
            Dim strCopyPathFilename As String

            ' Construct saved file's path and filename.
            strCopyPathFilename = strSettingsUserPath & strFilename

            ' Copy present file to user's location.
            If File.Exists(strPathFilename) Then
                ' File.Copy below does not overwrite, so a copy left by an earlier run is removed
                ' first.
                If File.Exists(strCopyPathFilename) Then
                    ' File.Delete fails on a read-only file, so ReadOnly is cleared before
                    ' deleting.
                    File.SetAttributes(strCopyPathFilename, FileAttributes.Normal)
                    File.Delete(strCopyPathFilename)
                Else
                    ' File doesn't exist so make sure directory does.
                    If Not Directory.Exists(strSettingsUserPath) Then
                        ' Creates the user folder on first use so that File.Copy has somewhere to
                        ' write.
                        Directory.CreateDirectory(strSettingsUserPath)
                    End If
                End If
                File.Copy(strPathFilename, strCopyPathFilename)
                ' The copy carries over the source's attributes, including ReadOnly, so it is
                ' reset to Normal here; this lets the copy be deleted after the checksum.
                File.SetAttributes(strCopyPathFilename, FileAttributes.Normal)
            Else
                ' A missing source file is not valid, whatever copy an earlier run left behind.
                ValidateASCIIValueCount = False
                ' The result is set to False before Exit Function, so no copy is made and no
                ' progress form is created.
                Exit Function
            End If

            ' Create form for processing statistics.
            frmBar = New formProgressBar2
            frmBar.Text = "Data Integrity Check"
            frmBar.Width = 300
            frmBar.Height = 160
            frmBar.Label1.Text = "Validating file " & n.ToString & _
                " of " & nTotal.ToString
            ' Puts the overall bar at the middle of file n's share, (n - 0.5) / nTotal. For n = 2
            ' and nTotal = 4, (2 + 1) / 2 / 4 * 100 = 37.5, which CInt rounds to 38.
            frmBar.ProgressBar1.Value = CInt(((n + (n - 1)) / 2 / nTotal) * 100)
            frmBar.Label2.Text = strName
            frmBar.ProgressBar2.Value = 0
            ' The form is shown and both forms are refreshed before the loop, which runs on the UI
            ' thread and would otherwise leave them unpainted.
            frmBar.Show()
            frmBar.Refresh()
            Me.Refresh()

            lngFileLength = FileLen(strCopyPathFilename)

            ' Uses the fixed file number 1, so no other file may be open under that number while
            ' this runs; Binary mode lets FileGet read the file character by character.
            FileOpen(1, strCopyPathFilename, OpenMode.Binary)

            ' Process file until counter reaches length of file.
            Do While intCharacterCount < lngFileLength

                ' Get 1 letter (single string passage) from the file.
                FileGet(1, strLine)

                ' A read that returns Nothing is counted as a space, because Asc needs a non-empty
                ' string; this also keeps strLine one character long, and its length sets how much
                ' the next FileGet reads.
                If strLine = Nothing Then
                    strLine = " "
                End If

                ' Determine ASCII value of the letter, iterate count.
                lngFileASCIIValue = lngFileASCIIValue + Asc(strLine)
                ' One pass counts as one character, so the loop runs once for each byte of length
                ' reported by FileLen.
                intCharacterCount = intCharacterCount + 1

                ' Update label and progress bar every 1000 letters/characters.
                If intCharacterCount Mod 1000 = 0 Then
                    ' Refreshing only every 1000 characters keeps the repaint cost low. For
                    ' example, at 250,000 of 1,000,000 characters the label shows 25.00 % and the
                    ' bar is set to 25.
                    frmBar.Label2.Text = strName & "  " & _
                        Format(intCharacterCount / lngFileLength * 100, _
                        "##0.00") & " %"
                    frmBar.ProgressBar2.Value = Convert.ToInt32 _
                        (intCharacterCount / lngFileLength * 100)
                    frmBar.Refresh()
                End If

                ' Update main form every 100000 letters/characters.
                If intCharacterCount Mod 100000 = 0 Then
                    ' The main form is repainted far less often, once every 100,000 characters.
                    Me.Refresh()
                End If

            Loop

            ' The file is closed before it is deleted; deleting a file that is still open would
            ' throw and leave the copy in place.
            FileClose(1)

            File.Delete(strCopyPathFilename)
            frmBar.Close()
            frmBar.Dispose()

            Select Case strFilename

                ' The project data file is accepted within 80,000 either side of the recorded sum.
                ' For example, a record of 5,000,000 accepts any sum from 4,920,000 to 5,080,000.
                Case strProjDataFilename

                    ' Accommodate for change between revisions.
                    If lngFileASCIIValue >= (ASCIIValueOnRecord - 80000) And _
                        lngFileASCIIValue <= (ASCIIValueOnRecord + 80000) Then
                        ValidateASCIIValueCount = True
                    Else
                        ValidateASCIIValueCount = False
                    End If

                Case Else

                    ' Every other file must match the recorded sum exactly.
                    If lngFileASCIIValue = ASCIIValueOnRecord Then
                        ValidateASCIIValueCount = True
                    Else
                        ValidateASCIIValueCount = False
                    End If

            End Select

        Catch ex As Exception
            ' Error Encounter.
            ValidateASCIIValueCount = False
        End Try

    End Function


#End Region


#Region "Private Methods"


    ''' <summary>
    ''' Opens the daily readings help file with the readings panel as parent; errors, such as a
    ''' missing file, are shown in a message box instead of being thrown. The three handlers that
    ''' follow use the same pattern for other files.
    ''' </summary>
    Private Sub MenuItemHelpDailyReadings_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MenuItemHelpDailyReadings.Click

        Try

            Help.ShowHelp(Me.PanelReadings, strHelpRdgsPathFilename)

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "Daily Readings Help")
        End Try

    End Sub


    Private Sub MenuItemEULA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEULA.Click

        Try

            ' Opens the license file set in strEULAPathFilename through the help viewer;
            ' ReadAndShowEULA shows the license text from the database instead.
            Help.ShowHelp(Me.PanelReadings, strEULAPathFilename)

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "End-User License Agreement")
        End Try

    End Sub


    Private Sub MenuItemHelpProductSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpProductSupport.Click

        Try

            ' Same pattern, for the product support file.
            Help.ShowHelp(Me.PanelReadings, strPSupportPathFilename)

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "Product Support Help")
        End Try

    End Sub


    Private Sub MenuItemHelpTheProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpTheProject.Click

        Try

            ' Same pattern, for the project help file.
            Help.ShowHelp(Me.PanelReadings, strHelpProjPathFilename)

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message, _
                MsgBoxStyle.Exclamation, "Help Build The Project")
        End Try

    End Sub


    ''' <summary>
    ''' Public, unlike the other menu handlers; it only builds and shows the about dialog.
    ''' </summary>
    Public Sub MenuItemHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpAbout.Click

        DefineAndShowHelpAboutReadings()
        Return

    End Sub


    ''' <summary>
    ''' Enables the daily readings help menu item and its context-menu twin cmItemHelpRdgs when the
    ''' help file exists, and otherwise warns and disables both; an exception while checking also
    ''' disables both.
    ''' </summary>
    Private Sub CheckHelpRdgsFile()

        Try

            If File.Exists(strHelpRdgsPathFilename) Then
                Me.MenuItemHelpDailyReadings.Enabled = True
                Me.cmItemHelpRdgs.Enabled = True
            Else
                MsgBox("Error: Did not find '" & strHelpRdgsPathFilename & "' help file." & vbNewLine & vbNewLine & _
                    "The Daily Readings Help will be disabled.", _
                        MsgBoxStyle.Exclamation, "Initialize Help Files: Daily Readings Help")
                Me.MenuItemHelpDailyReadings.Enabled = False
                Me.cmItemHelpRdgs.Enabled = False
            End If

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Error: Did not find '" & strHelpRdgsPathFilename & "' help file." & vbNewLine & vbNewLine & _
                "The Daily Readings Help will be disabled.", _
                    MsgBoxStyle.Exclamation, "Initialize Help Files: Daily Readings Help")
            Me.MenuItemHelpDailyReadings.Enabled = False
            Me.cmItemHelpRdgs.Enabled = False
        End Try

    End Sub


    ''' <summary>
    ''' Same check as CheckHelpRdgsFile, for the project help file and its two menu items.
    ''' </summary>
    Private Sub CheckHelpProjFile()

        Try

            If File.Exists(strHelpProjPathFilename) Then
                Me.MenuItemHelpTheProject.Enabled = True
                Me.cmItemHelpProj.Enabled = True
            Else
                MsgBox("Error: Did not find '" & strHelpProjPathFilename & "' help file." & vbNewLine & vbNewLine & _
                    "The 'Help Us Build The Project' help menu will be disabled.", _
                        MsgBoxStyle.Exclamation, "Initialize Help Files: Help Us Build The Project")
                Me.MenuItemHelpTheProject.Enabled = False
                Me.cmItemHelpProj.Enabled = False
            End If

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Did not find '" & strHelpProjPathFilename & "' help file." & vbNewLine & vbNewLine & _
                "The 'Help Us Build The Project' help menu will be disabled.", _
                    MsgBoxStyle.Exclamation, "Initialize Help Files: Help Us Build The Project")
            Me.MenuItemHelpTheProject.Enabled = False
            Me.cmItemHelpProj.Enabled = False
        End Try

    End Sub


    ''' <summary>
    ''' Same check for the product support file, which has a menu item only, with no context-menu
    ''' twin.
    ''' </summary>
    Private Sub CheckPSupportFile()

        Try

            If File.Exists(strPSupportPathFilename) Then
                Me.MenuItemHelpProductSupport.Enabled = True
            Else
                MsgBox("Error: Did not find '" & strPSupportPathFilename & "' help file." & vbNewLine & vbNewLine & _
                    "The 'Product Support' help menu will be disabled.", _
                        MsgBoxStyle.Exclamation, "Initialize Help Files: Product Support Help")
                Me.MenuItemHelpProductSupport.Enabled = False
            End If

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Did not find '" & strHelpProjPathFilename & "' help file." & vbNewLine & vbNewLine & _
                "The 'Product Support' help menu will be disabled.", _
                    MsgBoxStyle.Exclamation, "Initialize Help Files: Product Support Help")
            Me.MenuItemHelpProductSupport.Enabled = False
        End Try

    End Sub


    ''' <summary>
    ''' Same check for the license file and its single menu item.
    ''' </summary>
    Private Sub CheckEULAFile()

        Try

            If File.Exists(strEULAPathFilename) Then
                Me.MenuItemEULA.Enabled = True
            Else
                MsgBox("Error: Did not find '" & strEULAPathFilename & "' help file." & vbNewLine & vbNewLine & _
                    "The 'License Agreement' help menu will be disabled.", _
                    MsgBoxStyle.Exclamation, "Initialize Help Files: End-User License Agreement")
                Me.MenuItemEULA.Enabled = False
            End If

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Did not find '" & strEULAPathFilename & "' help file." & vbNewLine & vbNewLine & _
                "The 'License Agreement' help menu will be disabled.", _
                MsgBoxStyle.Exclamation, "Initialize Help Files: End-User License Agreement")
            Me.MenuItemEULA.Enabled = False
        End Try

    End Sub


    ''' <summary>
    ''' Reads the license text from the EULA table of the project data database and shows it in a
    ''' modal rich-text dialog under two styled heading lines. It returns without a dialog if
    ''' reading fails or the text is empty.
    ''' </summary>
    Private Sub ReadAndShowEULA()

        Dim frmInfoOK As formInfoDialogOK
        Dim strEULA As String = Nothing
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strRetrieveText As String

        Try

            ' Call for database connection.
            Dim connect As New OleDbConnection( _
                "Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;" & _
                "Data Source=" & strProjDataPathFilename & _
                ";Mode=Read;Jet OLEDB:Database Password=PROJDATA_DB_PASSWORD")
            connect.Open()

            ' Create command and add command to reader.
            strRetrieveText = "SELECT * FROM EULA"
            cmd = New OleDbCommand(strRetrieveText, connect)
            dr = cmd.ExecuteReader
            ' Every EULA row is read and column 3 is overwritten each time, so the text of the
            ' last row returned is the one shown.
            Do While dr.Read
                strEULA = dr.GetValue(3).ToString
            Loop
            dr.Close()

            connect.Close()
            connect.Dispose()

        Catch ex As Exception
            ' Error Encounter.
            MsgBox(ex.Source & vbNewLine & ex.Message & vbNewLine & vbNewLine, _
                MsgBoxStyle.Critical, "End-User License Agreement")
            ' Returning here skips the dialog; the connection is opened inside the Try, so the
            ' code after it runs only when the read succeeded.
            Return
        End Try

        ' Covers both a table with no rows, where strEULA stays Nothing, and a row whose text is
        ' empty.
        If strEULA = Nothing OrElse strEULA.Length = 0 Then
            MsgBox("End-User License Agreement not found.", _
                MsgBoxStyle.Exclamation, "End-User License Agreement")
            Return
        End If

        frmInfoOK = New formInfoDialogOK
        frmInfoOK.Text = "End-User License Agreement"
        frmInfoOK.Width = 640
        frmInfoOK.Height = 480
        frmInfoOK.ControlBox = True
        frmInfoOK.MaximizeBox = True
        frmInfoOK.MinimizeBox = False
        frmInfoOK.Icon = Nothing

        With frmInfoOK.RichTextBox1

            .BackColor = Color.Beige
            ' Clears the box so that the formatted text below starts from an empty document.
            .Clear()

            ' Write to the help window.
            .SelectionAlignment = HorizontalAlignment.Left
            ' Each Selection property is set before SelectedText, so the inserted text takes that
            ' alignment, indent, color and font at the caret.
            .SelectionIndent = 8
            .SelectionRightIndent = 8
            .SelectionColor = Color.Teal
            .SelectionFont = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .SelectedText = vbNewLine & "Holy Bible Project"
            .AppendText(vbNewLine)

            .SelectionColor = Color.Maroon
            .SelectionFont = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            .SelectedText = "End-User License Agreement"
            .AppendText(vbNewLine & vbNewLine)

            .SelectionFont = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' The license text is inserted at 10 points and keeps the Maroon color set for the
            ' title, because the color is not changed after it.
            .SelectedText = strEULA
            .AppendText(vbNewLine & vbNewLine)

        End With

        frmInfoOK.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmInfoOK.Dispose()

    End Sub


    Private Sub DefineAndShowHelpAboutReadings()

        Dim frmMainAbout As formAboutDialog

        frmMainAbout = New formAboutDialog
        frmMainAbout.Text = "About Holy Bible Project"

        With frmMainAbout
            ' Set to Nothing, which leaves the first label without text.
            .Label1.Text = Nothing
            .Label2.ForeColor = Color.Teal
            .Label2.Font = New Font("Verdana", 10.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            .Label2.Text = "  Daily Readings First Edition"
            .Label3.ForeColor = Color.Black
            .Label3.Font = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' Three lines, one name and version pair on each, taken from values set elsewhere in
            ' the form.
            .Label3.Text = strProductName & "  " & strProductVersion & vbNewLine & _
                strProjectDataName & "  " & strProjectDataVersion & vbNewLine & _
                strSettingsUserName & "  " & strSettingsUserVersion
            .Label4.ForeColor = Color.Black
            .Label4.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Label4.Text = strCopyright
            .Label5.ForeColor = Color.Black
            .Label5.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Label5.Text = strCopyrightBibleInfo
            ' Label6 is disabled and hidden, so it takes no input and is not drawn.
            .Label6.Enabled = False
            .Label6.Visible = False
        End With

        frmMainAbout.ShowDialog()
        ' Close after ShowDialog returns does not dispose a modal form, so Dispose follows it.
        frmMainAbout.Close()
        frmMainAbout.Dispose()

    End Sub


#End Region


End Class
