' Runs the Data Check menu command. It checks the installed program, data, help and icon files and
' each found bible database file, then reports the results in a formatted dialog. It first reads
' the expected name and version from the Information table of the settings file. It then reads the
' FileData table of the project data file, keeping a stored string and number for each known file
' name and found bible whose version column matches the expected version. Each file is validated
' in a fixed order, with progress slots passed to the helper validators. Bible files that fail may
' be deleted with the user's consent, after which menus, bible variables and the current bible
' selection are updated.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Math
Imports System.Data.OleDb

Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expected version for the program, help and icon rows of FileData. A row for those files is
    ''' kept only when its version column equals this value, so it must hold the installed version
    ''' before Data Check runs.
    ''' </summary>
    Public strProductVersion As String
    ''' <summary>
    ''' The file-name constants below are the Case keys matched against column 0 of FileData. A row
    ''' whose name equals none of them falls to the bible branch, so adding a file here also keeps
    ''' its row out of that branch.
    ''' </summary>
    Public Const strHBPApplicationFilename As String = "hbproj.exe"
    Public Const strProjDataFilename As String = "projdata.dat"
    Public Const strSettingsFilename As String = "settings.dat"
    Public Const strSettingsUserFilename As String = "settings.duo"
    Public Const strHelpProjFilename As String = "helpproj.chm"
    Public Const strHelpRdgsFilename As String = "helprdgs.chm"
    Public Const strPSupportFilename As String = "psupport.chm"
    Public Const strReadingIconFilename As String = "reading.ico"
    Public Const strHBPIconFilename As String = "hbproj.ico"

    ''' <summary>
    ''' Runs entirely on the UI thread and reads form-level state set elsewhere, including
    ''' nBibleInstalled, nBibleMax, the Bible array and the *PathFilename paths. It may also change
    ''' that state: deletions lower nBibleInstalled, and nBible is reselected when the current bible
    ''' file is removed.
    ''' </summary>
    Private Sub MenuItemDataCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDataCheck.Click
        ' Dialog Title: Data Check
        ' Purpose: Verifies the check sums of the program and database files
        '          against the check sums stored in the Settings.dat file and 'Settings File'
        '
        ' Developer Notes:
        ' [8-25-05] Changes for version 1.1
        '           Add routine to handle Settings file error.
        '           Add directory attribute error handling in file deletion.
        ' [7-6-06] Changes for version 1.2
        '           Display Removed files state in the support info box.
        '           Add descriptive info string for deleting database file - single or multiple.

        If MsgBox("Data Integrity Check validates the " & _
                        "Holy Bible Project program files " & _
                        "and bible database files.  " & _
                        vbCrLf & vbCrLf & "This process may take " & _
                        "several minutes.  Validation of files " & _
                        "with " & nBibleInstalled & _
                        " bible database will take " & _
                        "approximately " & (nBibleInstalled * 4 + 1).ToString & _
                        " minutes in a computer with " & _
                        "800MHz speed " & _
                        "and 128MB RAM.  The taskbar icon, " & _
                        "toolbars and control box will be " & _
                        "disabled during this process.  " & _
                        vbCrLf & vbCrLf & _
                        "Proceed with the file validation? ", _
                            MsgBoxStyle.YesNo, _
                            "Data Integrity Check") = MsgBoxResult.No Then Exit Sub

        ' Controls are disabled only after the user agrees, so answering No leaves the form
        ' untouched. They are re-enabled after the bible loop, just before the report is shown.
        ' The only early exit after this point is the fatal branch of the FileData read, which
        ' ends the program.
        MenuItemFile.Enabled = False
        PanelToolBars.Enabled = False
        ReadingIcon.Visible = False
        Me.MinimizeBox = False
        Me.ControlBox = False
        ' Repaints now so the disabled state shows before the long blocking checks start.
        Me.Refresh()

        Dim nProgressCur As Integer = 0 ' current value on progress bar
        ' Equals the number of fixed-file steps, nProgressCur 1 through 9 below, and must change
        ' with them.
        Dim nProgressOffset As Integer = 9 ' offset value on progress bar
        ' Progress slots 1 to 9 belong to the fixed files, and each found bible takes the next
        ' slot. With 3 bibles installed, nProgressMax is 12 and the bibles use slots 10, 11 and
        ' 12.
        Dim nProgressMax As Integer = nProgressOffset + nBibleInstalled ' max value on progress bar
        ' Counts only bibles whose FilenameFound is True, so found bibles take consecutive
        ' progress slots after the offset, even when unfound entries lie between them.
        Dim nBibleCur As Integer = 0 ' bibles checked so far

        ' Initialize arrays
        Dim lBibleAppSave(nBibleMax) As Integer
        Dim strBibleVerSave(nBibleMax) As String
        Dim bBibleFileValid(nBibleMax) As Boolean
        ' Set True only when the file was actually deleted. It drives the Removed line in the
        ' report and the reselection of the current bible at the end.
        Dim bErrorBibleFileDeleted(nBibleMax) As Boolean

        ' bSettingsValid gates the settings file validation further down. It is False when the
        ' Information read failed.
        Dim bSettingsValid As Boolean
        ' bErrorFiles collects failures of the key paths, the program file, the project data file
        ' and the settings file, plus failures of either table read. It triggers the reinstall
        ' advice in the report.
        Dim bErrorFiles As Boolean = False
        ' Set only while the report is written, for a found bible that is neither valid nor
        ' deleted.
        Dim bErrorMajor As Boolean = False

        ' Retrieve check sums from settings file
        ' - Connects to and read Information table inside Settings.dat
        Dim myConnection As OleDbConnection = Nothing
        ' Any failure here, such as a missing file, a refused password or a missing table, lands
        ' in the Catch. That marks the settings as invalid but lets the rest of the check
        ' continue.
        Try
            bSettingsValid = True
            Dim strSettingsPath As String = strSettingsPathFilename
            ' Instantiate a new OleDb connection.
            myConnection = New OleDbConnection("Provider=" & _
                                                    "Microsoft.Jet.OLEDB.4.0;" & _
                                                    "User ID=Admin;Data Source=" & _
                                                    strSettingsPath & _
                                                    ";Mode=Read;" & _
                                                    "Jet OLEDB:Database " & _
                                                    "Password=" & _
                                                    "YOUR_SETTINGS_DB_PASSWORD")
            ' Instantiate a new OleDbCommand object.
            Dim myCommand As OleDbCommand
            Dim command As String
            Dim myReader As OleDbDataReader
            Dim myDataAdapter As New OleDbDataAdapter()
            Dim myDataSet As New DataSet()
            Dim myCommandBuild As New OleDbCommandBuilder(myDataAdapter)
            ' The connection string uses Mode=Read, so the settings database is only opened for
            ' reading.
            myConnection.Open() ' Open the connection.

            ' SELECT * makes the column indices below depend on the table's column order: column 1
            ' is the name and column 2 is the version.
            command = "SELECT * FROM Information" ' Data access command
            myCommand = New OleDbCommand(command, myConnection) ' Create command
            myReader = myCommand.ExecuteReader() ' Execute the command.
            If myReader.HasRows Then
                ' With several rows, each one overwrites the previous values, so the last row read
                ' wins. strSettingsVersion later selects the settings.dat row of FileData and is
                ' compared with strSettingsUserVersion.
                While myReader.Read()
                    strSettingsName = myReader.GetValue(1).ToString
                    strSettingsVersion = myReader.GetValue(2).ToString

                End While
            Else ' if not there is no Information table -> settings file error
                ' Cleared so that values left from an earlier run are not used as the expected
                ' settings version.
                strSettingsName = ""
                strSettingsVersion = ""
                bSettingsValid = False
                bErrorFiles = True
            End If
            ' The reader is closed before the connection is disposed. Disposing the connection
            ' also closes it.
            myReader.Close() ' Close the reader.
            ' (1) Dispose of the OleDb objects.
            myConnection.Dispose()
            myDataAdapter.Dispose()
            myDataSet.Dispose()
        Catch ex As System.Exception
            ' Setting file error
            If Not (myConnection Is Nothing) Then myConnection.Dispose()
            bSettingsValid = False
            bErrorFiles = True
        End Try

        ' Read Files Data section of projdata.dat
        Dim nPosAppFile As Integer
        Dim nPosProjData As Integer
        Dim nPosSettings As Integer
        Dim nPosHelpProj As Integer
        Dim nPosHelpRdgs As Integer
        Dim nPosPSupport As Integer
        Dim nPosProjIcon As Integer
        Dim nPosRdgIcon As Integer
        Dim strAppFile As String
        Dim strProjData As String
        Dim strSettings As String
        Dim strHelpProj As String
        Dim strHelpRdgs As String
        Dim strPSupport As String
        ' Declared as Object so that, with Option Strict Off, Select Case compares the raw column
        ' value against the String constants with late binding.
        Dim strCurrentFileObject As Object
        Dim strProjIcon As String
        Dim strRdgIcon As String
        Dim bProjDataValid As Boolean

        ' Unlike the settings read, a failure here is fatal. The Catch shows the error and ends
        ' the whole program.
        Try
            Dim strPath As String = strProjDataPathFilename
            ' Instantiate a new OleDb connection.
            myConnection = New OleDbConnection("Provider=" & _
                                                "Microsoft.Jet.OLEDB.4.0;" & _
                                                "User ID=Admin;Data Source=" & _
                                                strPath & _
                                                ";Mode=Read;" & _
                                                "Jet OLEDB:Database " & _
                                                "Password=" & _
                                                "YOUR_PROJDATA_DB_PASSWORD")
            ' Instantiate a new OleDbCommand object.
            Dim myCommand As OleDbCommand
            Dim command As String
            Dim myReader As OleDbDataReader
            myConnection.Open() ' Open the connection.

            command = "SELECT * FROM FileData" ' Data access command
            myCommand = New OleDbCommand(command, myConnection) ' Create command
            ' FileData columns used are: 0 file name, 1 stored string, 2 version, 4 stored number.
            ' Select Case takes the first Case whose constant equals the name.
            myReader = myCommand.ExecuteReader() ' Execute the command.
            If myReader.HasRows Then
                While myReader.Read()
                    strCurrentFileObject = myReader.GetValue(0)

                    ' Comparison against the file name constants of formReadings
                    Select Case strCurrentFileObject
                        Case strHBPApplicationFilename
                            ' Check sum:  Microsoft(R) Visual Basic(R)
                            '             Compiler Version 7.10.3052.4
                            '             for Microsoft(R) .NET CLR version 1.1.4322
                            If myReader.GetValue(2) = strProductVersion Then
                                ' Late-bound conversion to Integer. A value that cannot convert
                                ' throws, which reaches the Catch below and ends the program.
                                nPosAppFile = myReader.GetValue(4)
                                strAppFile = myReader.GetValue(1)
                            End If
                        Case strProjDataFilename
                            ' Check sum:  Access 2000, ANSI 92 query mode, SHA1 128bits
                            If myReader.GetValue(2) = strProjectDataVersion Then
                                nPosProjData = myReader.GetValue(4)
                                strProjData = myReader.GetValue(1)
                            End If
                        Case strSettingsFilename
                            ' Check sum:  Access 2000, ANSI 92 query mode, SHA1 128bits
                            If myReader.GetValue(2) = strSettingsVersion Then
                                nPosSettings = myReader.GetValue(4)
                                strSettings = myReader.GetValue(1)
                            End If
                        ' Nothing is kept for settings.duo, which is later checked only by
                        ' ValidateSettingsFile. This Case still matters: without it, the row would
                        ' fall into the bible branch.
                        Case strSettingsUserFilename
                            ' Check sum:  Access 2000, ANSI 92 query mode, SHA1 128bits
                            If myReader.GetValue(2) = strSettingsUserVersion Then
                            End If
                        Case strHelpProjFilename
                            ' Check sum:  Microsoft Visual Studio .NET 2003 Setup and Deployment Project
                            '             using Microsoft Help 1.4 compiler
                            If myReader.GetValue(2) = strProductVersion Then
                                nPosHelpProj = myReader.GetValue(4)
                                strHelpProj = myReader.GetValue(1)
                            End If
                        Case strHelpRdgsFilename
                            ' Check sum:  Microsoft Visual Studio .NET 2003 Setup and Deployment Project
                            '             using Microsoft Help 1.4 compiler
                            If myReader.GetValue(2) = strProductVersion Then
                                nPosHelpRdgs = myReader.GetValue(4)
                                strHelpRdgs = myReader.GetValue(1)
                            End If
                        Case strPSupportFilename
                            ' Check sum:  Microsoft Visual Studio .NET 2003 Setup and Deployment Project
                            '             using Microsoft Help 1.4 compiler
                            If myReader.GetValue(2) = strProductVersion Then
                                nPosPSupport = myReader.GetValue(4)
                                strPSupport = myReader.GetValue(1)
                            End If
                        Case strHBPIconFilename
                            ' Check sum not available
                            If myReader.GetValue(2) = strProductVersion Then
                                nPosProjIcon = myReader.GetValue(4)
                                strProjIcon = myReader.GetValue(1)
                            End If
                        Case strReadingIconFilename
                            ' Check sum not available
                            If myReader.GetValue(2) = strProductVersion Then
                                nPosRdgIcon = myReader.GetValue(4)
                                strRdgIcon = myReader.GetValue(1)
                            End If
                        ' Any other name is compared with the file name of every found bible, and
                        ' a row matches only when its version also equals that bible's version.
                        ' For example, a row naming Bible(3).Filename with Bible(3).Version fills
                        ' lBibleAppSave(3). Rows that match no found bible are ignored.
                        Case Else
                            ' Bible Filename
                            For nX As Integer = 1 To nBibleMax
                                If Bible(nX).FilenameFound And _
                                        myReader.GetValue(0) = Bible(nX).Filename Then
                                    ' Check sum:  Access 2000, ANSI 92 query mode, SHA1 128bits
                                    If myReader.GetValue(2) = Bible(nX).Version Then
                                        ' Column 4 is kept as the stored number passed to
                                        ' ValidateASCIIValueCount for this bible.
                                        lBibleAppSave(nX) = myReader.GetValue(4)
                                        strBibleVerSave(nX) = myReader.GetValue(1)
                                    End If
                                End If
                            Next
                    End Select
                End While
            Else ' if not there is no FileData table -> projdata file error
                ' Reaching here flags the error, but bProjDataValid is assigned again by
                ' ValidateProjectDataFile before it is read.
                bProjDataValid = False
                bErrorFiles = True
            End If
            myReader.Close() ' Close the reader.
            myConnection.Close()
            ' (1) Dispose of the OleDb objects.
            myConnection.Dispose()
        Catch ex As System.Exception
            ' Shows the exception source and message with reinstall advice before closing.
            MsgBox(ex.Source & vbCrLf & _
                    ex.Message & vbCrLf & vbCrLf & _
                    "Please UNINSTALL and then REINSTALL " & _
                    "the Holy Bible Project software from " & _
                    "a valid Installation CD or setup file. " & _
                    vbCrLf & vbCrLf & _
                    "The program will now close.", _
                    MsgBoxStyle.Critical, _
                    "Data Integrity Check")

            ' Me.Close is followed by End, which stops the application at once. The rest of this
            ' handler never runs, including the re-enabling of controls.
            Me.Close()
            End
        End Try

        nProgressCur = 0 ' reset counter

        ' Check key paths and files
        Dim bKeyPathsValid As Boolean

        ' A failure only sets bErrorFiles. The remaining files are still checked so the report can
        ' list every problem.
        bKeyPathsValid = ValidateKeyPathsAndFiles()

        If Not bKeyPathsValid Then bErrorFiles = True

        ' Check program file - hbproj.exe
        Dim bAppFileValid As Boolean

        ' Slot 1 of the nine fixed slots. Each call receives its slot, the maximum, the stored
        ' string, the file name, the full path and the stored number.
        nProgressCur = 1

        bAppFileValid = ValidateASCIIValueCount(nProgressCur, _
                                                nProgressMax, _
                                                strAppFile, _
                                                strHBPApplicationFilename, _
                                                strHBPApplicationPathFilename, _
                                                nPosAppFile)

        If Not bAppFileValid Then bErrorFiles = True

        ' Check project data file - projdata.dat
        nProgressCur = 2

        ' Checked in two stages: the stored-pair check runs only if ValidateProjectDataFile
        ' passes, so a failed first stage skips the second.
        bProjDataValid = ValidateProjectDataFile()

        If Not bProjDataValid Then
            bErrorFiles = True
        Else
            bProjDataValid = ValidateASCIIValueCount(nProgressCur, _
                                                        nProgressMax, _
                                                        strProjData, _
                                                        strProjDataFilename, _
                                                        strProjDataPathFilename, _
                                                        nPosProjData)

            If Not bProjDataValid Then bErrorFiles = True

        End If

        ' Check settings file - settings.dat
        nProgressCur = 3

        ' Skipped when the Information read failed, leaving bSettingsValid False. In that case the
        ' settings error was already flagged in the Catch or Else branch above.
        If bSettingsValid Then
            bSettingsValid = ValidateSettingsFile(strSettingsPathFilename)

            If Not bSettingsValid Then
                bErrorFiles = True
            Else
                bSettingsValid = ValidateASCIIValueCount(nProgressCur, _
                                                        nProgressMax, _
                                                        strSettings, _
                                                        strSettingsFilename, _
                                                        strSettingsPathFilename, _
                                                        nPosSettings)

                If Not bSettingsValid Then bErrorFiles = True
            End If
        End If

        ' Check settings user file - settings.duo
        Dim bSettingsUserFileValid As Boolean

        ' When the version differs, settings.duo is rebuilt from settings.dat before it is
        ' validated. Both branches below assign bSettingsUserFileValid again, so the rebuild is
        ' the effect that lasts.
        If strSettingsVersion <> strSettingsUserVersion Then
            bSettingsUserFileValid = False
            CopySettingsToSettingsUser()
            strSettingsUserVersion = strSettingsVersion
        End If

        nProgressCur = 4

        ' Problems with settings.duo never set bErrorFiles. An invalid or unusable copy is rebuilt
        ' from settings.dat, its version is synced, and the report then shows a notice.
        If ValidSettingsUserFile Then
            bSettingsUserFileValid = _
                            ValidateSettingsFile(strSettingsUserPathFilename)
            If Not bSettingsUserFileValid Then
                CopySettingsToSettingsUser()
                strSettingsUserVersion = strSettingsVersion
                ' Not flag as Error
            End If
        Else
            bSettingsUserFileValid = False
            CopySettingsToSettingsUser()
            strSettingsUserVersion = strSettingsVersion
            ' Not flag as Error
        End If

        ' Check help file - helpproj.chm
        Dim bHelpProjValid As Boolean

        nProgressCur = 5

        ' Failures of the three help files do not set bErrorFiles. They only disable the matching
        ' menus while the report is written.
        bHelpProjValid = ValidateASCIIValueCount(nProgressCur, _
                                                nProgressMax, _
                                                strHelpProj, _
                                                strHelpProjFilename, _
                                                strHelpProjPathFilename, _
                                                nPosHelpProj)

        ' Check help file - helprdgs.chm
        Dim bHelpRdgsValid As Boolean

        nProgressCur = 6

        bHelpRdgsValid = ValidateASCIIValueCount(nProgressCur, _
                                                nProgressMax, _
                                                strHelpRdgs, _
                                                strHelpRdgsFilename, _
                                                strHelpRdgsPathFilename, _
                                                nPosHelpRdgs)

        ' Check help file - psupport.chm
        Dim bPSupportValid As Boolean

        nProgressCur = 7

        bPSupportValid = ValidateASCIIValueCount(nProgressCur, _
                                                nProgressMax, _
                                                strPSupport, _
                                                strPSupportFilename, _
                                                strPSupportPathFilename, _
                                                nPosPSupport)

        ' Check icon file - hbproj.ico
        Dim bProjIcon As Boolean

        nProgressCur = 8

        ' Icon failures do not set bErrorFiles either, but they do select the "Changes were
        ' detected" line in the report.
        bProjIcon = ValidateASCIIValueCount(nProgressCur, _
                                            nProgressMax, _
                                            strProjIcon, _
                                            strHBPIconFilename, _
                                            strHBPIconPathFilename, _
                                            nPosProjIcon)

        ' Check icon file - reading.ico
        Dim bRdgIcon As Boolean

        nProgressCur = 9

        bRdgIcon = ValidateASCIIValueCount(nProgressCur, _
                                        nProgressMax, _
                                        strRdgIcon, _
                                        strReadingIconFilename, _
                                        strReadingIconPathFilename, _
                                        nPosRdgIcon)

        ' Verify integrity of resource files
        Dim bResourceFilesOK As Boolean
        ' Every check must pass, including settings.duo and ValidSettingsUserFile. This flag only
        ' decides whether the "No errors" line for program files is written.
        If bKeyPathsValid And _
            bAppFileValid And _
            bProjDataValid And _
            bSettingsValid And _
            bSettingsUserFileValid And _
            ValidSettingsUserFile And _
            bHelpRdgsValid And _
            bHelpProjValid And _
            bPSupportValid And _
            bProjIcon And _
            bRdgIcon Then
            bResourceFilesOK = True
        Else
            bResourceFilesOK = False
        End If

        ' Display progress bar.
        Dim objOtherForm2 As New formProgressBar2 ' Form-level object.
        objOtherForm2.Text = "Data Integrity Check"
        objOtherForm2.Width = 300
        objOtherForm2.Height = 160
        objOtherForm2.Label1.Text = "Starting bible database validation"
        ' nProgressCur is 9 here. "/" is floating-point division and CInt rounds. With 3 bibles,
        ' 9 / 12 * 100 gives 75; with none installed, nProgressMax is 9 and the value is 100.
        objOtherForm2.ProgressBar1.Value = CInt(nProgressCur / nProgressMax * 100)
        objOtherForm2.Label2.Text = "Checking installed files, please wait ..."
        objOtherForm2.ProgressBar2.Value = 95
        objOtherForm2.TopMost = True
        objOtherForm2.Show() ' Make the window visible.
        objOtherForm2.Refresh()

        ' Refresh bible file data list
        RefreshBibleDatabaseFiles()

        objOtherForm2.Refresh()

        objOtherForm2.Close()
        objOtherForm2.Dispose()

        ' Check bible database files
        Dim bBibleFilesChanged As Boolean
        bBibleFilesChanged = False

        For nX As Integer = 1 To nBibleMax
            If Bible(nX).FilenameFound Then

                ' With 3 found bibles and the offset at 9, the first, second and third found
                ' bibles get slots 10, 11 and 12.
                nBibleCur = nBibleCur + 1
                nProgressCur = nProgressOffset + nBibleCur

                ' The report prints OK for a valid file, and the delete prompt runs for the others.
                ' The checksum comparison below runs only when ValidateBible returned True.
                bBibleFileValid(nX) = ValidateBible(nX)

                If bBibleFileValid(nX) Then
                    ' For bibles, the stored-string argument is built from the bible's name,
                    ' abbreviation and version, paired with the number kept from FileData.
                    bBibleFileValid(nX) = _
                        (ValidateASCIIValueCount(nProgressCur, _
                                                 nProgressMax, _
                                                 Bible(nX).NameComplete & ", " & _
                                                    Bible(nX).NameAbbrev & " " & _
                                                    Bible(nX).Version, _
                                                 Bible(nX).Filename, _
                                                 strBibleDataPath & Bible(nX).Filename, _
                                                 lBibleAppSave(nX)) = True)
                End If

                If Not bBibleFileValid(nX) Then

                    Dim strReply As String

                    ' Display information dialog box for error file data
                    If nBibleInstalled > 1 Then
                        strReply = "The installed " & _
                                Bible(nX).NameComplete & _
                                " (" & _
                                Bible(nX).Filename & _
                                ") bible database file " & _
                                "may not be valid.  " & _
                                "It is recommended that you delete this file. " & _
                                vbCrLf & vbCrLf & _
                                "Proceed to delete the file and " & _
                                "disable the " & _
                                Bible(nX).NameComplete & "?"
                    Else
                        strReply = "The installed " & _
                                Bible(nX).NameComplete & _
                                " (" & _
                                Bible(nX).Filename & _
                                ") bible database file " & _
                                "may not be valid.  " & _
                                "It is recommended that you delete this file. " & _
                                vbCrLf & vbCrLf & _
                                "NOTICE: " & _
                                "This bible reference is the " & _
                                "ONLY bible database installed " & _
                                "in your computer.  Once deleted, " & _
                                "you will not be able to access " & _
                                "the Holy Bible Project, unless you " & _
                                "download valid bible references " & _
                                "from our website or reinstall the " & _
                                "software." & _
                                vbCrLf & vbCrLf & _
                                "Proceed to delete " & _
                                Bible(nX).NameComplete & _
                                " file and EXIT the program?" & _
                                vbCrLf
                    End If
                    ' ToString on the MsgBoxResult gives the enum name, "Yes" or "No", which is
                    ' compared as text below.
                    Dim sResponse As String = (MsgBox(strReply, _
                                                    MsgBoxStyle.YesNo, _
                                                    "Data Integrity " & _
                                                    "Check"). _
                                                    ToString)

                    ' Plain And evaluates both sides. A file already missing, or a No answer,
                    ' leaves the bible marked as not deleted, even though the prompt was still
                    ' shown.
                    If System.IO.File.Exists(strBibleDataPath & _
                                    Bible(nX).Filename) And _
                                    sResponse = "Yes" Then
                        Try
                            ' File.Delete throws on a read-only file, so the attribute is cleared
                            ' first. Setting Normal replaces all attributes, not just ReadOnly.
                            If (System.IO.File.GetAttributes(strBibleDataPath & _
                                        Bible(nX).Filename) And _
                                    System.IO.FileAttributes.ReadOnly) = _
                                        System.IO.FileAttributes.ReadOnly Then
                                System.IO.File.SetAttributes( _
                                            strBibleDataPath & Bible(nX).Filename, _
                                            System.IO.FileAttributes.Normal)
                            End If
                            System.IO.File.Delete(strBibleDataPath & _
                                                Bible(nX).Filename)
                            ' These three updates happen only after a successful delete. A thrown
                            ' exception leaves the counters unchanged and the file reported as Not
                            ' OK.
                            bErrorBibleFileDeleted(nX) = True
                            bBibleFilesChanged = True
                            nBibleInstalled = nBibleInstalled - 1
                        Catch ex As System.Exception
                            bErrorBibleFileDeleted(nX) = False
                            MsgBox(ex.Source & vbCrLf & ex.Message & _
                                vbCrLf & vbCrLf, _
                                MsgBoxStyle.Information, _
                                "Data Integrity Check: Bible Database Files")
                        End Try
                    Else
                        bErrorBibleFileDeleted(nX) = False
                    End If
                End If
            End If
        Next nX

        ' Re-enabled before the modal report, so the main form is usable again once the dialog
        ' closes.
        MenuItemFile.Enabled = True
        PanelToolBars.Enabled = True
        ReadingIcon.Visible = True
        Me.MinimizeBox = True
        Me.ControlBox = True
        Me.Refresh()

        ' Display bible database data
        Dim objOtherForm As New formInfoDialogOK ' Object declared at form-level
        objOtherForm.BackColor = SystemColors.ActiveBorder
        objOtherForm.ControlBox = False
        objOtherForm.Width = 400
        objOtherForm.Height = 300
        objOtherForm.Text = "Data Integrity Check"
        objOtherForm.RichTextBox1.BorderStyle = BorderStyle.Fixed3D
        objOtherForm.RichTextBox1.BackColor = SystemColors.Info
        objOtherForm.RichTextBox1.Clear()

        objOtherForm.RichTextBox1.AppendText(vbCrLf)
        objOtherForm.RichTextBox1.SelectionAlignment = _
                                    HorizontalAlignment.Left
        objOtherForm.RichTextBox1.SelectionIndent = 24
        objOtherForm.RichTextBox1.SelectionRightIndent = 24
        objOtherForm.RichTextBox1.SelectionColor = Color.Black
        objOtherForm.RichTextBox1.SelectionFont = _
            New System.Drawing.Font("Verdana", _
                                10.0!, FontStyle.Bold, _
                                GraphicsUnit.Point, CType(0, Byte))
        objOtherForm.RichTextBox1.SelectedText = _
            "Program Files:" & vbCrLf

        If bResourceFilesOK Then
            objOtherForm.RichTextBox1.AppendText(vbCrLf)
            objOtherForm.RichTextBox1.SelectionColor = Color.Black
            objOtherForm.RichTextBox1.SelectionFont = _
                New System.Drawing.Font("Verdana", _
                                    10.0!, FontStyle.Regular, _
                                    GraphicsUnit.Point, CType(0, Byte))
            objOtherForm.RichTextBox1.SelectedText = _
                    "No errors detected in the program and " & _
                    "project data files." & vbCrLf
        End If

        ' The help files and settings.duo are not part of this test. When any core file or icon
        ' failed, the detailed settings and help lines are skipped, and the help menus keep their
        ' current Enabled state.
        If Not bAppFileValid Or _
                    Not bKeyPathsValid Or _
                    Not bProjDataValid Or _
                    Not bSettingsValid Or _
                    Not bProjIcon Or _
                    Not bRdgIcon Then
            objOtherForm.RichTextBox1.AppendText(vbCrLf)
            objOtherForm.RichTextBox1.SelectionColor = Color.Red
            objOtherForm.RichTextBox1.SelectionFont = _
                New System.Drawing.Font("Verdana", _
                                10.0!, FontStyle.Regular, _
                                GraphicsUnit.Point, CType(0, Byte))
            objOtherForm.RichTextBox1.SelectedText = _
                "Changes were detected in the installed " & _
                    "program and project data files!" & vbCrLf
        Else
            ' Settings.duo notice: if ValidSettingsUserFile is True, the copy was rebuilt and its
            ' data reset. Otherwise the Start-Up and Theme controls are reported as disabled.
            If Not bSettingsUserFileValid Or _
                        Not ValidSettingsUserFile Then

                If ValidSettingsUserFile Then
                    ' Notice that settings file was reinstalled
                    objOtherForm.RichTextBox1.AppendText(vbCrLf)
                    objOtherForm.RichTextBox1.SelectionColor = Color.Black
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                            10.0!, FontStyle.Regular, _
                                            GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        "Settings file error.  The file was reinstalled " & _
                            "and Start-Up and Theme data were reset." & vbCrLf
                Else
                    ' Else notice error and disabled controls
                    objOtherForm.RichTextBox1.AppendText(vbCrLf)
                    objOtherForm.RichTextBox1.SelectionColor = Color.Red
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                            10.0!, FontStyle.Regular, _
                                            GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        "Settings file error.  The Start-Up and " & _
                            "Theme related controls " & _
                            "were disabled." & vbCrLf
                End If
            End If

            ' Each help file controls its main menu item. The two reading and project help files
            ' also control a context-menu item, and both are re-enabled when the check passes.
            If Not bHelpRdgsValid Then
                MenuItemHelpDailyReadings.Enabled = False
                objOtherForm.RichTextBox1.AppendText(vbCrLf)
                objOtherForm.RichTextBox1.SelectionColor = Color.Red
                objOtherForm.RichTextBox1.SelectionFont = _
                    New System.Drawing.Font("Verdana", _
                                        10.0!, FontStyle.Regular, _
                                        GraphicsUnit.Point, CType(0, Byte))
                objOtherForm.RichTextBox1.SelectedText = _
                    "Daily Readings help file error.  " & _
                        "The related menu will be disabled." & vbCrLf
                cmItemHelpRdgs.Enabled = False
            Else
                MenuItemHelpDailyReadings.Enabled = True
                cmItemHelpRdgs.Enabled = True
            End If
            If Not bHelpProjValid Then
                MenuItemHelpTheProject.Enabled = False
                objOtherForm.RichTextBox1.AppendText(vbCrLf)
                objOtherForm.RichTextBox1.SelectionColor = Color.Red
                objOtherForm.RichTextBox1.SelectionFont = _
                    New System.Drawing.Font("Verdana", _
                                        10.0!, FontStyle.Regular, _
                                        GraphicsUnit.Point, CType(0, Byte))
                objOtherForm.RichTextBox1.SelectedText = _
                    "Help Us Build The Project help file error.  " & _
                        "The related menu will be disabled." & vbCrLf
                cmItemHelpProj.Enabled = False
            Else
                MenuItemHelpTheProject.Enabled = True
                cmItemHelpProj.Enabled = True
            End If
            ' Only the main menu item follows the Product Support result.
            If Not bPSupportValid Then
                MenuItemHelpProductSupport.Enabled = False
                objOtherForm.RichTextBox1.AppendText(vbCrLf)
                objOtherForm.RichTextBox1.SelectionColor = Color.Red
                objOtherForm.RichTextBox1.SelectionFont = _
                    New System.Drawing.Font("Verdana", _
                                        10.0!, FontStyle.Regular, _
                                        GraphicsUnit.Point, CType(0, Byte))
                objOtherForm.RichTextBox1.SelectedText = _
                    "Product Support help file error.  " & _
                        "The related menu will be disabled." & vbCrLf
            Else
                MenuItemHelpProductSupport.Enabled = True
            End If
        End If
        ' The reinstall advice appears once, for any core failure, whether or not the per-file
        ' lines above were written.
        If bErrorFiles Then
            objOtherForm.RichTextBox1.AppendText(vbCrLf)
            objOtherForm.RichTextBox1.SelectionColor = Color.Red
            objOtherForm.RichTextBox1.SelectionFont = _
                New System.Drawing.Font("Verdana", _
                                    10.0!, FontStyle.Bold, _
                                    GraphicsUnit.Point, CType(0, Byte))
            objOtherForm.RichTextBox1.SelectedText = _
                "It is strongly recommended to UNINSTALL the " & _
                    "Holy Bible Project software, and REINSTALL with a " & _
                    "valid installation CD or setup file." & _
                    vbCrLf & vbCrLf
        End If

        objOtherForm.RichTextBox1.AppendText(vbCrLf)
        objOtherForm.RichTextBox1.SelectionColor = Color.Black
        objOtherForm.RichTextBox1.SelectionFont = _
            New System.Drawing.Font("Verdana", _
                                10.0!, FontStyle.Bold, _
                                GraphicsUnit.Point, CType(0, Byte))
        objOtherForm.RichTextBox1.SelectedText = _
            "Installed Bible Database Files:" & vbCrLf & vbCrLf

        ' FilenameFound is still True for files deleted above, because InitializeBibleVariables
        ' runs only after the dialog. This lets deleted bibles appear as Removed.
        For nX As Integer = 1 To nBibleMax

            If Bible(nX).FilenameFound Then
                If bBibleFileValid(nX) Then
                    objOtherForm.RichTextBox1.SelectionColor = Color.Black
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                            10.0!, FontStyle.Regular, _
                                            GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        Bible(nX).NameComplete & ", " & _
                            Bible(nX).NameAbbrev & " " & _
                            Bible(nX).Version & vbTab & "OK" & vbCrLf
                ElseIf bErrorBibleFileDeleted(nX) Then
                    objOtherForm.RichTextBox1.SelectionColor = Color.Red
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                                10.0!, FontStyle.Regular, _
                                                GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        Bible(nX).NameComplete & ", " & _
                            Bible(nX).NameAbbrev & " " & _
                            Bible(nX).Version & vbTab & "Removed" & vbCrLf
                Else
                    objOtherForm.RichTextBox1.SelectionColor = Color.Red
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                                10.0!, FontStyle.Regular, _
                                                GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        Bible(nX).NameComplete & ", " & _
                            Bible(nX).NameAbbrev & " " & _
                            Bible(nX).Version & vbTab & "Not OK" & vbCrLf
                    ' A failed bible that was kept, or whose deletion failed, counts as a major
                    ' error for the summary below.
                    bErrorMajor = True
                End If
            End If
        Next nX

        ' Summary choice: if nothing is Not OK and a file was deleted, the removal note is shown,
        ' but only when no core error occurred. If nothing is Not OK and nothing changed, the "No
        ' errors" line is shown. If any bible is Not OK, the changes warning is shown.
        If Not bErrorMajor Then
            If bBibleFilesChanged Then
                If Not bErrorFiles Then
                    objOtherForm.RichTextBox1.AppendText(vbCrLf)
                    objOtherForm.RichTextBox1.SelectionColor = Color.Black
                    objOtherForm.RichTextBox1.SelectionFont = _
                        New System.Drawing.Font("Verdana", _
                                            10.0!, FontStyle.Regular, _
                                            GraphicsUnit.Point, CType(0, Byte))
                    objOtherForm.RichTextBox1.SelectedText = _
                        "Changes were detected in the installed " & _
                            "bible database file(s), but such " & _
                            "file(s) were already removed." & vbCrLf
                    ' Reached when the deletions removed the last installed bible.
                    If nBibleInstalled < 1 Then
                        objOtherForm.RichTextBox1.AppendText(vbCrLf)
                        objOtherForm.RichTextBox1.SelectionColor = Color.Red
                        objOtherForm.RichTextBox1.SelectionFont = _
                            New System.Drawing.Font("Verdana", _
                                                10.0!, FontStyle.Bold, _
                                                GraphicsUnit.Point, CType(0, Byte))
                        objOtherForm.RichTextBox1.SelectedText = _
                            "There are no more bible database files " & _
                                "installed in your computer." & vbCrLf & vbCrLf & _
                                "Please download valid bible references from " & _
                                "the Holy Bible Project website, or UNINSTALL " & _
                                "the Holy Bible Project software and REINSTALL " & _
                                "with a valid installation CD or setup file." & _
                                    vbCrLf
                    End If
                End If
            Else
                objOtherForm.RichTextBox1.AppendText(vbCrLf)
                objOtherForm.RichTextBox1.SelectionColor = Color.Black
                objOtherForm.RichTextBox1.SelectionFont = _
                    New System.Drawing.Font("Verdana", _
                                        10.0!, FontStyle.Regular, _
                                        GraphicsUnit.Point, CType(0, Byte))
                objOtherForm.RichTextBox1.SelectedText = _
                        "No errors detected in the installed bible " & _
                        "database file(s)." & vbCrLf
            End If
        Else
            objOtherForm.RichTextBox1.AppendText(vbCrLf)
            objOtherForm.RichTextBox1.SelectionColor = Color.Red
            objOtherForm.RichTextBox1.SelectionFont = _
                New System.Drawing.Font("Verdana", _
                                    10.0!, FontStyle.Regular, _
                                    GraphicsUnit.Point, CType(0, Byte))
            objOtherForm.RichTextBox1.SelectedText = _
                    "Changes were detected in the installed bible " & _
                    "database file(s)!" & vbCrLf
            ' The re-run advice is left out when the core reinstall advice was already written.
            If Not bErrorFiles Then
                objOtherForm.RichTextBox1.AppendText(vbCrLf)
                objOtherForm.RichTextBox1.SelectionColor = Color.Red
                objOtherForm.RichTextBox1.SelectionFont = _
                    New System.Drawing.Font("Verdana", _
                                        10.0!, FontStyle.Bold, _
                                        GraphicsUnit.Point, CType(0, Byte))
                objOtherForm.RichTextBox1.SelectedText = _
                        "It is strongly recommended that you re-run " & _
                        "the Data Integrity Check and DELETE the affected " & _
                        "database file(s)." & vbCrLf
            End If
        End If

        ' Modal: the handler waits here until the report is closed, then frees the form.
        objOtherForm.ShowDialog()
        objOtherForm.Dispose()

        ' Initialize Bible variables if there are bible database files
        If bBibleFilesChanged Then
            InitializeBibleVariables()
        End If

        ' If the current bible database file gets deleted -> select the first
        ' installed bible in the listing -> for global variable assignment.
        Dim bNewBibleFileSelected As Boolean = False
        ' Reselection is needed only when the deleted bible is the current one, nBible. The first
        ' bible with FilenameFound after reinitialization becomes current.
        For nX As Integer = 1 To nBibleMax
            If nBible = nX And bErrorBibleFileDeleted(nX) Then
                bNewBibleFileSelected = True
                Exit For
            End If
        Next
        If bNewBibleFileSelected Then
            For nX As Integer = 1 To nBibleMax
                If Bible(nX).FilenameFound = True Then
                    nBible = nX
                    Exit For
                End If
            Next
            ' The bible is selected before the narration is reloaded and redisplayed, so these
            ' calls use the new bible. Their errors are shown without stopping the handler.
            SelectBible(nBible)

            Try
                ReadVerseNarration(strVerseList)
                DisplayBibleRef()
                DisplayVerseNarration()
            Catch ex As System.Exception
                MsgBox(ex.Source & vbCrLf & _
                        ex.Message, _
                        MsgBoxStyle.Exclamation, _
                            "Data Integrity Check: Update Bible Variables")
            End Try
        End If

    End Sub

End Class
