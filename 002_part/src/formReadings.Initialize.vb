' Starts up and shuts down the daily readings form, which lives behind a tray icon.
' InitializeReadings runs the start-up steps in a fixed order under a progress bar, and each step
' depends on shared fields filled by an earlier one. The project data database supplies nBibleMax
' and each Bible(i).Filename. Opening each bible database then sets FilenameFound and
' nBibleInstalled. The user settings file then picks a found bible and the view defaults, and
' LoadInitialReadingAndTheme applies them. A failed key step shows a message and ends the process
' with End. Closing the window only hides it unless ExitReadings or systemEndSession lets the
' close through, and then settings are saved first.
Imports System.Data.Oledb
Imports System.ComponentModel

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by CreateIconMenuStructure as the tray icon's tooltip and as part of the exit menu
    ''' item's text.
    ''' </summary>
    Public strProductName As String
    Public strCompanyName As String
    ''' <summary>
    ''' Lower-cased and appended to the reinstall and download messages shown when project data or
    ''' bible files fail to load.
    ''' </summary>
    Public Const strInternetAddress As String = "https://www.scripture-reader.example/"
    ''' <summary>
    ''' Used as the text of the tray menu item that shows the readings.
    ''' </summary>
    Public Const strModuleName As String = "Daily Readings"

#Region "Form Variables"

    ''' <summary>
    ''' Standard size is nStdSize percent of the primary screen. For example, a 1280 by 1024 screen
    ''' at 80 gives 1024 by 819, because CInt rounds 819.2. The max values hold the full screen
    ''' bounds.
    ''' </summary>
    Private nStdWidth As Integer
    Private nStdHeight As Integer
    Private nMaxWidth As Integer
    Private nMaxHeight As Integer
    ''' <summary>
    ''' Current view states. LoadInitialReadingAndTheme and FormatFormToDefaultViews set each one to
    ''' the opposite of the wanted default just before calling the matching Change sub.
    ''' </summary>
    Private viewToolBar As Boolean
    Private viewStatusBar As Boolean
    Private viewVerseNumbers As Boolean
    Private viewMainMenu As Boolean
    Private viewStandardForm As Boolean
    Private nStdSize As Integer   ' percentage value
    ''' <summary>
    ''' Decides in ReadingIcon_DoubleClick whether the tray double-click or menu click shows or
    ''' hides the readings.
    ''' </summary>
    Private formReadingsIsHidden As Boolean

#End Region

#Region "Form Settings Variables"

    ''' <summary>
    ''' Start-up activation options from the StartUp settings table. ActivateStartUpOption tests
    ''' them in the order at start-up, daily time, then manually. Only the hour and minute of
    ''' ActivateTime are ever compared.
    ''' </summary>
    Public Shared ActivateAtStartUp As Boolean
    Public Shared ActivateDailyTime As Boolean
    Public Shared ActivateManually As Boolean
    Public Shared ActivateTime As DateTime

    ''' <summary>
    ''' Defaults come either from the first StartUp row or from built-in values in
    ''' ReadSettingsStartUp. They are applied by LoadInitialReadingAndTheme and
    ''' FormatFormToDefaultViews.
    ''' </summary>
    Public Shared Default_nTheme As Integer
    ''' <summary>
    ''' Holds an index into Bible(), not a code. ReadSettingsStartUp replaces a stored index whose
    ''' file was not found with the first index that has FilenameFound set.
    ''' </summary>
    Public Shared Default_nBible As Integer   ' stores the default Bible code selection
    Public Shared Default_strReading As String
    Public Shared Default_ViewVerseNumbers As Boolean
    Public Shared Default_ViewMainMenu As Boolean
    Public Shared Default_ViewToolBar As Boolean
    Public Shared Default_ViewStatusBar As Boolean
    Public Shared Default_WindowSize As String
    Public Shared Default_FormStyle As String
    Public Shared Default_DayEventIsShown As Boolean

#End Region

#Region "Project Data and Settings Files Variables"

    ' Project Data filename constants
    Public Shared strProjectDataName As String
    ''' <summary>
    ''' Taken from columns 1 to 3 of the project data Information table. With several rows, the last
    ''' row read wins.
    ''' </summary>
    Public Shared strProjectDataVersion As String
    Public Shared strProjectDataVersionDate As String

    ' Settings filename constants
    Private Shared strSettingsName As String
    ''' <summary>
    ''' Both the Settings and SettingsUser pairs are filled from the same columns 1 and 2 of the
    ''' user settings file's Information table.
    ''' </summary>
    Private Shared strSettingsVersion As String
    Private Shared strSettingsUserName As String
    Private Shared strSettingsUserVersion As String

#End Region

#Region "DailyGuide And Date Variables"

    ''' <summary>
    ''' dateMin and dateMax are the earliest and latest dates in DailyGuide. dateSelected is the
    ''' date whose verse list is loaded.
    ''' </summary>
    Public Shared dateMax, dateMin, dateSelected As Date
    ''' <summary>
    ''' LoadInitialReadingAndTheme keeps calling SelectDate and ReadVerseList until this is True.
    ''' </summary>
    Private dateFound As Boolean
    Private dateToday As Date
    Private dateLastTick As Date = Now

#End Region

#Region "Bible Data Variables"

    ''' <summary>
    ''' nBible indexes Bible(), which is filled from 1 to nBibleMax. nBibleInstalled counts the
    ''' entries whose database opened and had an Information row.
    ''' </summary>
    Public Shared nBible As Integer     ' Bible selection number
    Public Shared nBibleMax As Integer
    Public Shared nBibleInstalled As Integer
    Private Theme As ThemeSettings
    Public Shared nTheme As Integer

#End Region

#Region "Reading Variables"

    ''' <summary>
    ''' strReading is a reading code, with "GR" as the fallback. strVerseList is filled by
    ''' SelectVerseList, and when it is empty the current reading has no verses.
    ''' </summary>
    Private strReading As String
    Private strVerseList As String
    Private DayEventIsShown As Boolean

#End Region

#Region "Reading Icon and Menus"

    ''' <summary>
    ''' Tray icon context menu. It shows the show item, the hide item, a separator and the exit
    ''' item.
    ''' </summary>
    Public cmReadingIcon As ContextMenu
    Private cmShowReading As MenuItem
    Private cmHideReading As MenuItem
    Private cmCloseReading As MenuItem
    Private cmAboutReading As MenuItem

#End Region

#Region "BiblePassword Variables"

    ''' <summary>
    ''' Indexed from 1 to 20 and left unused at 0. Entry i is the database password for Bible(i), so
    ''' it pairs with the i-th row read from BibleList.
    ''' </summary>
    Private strBiblePw() As String
    ''' <summary>
    ''' Tells a real exit apart from a window close. formReadings_Closing only lets the close
    ''' proceed when this is True or the session is ending.
    ''' </summary>
    Private ExitClicked As Boolean

#End Region

#Region "Paths and Filenames"

    ' Data path for bible files varies after installation
    ' All other path and data files are constant with installation.

#End Region

#Region "Initialize Readings"

    ''' <summary>
    ''' The order is required. InitializeProjDataVariables must fill nBibleMax and the filenames
    ''' before InitializeBibleVariables opens each file. FilenameFound must be known before
    ''' ReadSettingsStartUp picks a default bible. The defaults must exist before
    ''' LoadInitialReadingAndTheme applies them.
    ''' </summary>
    Private Sub InitializeReadings()

        ' Runs before any file is touched, so a second copy ends before reading or copying data.
        CheckPreviousInstance()

        CheckKeyPathsAndFiles() 'quits program if key paths and files fail

        ' The bar advances after each step. Refresh forces a repaint because the steps run
        ' synchronously on the UI thread.
        Dim ProgBar As New formProgressBar
        With ProgBar
            .Text = "Loading Daily Readings"
            .Label1.Enabled = False
            .Label1.Visible = False
            .ProgressBar1.Value = 0
            .Show()

            InitializeContextMenusAndVariables()
            .ProgressBar1.Value = 20
            .Refresh()

            InitializeProjDataVariables()
            .ProgressBar1.Value = 40
            .Refresh()

            InitializeBibleVariables()
            .ProgressBar1.Value = 60
            .Refresh()

            InitializeHelpFiles()
            .ProgressBar1.Value = 70
            .Refresh()

            InitializeFormProperties()
            .ProgressBar1.Value = 80
            .Refresh()

            ReadSettingsStartUp()
            .ProgressBar1.Value = 90
            .Refresh()

            LoadInitialReadingAndTheme()
            .ProgressBar1.Value = 100
            .Refresh()
            .Dispose()
        End With
    End Sub

    Private Sub CheckPreviousInstance()
        ' End stops the process at once, so nothing after this check runs for a duplicate copy.
        If PrevInstance() Then
            MsgBox( _
               "The Holy Bible Project application is already running in this workstation.  " + vbCrLf + _
               "Please activate it by double-clicking its icon in the taskbar.", MsgBoxStyle.Exclamation, _
               "Previous Instance")
            End
        End If
    End Sub

    ''' <summary>
    ''' The array returned includes the current process, so an upper bound above 0 means at least
    ''' two processes share this name. For example, one other copy gives a length of 2 and UBound 1,
    ''' which is True. Running alone gives UBound 0, which is False.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        PrevInstance = UBound(System.Diagnostics.Process.GetProcessesByName _
        (System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0
    End Function

    Private Sub CheckKeyPathsAndFiles()
        ' When the check fails, the form is closed and End then terminates the whole process.
        If Not ValidateKeyPathsAndFiles() Then
            MsgBox( _
               "Error on installation paths and key files!" + vbCrLf + vbCrLf + _
               "Please UNINSTALL and then REINSTALL the Holy Bible Project software from a valid Installation CD or setup file. " + vbCrLf + vbCrLf + _
               "The program will now close.", MsgBoxStyle.Critical, _
               "Initialize Variables")
            Me.Close()
            End
        End If
    End Sub

    Private Sub InitializeContextMenusAndVariables()
        ' The tray menu is built and the context menu handlers are joined before the passwords are
        ' stored.
        CreateIconMenuStructure()
        AddHandlerForContextMenus()

        'install bible reference password values
        strBiblePw(1) = "<BIBLE_DB_PASSWORD_01>"
        strBiblePw(2) = "<BIBLE_DB_PASSWORD_02>"
        strBiblePw(3) = "<BIBLE_DB_PASSWORD_03>"
        strBiblePw(4) = "<BIBLE_DB_PASSWORD_04>"
        strBiblePw(5) = "<BIBLE_DB_PASSWORD_05>"
        strBiblePw(6) = "<BIBLE_DB_PASSWORD_06>"
        strBiblePw(7) = "<BIBLE_DB_PASSWORD_07>"
        strBiblePw(8) = "<BIBLE_DB_PASSWORD_08>"
        strBiblePw(9) = "<BIBLE_DB_PASSWORD_09>"
        strBiblePw(10) = "<BIBLE_DB_PASSWORD_10>"
        strBiblePw(11) = "<BIBLE_DB_PASSWORD_11>"
        strBiblePw(12) = "<BIBLE_DB_PASSWORD_12>"
        strBiblePw(13) = "<BIBLE_DB_PASSWORD_13>"
        strBiblePw(14) = "<BIBLE_DB_PASSWORD_14>"
        strBiblePw(15) = "<BIBLE_DB_PASSWORD_15>"
        strBiblePw(16) = "<BIBLE_DB_PASSWORD_16>"
        strBiblePw(17) = "<BIBLE_DB_PASSWORD_17>"
        strBiblePw(18) = "<BIBLE_DB_PASSWORD_18>"
        strBiblePw(19) = "<BIBLE_DB_PASSWORD_19>"
        strBiblePw(20) = "<BIBLE_DB_PASSWORD_20>"
    End Sub

    ''' <summary>
    ''' Opens the project data file read-only and runs three queries. Each empty table adds a line
    ''' to MsgBoxText and sets FoundError, so all missing parts are reported in one message. Any
    ''' exception is reported with its source, and the process ends in both cases.
    ''' </summary>
    Private Sub InitializeProjDataVariables()
        Dim FoundError As Boolean = False
        Dim MsgBoxText As String = ""
        Try
            Dim i As Integer
            Dim strPath As String = strProjDataPathFilename
            Dim dbConnection As OleDbConnection
            Dim strConnectionString As String

            strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                + "User ID=Admin;" _
                                + "Data Source=" + strPath _
                                + ";Mode=Read" _
                                + ";Jet OLEDB:Database Password=<PROJECT_DATA_PASSWORD>"
            dbConnection = New OleDbConnection(strConnectionString)

            dbConnection.Open()

            Dim strSelectProj As String = "SELECT * FROM Information"
            Dim cmdSelectProj As OleDbCommand = New OleDbCommand(strSelectProj, dbConnection)
            Dim drSelectProj As OleDbDataReader = cmdSelectProj.ExecuteReader()
            If drSelectProj.HasRows Then
                While drSelectProj.Read()
                    strProjectDataName = drSelectProj.GetValue(1).ToString
                    strProjectDataVersion = drSelectProj.GetValue(2).ToString
                    ' ToLongDateString is called late-bound on the Object value, so a non-date
                    ' column throws here and lands in the Catch block.
                    strProjectDataVersionDate = drSelectProj.GetValue(3).tolongdatestring
                End While
            Else
                MsgBoxText &= "No version information data." + vbCrLf
                FoundError = True
            End If
            drSelectProj.Close()

            Dim strSelectBibleList As String = "SELECT * FROM BibleList"
            Dim cmdSelectBibleList As OleDbCommand = New OleDbCommand(strSelectBibleList, dbConnection)
            Dim drSelectBibleList As OleDbDataReader = cmdSelectBibleList.ExecuteReader()
            If drSelectBibleList.HasRows Then
                While drSelectBibleList.Read()
                    ' i starts at 0, so the first row fills Bible(1). Three rows fill Bible(1) to
                    ' Bible(3) and set nBibleMax to 3.
                    i += 1
                    ' Columns are read by position: 0 ID, 1 Code, 2 NameAbbrev, 3 NameComplete, 4
                    ' Edition, 5 Filename.
                    Bible(i).ID = drSelectBibleList.GetValue(0).ToString
                    Bible(i).Code = drSelectBibleList.GetValue(1).ToString
                    Bible(i).NameAbbrev = drSelectBibleList.GetValue(2).ToString
                    Bible(i).NameComplete = drSelectBibleList.GetValue(3).ToString
                    Bible(i).Edition = drSelectBibleList.GetValue(4).ToString
                    Bible(i).Filename = drSelectBibleList.GetValue(5).ToString
                End While
                nBibleMax = i
            Else
                MsgBoxText &= "No bibles listed." + vbCrLf
                FoundError = True
            End If
            drSelectBibleList.Close()

            Dim strSelectDates As String = "SELECT Date FROM DailyGuide"
            Dim cmdSelectDates As OleDbCommand = New OleDbCommand(strSelectDates, dbConnection)
            Dim drSelectDates As OleDbDataReader = cmdSelectDates.ExecuteReader()
            ' The first row seeds both bounds, so the later comparisons start from a real value
            ' and not the Date default. Day values read in the order 5, 2, 9 give a minimum of 2
            ' and a maximum of 9.
            Dim IsFirstDate As Boolean = True
            If drSelectDates.HasRows Then
                While drSelectDates.Read()
                    If IsFirstDate Then
                        dateMin = drSelectDates.GetValue(0)
                        dateMax = drSelectDates.GetValue(0)
                        IsFirstDate = False
                    End If
                    If drSelectDates.GetValue(0) < dateMin Then dateMin = drSelectDates.GetValue(0)
                    If drSelectDates.GetValue(0) > dateMax Then dateMax = drSelectDates.GetValue(0)
                End While
            Else
                MsgBoxText &= "No dates available in the daily guide." + vbCrLf
                FoundError = True
            End If
            drSelectDates.Close()

            dbConnection.Close()
            dbConnection.Dispose()

            ' This is checked only after all three readers and the connection are closed, so the
            ' message lists every missing part at once.
            If FoundError Then
                MsgBox(MsgBoxText + vbCrLf + vbCrLf + _
                       "Please UNINSTALL and then REINSTALL the Holy Bible Project " + _
                       "software from a valid Installation CD or setup file. You may download the latest " + _
                       "HBPSetup File at " + strInternetAddress.ToLower + vbCrLf + vbCrLf + _
                       "The program will now close.", MsgBoxStyle.Critical, "Initialize Project Data Variables")
                Me.Close()
                End
            End If
        Catch ex As Exception
            MsgBox(ex.Source + vbCrLf + ex.Message + vbCrLf + vbCrLf + _
                   "Please UNINSTALL and then REINSTALL the Holy Bible Project " + _
                   "software from a valid Installation CD or setup file.  You may download the latest " + _
                   "HBPSetup File at " + strInternetAddress.ToLower + vbCrLf + vbCrLf + _
                   "The program will now close.", MsgBoxStyle.Critical, _
                   "Initialize Project Data Variables")
            Me.Close()
            End
        End Try
    End Sub

    ''' <summary>
    ''' For each listed bible, the sub opens strBibleDataPath plus its filename with its password
    ''' and reads the Information row. Any failure, such as a missing file or a wrong password,
    ''' leaves FilenameFound False and moves on to the next bible. When no bible is found, the
    ''' process ends.
    ''' </summary>
    Private Sub InitializeBibleVariables()
        Dim i As Integer
        nBibleInstalled = 0

        For i = 1 To nBibleMax
            ' Reset first, so a bible whose open or query throws stays marked not found.
            Bible(i).FilenameFound = False
            Dim dbConnection As OleDbConnection = Nothing
            Try
                Dim strPath As String = strBibleDataPath + Bible(i).Filename
                Dim strConnectionString As String

                strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                    + "User ID=Admin;" _
                                    + "Data Source=" + strPath _
                                    + ";Mode=Read" _
                                    + ";Jet OLEDB:Database Password=" + strBiblePw(i)
                dbConnection = New OleDbConnection(strConnectionString)
                dbConnection.Open()

                Dim strSelect As String
                strSelect = "SELECT Version, VersionDate, Copyright, OtherInformation" + " FROM Information"

                Dim cmdSelect As OleDbCommand = New OleDbCommand(strSelect, dbConnection)
                Dim drSelect As OleDbDataReader = cmdSelect.ExecuteReader()
                If drSelect.HasRows Then
                    While drSelect.Read()
                        Bible(i).Version = drSelect.GetValue(0).ToString
                        ' Converting to a long date string and back through CDate drops the time
                        ' of day. The round trip relies on the current culture parsing its own
                        ' format.
                        Bible(i).Versiondate = CDate(drSelect.GetValue(1).ToLongDateString)
                        Bible(i).Copyright = drSelect.GetValue(2).ToString
                        Bible(i).OtherInformation = drSelect.GetValue(3).ToString
                        Bible(i).FilenameFound = True
                    End While
                End If
                drSelect.Close()

                dbConnection.Close()
                dbConnection.Dispose()

                ' Only bibles that yielded an Information row are counted.
                If Bible(i).FilenameFound Then nBibleInstalled += 1

            Catch ex As Exception
                ' An exception skips the Close and Dispose above, so the connection is disposed
                ' here instead.
                If Not (dbConnection Is Nothing) Then dbConnection.Dispose()
            End Try
        Next

        If nBibleInstalled = 0 Then
            MsgBox("No bible reference installed." + vbCrLf + vbCrLf + _
                   "It is recommended that you download bible references from the Holy Bible Project website at " + strInternetAddress.ToLower + ", or you may UNINSTALL and then REINSTALL the Holy Bible Project software from a valid Installation CD or setup file. " + vbCrLf + vbCrLf + _
                   "The program will now close.", MsgBoxStyle.Critical, _
                   "Initialize Bible Database Files")
            Me.Close()
            End
        End If
        ' Called after every FilenameFound is known, so it sees which bibles are usable.
        CheckMenuBible()
    End Sub

    Private Sub InitializeHelpFiles()
        CheckHelpRdgsFile()
        CheckHelpProjFile()
        CheckPSupportFile()
        CheckEULAFile()
    End Sub

    ''' <summary>
    ''' Runs after the settings steps set nothing yet. It uses whatever nStdSize holds at this
    ''' point.
    ''' </summary>
    Private Sub InitializeFormProperties()
        'get default form size using percentage of screen
        nMaxWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        nMaxHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        nStdWidth = CInt(nMaxWidth * nStdSize / 100)
        nStdHeight = CInt(nMaxHeight * nStdSize / 100)
    End Sub

    ''' <summary>
    ''' Copies the default settings to the user file if that file is missing, then reads the user
    ''' file's Information and StartUp tables. Only the first StartUp row is used, and an empty
    ''' table gives built-in defaults. Any exception disables the settings controls, warns the user
    ''' and falls back to defaults, but it leaves the Activate options as they are.
    ''' </summary>
    Private Sub ReadSettingsStartUp()
        ''read setting information from the current system user file SettingsUser.mdb
        ''if file is not found then write the user setting file from the original settings.mdb file in the project data directory and default information.
        Dim i As Integer
        If Not System.IO.File.Exists(strSettingsUserPathFilename) Then
            CopySettingsToSettingsUser()
        End If
        Dim dbConnection As OleDbConnection = Nothing
        Try
            Dim strPath As String = strSettingsUserPathFilename
            Dim oleDbAdapter As OleDbDataAdapter = New OleDbDataAdapter
            Dim dSetReadEnt As DataSet = New DataSet
            Dim strConnectionString As String
            Dim cbSelect As OleDbCommandBuilder = New OleDbCommandBuilder(oleDbAdapter)
            Dim cmdSelect As OleDbCommand

            strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                + "User ID=Admin;" _
                                + "Data Source=" + strPath _
                                + ";Mode=Read" _
                                + ";Jet OLEDB:Database Password=<SETTINGS_PASSWORD>"
            dbConnection = New OleDbConnection(strConnectionString)


            '  check if file is compatible with this version of the program
            dbConnection.Open()

            'check file information
            Dim strSelectSettingsInfo As String = "SELECT * FROM Information"
            Dim cmdSelectSettingsInfo As OleDbCommand = New OleDbCommand(strSelectSettingsInfo, dbConnection)
            Dim drSelectSettingsInfo As OleDbDataReader = cmdSelectSettingsInfo.ExecuteReader()
            If drSelectSettingsInfo.HasRows Then
                While drSelectSettingsInfo.Read()
                    strSettingsUserName = drSelectSettingsInfo.GetValue(1).ToString
                    strSettingsUserVersion = drSelectSettingsInfo.GetValue(2).ToString
                    ' The same columns feed both pairs, so after a successful read the name and
                    ' version pairs are equal.
                    strSettingsName = drSelectSettingsInfo.GetValue(1).ToString
                    strSettingsVersion = drSelectSettingsInfo.GetValue(2).ToString
                End While
            Else
                ' Only the user pair is cleared. strSettingsName and strSettingsVersion keep any
                ' earlier values.
                strSettingsUserName = ""
                strSettingsUserVersion = ""
            End If
            drSelectSettingsInfo.Close()

            'check data values
            cmdSelect = dbConnection.CreateCommand
            cmdSelect.CommandText = "SELECT * FROM StartUp"
            oleDbAdapter.SelectCommand = cmdSelect
            ' The connection is already open, so Fill leaves it open, and it is closed on the next
            ' line.
            oleDbAdapter.Fill(dSetReadEnt, "dtStartUp")
            dbConnection.Close()

            If dSetReadEnt.Tables("dtStartUp").Rows.Count = 0 Then
                Default_nTheme = 1
                ' When this runs after InitializeBibleVariables, at least one bible is found,
                ' because that step ends the program otherwise. The loop therefore picks the
                ' lowest found index.
                For i = 1 To nBibleMax
                    If Bible(i).FilenameFound Then
                        Default_nBible = i
                        Exit For
                    End If
                Next
                ' "GR" is the general reading code that LoadInitialReadingAndTheme also falls back
                ' to.
                Default_strReading = "GR"
                Default_ViewVerseNumbers = True
                Default_FormStyle = "standard"
                Default_WindowSize = "normal"
                Default_ViewMainMenu = True
                Default_ViewToolBar = True
                Default_ViewStatusBar = True
                Default_DayEventIsShown = True
                ActivateAtStartUp = True
                ActivateDailyTime = False
                ActivateManually = False
                ActivateTime = Today

            Else
                ' Each Item is an Object converted implicitly. A null or wrongly typed column
                ' throws and goes to the Catch fallback.
                Default_nTheme = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_nTheme")
                Default_nBible = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_nBible")

                ' A stored index of a bible that failed to open is replaced by the first found
                ' one. An index outside the array throws and is handled in the Catch block.
                If Not Bible(Default_nBible).FilenameFound Then
                    For i = 1 To nBibleMax
                        If Bible(i).FilenameFound Then
                            Default_nBible = i
                            Exit For
                        End If
                    Next
                End If

                Default_strReading = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_strReading")
                Default_ViewVerseNumbers = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_ViewVerseNumbers")
                Default_DayEventIsShown = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_DayEventIsShown")
                Default_FormStyle = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_FormStyle")
                Default_WindowSize = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_WindowSize")
                Default_ViewMainMenu = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_ViewMainMenu")
                Default_ViewToolBar = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_ViewToolBar")
                Default_ViewStatusBar = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("Default_ViewStatusBar")

                ActivateAtStartUp = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("ActivateAtStartUp")
                ActivateDailyTime = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("ActivateDailyTime")
                ActivateManually = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("ActivateManually")
                ' Only the hour and minute of this value matter to ActivateStartUpOption and
                ' formReadings_Closing.
                ActivateTime = dSetReadEnt.Tables("dtStartUp").Rows(0).Item("ActivateTime")
            End If

            dbConnection.Dispose()
            oleDbAdapter.Dispose()
            dSetReadEnt.Dispose()
        Catch ex As Exception
            If Not (dbConnection Is Nothing) Then dbConnection.Dispose()
            ' With this False, ActivateStartUpOption shows the readings without looking at the
            ' Activate options.
            ValidSettingsUserFile = False
            UpdateSettingsRelatedControls()

            MsgBox(ex.Source + vbCrLf + _
                   ex.Message + vbCrLf + vbCrLf + _
                   "Start-Up Options, Theme and other settings related controls were disabled." + vbCrLf + vbCrLf + _
                   "Run the Data Integrity Check in the Tools Menu to fix this error.", MsgBoxStyle.Critical, _
                   "Initialize Settings Start-up")
            Default_nTheme = 1
            For i = 1 To nBibleMax
                If Bible(i).FilenameFound Then
                    Default_nBible = i
                    Exit For
                End If
            Next
            Default_strReading = "GR"
            Default_ViewVerseNumbers = True
            Default_DayEventIsShown = True
            Default_FormStyle = "standard"
            Default_WindowSize = "normal"
            Default_ViewMainMenu = True
            Default_ViewToolBar = True
            Default_ViewStatusBar = True
        End Try
    End Sub

    ''' <summary>
    ''' Selects the default bible, finds a date present in the guide, chooses the reading and its
    ''' verses, renders everything, and then applies the day event, verse number and theme defaults.
    ''' </summary>
    Private Sub LoadInitialReadingAndTheme()
        nBible = Default_nBible  'index value of the BibleList array variable.
        SelectBible(nBible)
        'get current date
        dateToday = Today.Date
        dateSelected = Today.Date
        ' If today is missing from the guide, the loop asks for another date through SelectDate
        ' until ReadVerseList finds one. It shows a message after each miss.
        ReadVerseList(dateSelected)
        Do Until dateFound = True
            SelectDate()
            ReadVerseList(dateSelected)
            If Not dateFound Then MsgBox("Selected date not found in the Daily Reading Guide.", MsgBoxStyle.OkOnly, "Select Date")
        Loop
        'default reading is set to the general Bible reading
        strReading = Default_strReading
        SelectVerseList(strReading)

        '        trap error in assigning a default reading
        If strReading <> "GR" And Len(strVerseList) = 0 Then
            strReading = "GR"
            SelectVerseList(strReading)
        End If
        ReadVerseNarration(strVerseList)
        DisplayTitleAndFooter()
        DisplayDate()
        DisplayReadingAndVerseList()
        DisplayBibleRef()
        ' The flag is set to the opposite of the default just before ChangeViewDayEvent. The verse
        ' number flag below uses the same pattern.
        DayEventIsShown = Not Default_DayEventIsShown
        ChangeViewDayEvent()
        viewVerseNumbers = Not Default_ViewVerseNumbers
        ChangeViewVerseNumbers()
        nTheme = Default_nTheme
        SelectTheme(nTheme)
    End Sub

    ''' <summary>
    ''' Applies the saved form style on the first activation. "simple" sets every view flag True and
    ''' calls ChangeViewForm. "standard" places the window by Default_WindowSize, sizes the
    ''' narration box, then sets the menu, toolbar and status bar. An unmatched style or window size
    ''' leaves that part unchanged.
    ''' </summary>
    Private Sub FormatFormToDefaultViews()

        Select Case Default_FormStyle

            Case "simple"
                viewStandardForm = True
                viewMainMenu = True
                viewToolBar = True
                viewStatusBar = True
                ChangeViewForm()

            Case "standard"
                viewStandardForm = True

                Select Case Default_WindowSize

                    Case "normal"
                        WindowCenter()

                    Case "horizontal"
                        WindowHorizontal()

                    Case "vertical"
                        WindowVertical()

                    ' Only the maximize case shows the form before acting on the window.
                    Case "maximize"
                        Me.Show()
                        WindowMaximize()

                End Select
                SetNarrationBoxSize()

                ' Both branches call the same sub. Only the flag preset differs: a True default
                ' presets False, and the reverse. The two bars below follow the same pattern.
                If Default_ViewMainMenu Then
                    viewMainMenu = False
                    ChangeViewMainMenu()
                Else
                    viewMainMenu = True
                    ChangeViewMainMenu()
                End If

                If Default_ViewToolBar Then
                    viewToolBar = False
                    ChangeViewToolbars()
                Else
                    viewToolBar = True
                    ChangeViewToolbars()
                End If

                If Default_ViewStatusBar Then
                    viewStatusBar = False
                    ChangeViewStatusBar()
                Else
                    viewStatusBar = True
                    ChangeViewStatusBar()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' CreateIconMenuStructure left the tray icon hidden, so it appears only once the form loads.
    ''' </summary>
    Private Sub formReadings_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load
        'display reading icon on system tray
        ReadingIcon.Visible = True
    End Sub

    Private Sub formReadings_Activated(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs once, on the first activation. The form is hidden first, the default views are
        ' applied, and then the start-up option may show it again.
        If FirstLoad Then
            FirstLoad = False
            HideReadings()
            FormatFormToDefaultViews()
            ActivateStartUpOption()
        End If
    End Sub

#End Region

#Region "Reading Icon and Menu Structure"

    ''' <summary>
    ''' Builds the tray icon from the icon file and attaches the menu. Its items run in the order
    ''' show, hide, separator, exit.
    ''' </summary>
    Private Sub CreateIconMenuStructure()
        'reading Icon
        ReadingIcon.Icon = New Icon(strReadingIconPathFilename)
        ReadingIcon.Text = strProductName
        ReadingIcon.ContextMenu = cmReadingIcon
        ReadingIcon.Visible = False

        'menu items
        cmShowReading.Text = strModuleName
        cmHideReading.Text = "Close Daily Readings"
        cmCloseReading.Text = "Exit " + strProductName

        'menu
        cmReadingIcon.MenuItems.Add(cmShowReading)
        cmReadingIcon.MenuItems.Add(cmHideReading)
        cmReadingIcon.MenuItems.Add("-")
        cmReadingIcon.MenuItems.Add(cmCloseReading)

        'add click event for menu items
        AddHandler cmShowReading.Click, AddressOf ReadingIcon_DoubleClick
        AddHandler cmHideReading.Click, AddressOf ReadingIcon_DoubleClick
        AddHandler cmCloseReading.Click, AddressOf MenuItemExit_Click
        AddHandler cmAboutReading.Click, AddressOf MenuItemHelpAbout_Click
    End Sub

    ''' <summary>
    ''' Shows or Hides the Daily Readings when the Tray Icon is double clicked
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReadingIcon_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ReadingIcon.DoubleClick
        If formReadingsIsHidden Then
            ShowReadings()
        Else
            HideReadings()
        End If
    End Sub

    ''' <summary>
    ''' Only the daily-time branch can leave the readings hidden. Every other path, including an
    ''' invalid settings file, shows them.
    ''' </summary>
    Private Sub ActivateStartUpOption()

        'This routine is activated only when the first instance of formReadings_Load occurs.

        'If settings file does not exist, view Readings On Load by default.
        If Not ValidSettingsUserFile Then
            ShowReadings()
            Exit Sub
        End If


        If ActivateAtStartUp Then
            ShowReadings()

        ElseIf ActivateDailyTime Then
            ' Compares minutes since midnight. For an ActivateTime of 14:30 (870) at 09:15 (555),
            ' 870 is greater than 555, so the readings stay hidden. At or after 14:30 they are
            ' shown.
            If ActivateTime.Hour * 60 + ActivateTime.Minute > Now.Hour * 60 + Now.Minute Then
                HideReadings()
            Else
                ShowReadings()
            End If

        ElseIf ActivateManually Then
            ShowReadings()

        Else 'all unassigned options is assumed to be manual. Turn on by default.
            ShowReadings()
        End If
    End Sub

    ''' <summary>
    ''' Enabled and Visible change together, so a hidden item cannot be clicked either.
    ''' </summary>
    Private Sub cmHideReadingIsEnabled(ByVal status As Boolean)
        If status Then
            cmHideReading.Enabled = True
            cmHideReading.Visible = True
        Else
            cmHideReading.Enabled = False
            cmHideReading.Visible = False
        End If
    End Sub
    Private Sub cmShowReadingIsEnabled(ByVal Status As Boolean)
        If Status Then
            cmShowReading.Enabled = True
            cmShowReading.Visible = True
        Else
            cmShowReading.Enabled = False
            cmShowReading.Visible = False
        End If
    End Sub

    Private Sub AddHandlerForContextMenus()

        ''Readings ContextMenuReadings
        ''select all and copy
        AddHandler cmItemSelectAllandCopy.Click, AddressOf MenuItemSelectAllCopy_Click
        ''view verse number
        AddHandler cmItemVerseNumbers.Click, AddressOf MenuItemViewVerseNumber_Click
        ''toolbar/menu options
        AddHandler cmItemMainMenu.Click, AddressOf btnViewMainMenu_Click
        AddHandler cmItemToolBars.Click, AddressOf MenuItemViewToolBars_Click
        AddHandler cmItemStatusBar.Click, AddressOf MenuItemViewStatusBar_Click
        ''window size options
        AddHandler cmItemWindowNormal.Click, AddressOf MenuItemWindowSize_Click
        ' All three window size items share one handler, which has to tell them apart by sender.
        ' The three font color items below work the same way.
        AddHandler cmItemWindowHorizontal.Click, AddressOf MenuItemWindowSize_Click
        AddHandler cmItemWindowVertical.Click, AddressOf MenuItemWindowSize_Click
        ' view options
        AddHandler cmItemViewSimple.Click, AddressOf MenuItemViewSimple_Click
        ''help menu
        'view help for daily readings
        AddHandler cmItemHelpRdgs.Click, AddressOf MenuItemHelpDailyReadings_Click
        'view help for the Project
        AddHandler cmItemHelpProj.Click, AddressOf MenuItemHelpTheProject_Click
        'view help about information
        AddHandler cmItemHelpAbout.Click, AddressOf MenuItemHelpAbout_Click

        ' format options menu
        AddHandler cmItemFmtFont.Click, AddressOf MenuItemFmtFont_Click
        AddHandler cmItemFmtSubTitleColor.Click, AddressOf MenuItemFmtFontColor_Click
        AddHandler cmItemFmtDateColor.Click, AddressOf MenuItemFmtFontColor_Click
        AddHandler cmItemFmtVerseNarrationColor.Click, AddressOf MenuItemFmtFontColor_Click
        AddHandler cmItemFmtBackgroundColor.Click, AddressOf MenuItemFmtBackgroundColor_Click
        AddHandler cmItemFmtBackgroundTexture.Click, AddressOf MenuItemFmtBackgroundImage_Click
        ' format options for new background picture directory
        AddHandler cmItemFmtBackgroundPicture.Click, AddressOf MenuItemFmtBackgroundImage_Click
        AddHandler cmItemFmtThemeSave.Click, AddressOf MenuItemThemeSave_Click

        ContextMenuReadings.MenuItems.Add("-")
        ' The items of ContextMenuBars are merged in after the separator, so the readings context
        ' menu also carries the bar items. Mono merges unlinked copies that keep only the handlers
        ' joined so far, so the merge comes last, and the ChangeView subs set the copies' check
        ' marks and visibility as well.
        ContextMenuReadings.MergeMenu(ContextMenuBars)
    End Sub

#End Region

#Region "Exit Readings"

    ''' <summary>
    ''' Sets ExitClicked before Close so formReadings_Closing lets the close through and does not
    ''' just hide the form.
    ''' </summary>
    Private Sub ExitReadings()
        ExitClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' There are three paths. A session end saves and disposes without asking. A plain close
    ''' cancels and hides. An exit either saves and disposes or, when the daily view time is still
    ''' ahead today, asks first.
    ''' </summary>
    Private Sub formReadings_Closing(ByVal sender As Object, _
                                     ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancel the Closing event from propagating, so we can minimize the form.
        If systemEndSession Then
            SaveSettingsStartUp()
            Timer1.Dispose()
            ReadingIcon.Visible = False
            ReadingIcon.Dispose()

        Else
            If ExitClicked = False Then
                e.Cancel = True
                HideReadings()
                ExitClicked = False
            Else
                ' Uses the same minutes-since-midnight test as ActivateStartUpOption. The prompt
                ' appears only when the daily view time has not yet passed today and would
                ' otherwise be missed.
                If ActivateDailyTime And ActivateTime.Hour * 60 + ActivateTime.Minute > Now.Hour * 60 + Now.Minute Then
                    Dim strMsg As String = _
                    "You have set the Daily Readings viewing time at " + ActivateTime.ToShortTimeString + ".  " + _
                    "If you Exit now, Holy Bible Project will close and " + _
                    "the automatic view time will not function." + vbCrLf + vbCrLf + _
                    "Do you wish to confirm Exit and disregard the automatic view time?" + vbCrLf + vbCrLf + _
                    "Click on 'Yes' to confirm Exit, or" + vbCrLf + _
                    "Click on 'No' to hide Daily Reading to taskbar icon, and restore at " + ActivateTime.ToShortTimeString + "." + _
                    vbCrLf
                    Dim ResponseYNC As MsgBoxResult = MsgBox(strMsg, MsgBoxStyle.YesNoCancel, "Exit Daily Readings")

                    Select Case ResponseYNC
                        ' Cancel and No both stop the close and reset ExitClicked, so the next
                        ' close hides again. Only No also hides the form.
                        Case MsgBoxResult.Cancel  ' proceed
                            e.Cancel = True
                            ExitClicked = False

                        ' Yes saves the start-up settings and disposes the timer and tray icon,
                        ' then the close continues.
                        Case MsgBoxResult.Yes 'Save Settings
                            SaveSettingsStartUp()
                            Timer1.Dispose()
                            ReadingIcon.Visible = False
                            ReadingIcon.Dispose()

                        Case MsgBoxResult.No 'Hide Readings and Cancel termination
                            e.Cancel = True
                            HideReadings()
                            ExitClicked = False
                    End Select
                Else
                    ' Without a pending daily time, an exit saves the settings and removes the
                    ' tray icon before the form closes.
                    SaveSettingsStartUp()
                    Timer1.Dispose()
                    ReadingIcon.Visible = False
                    ReadingIcon.Dispose()
                End If
            End If
        End If
    End Sub

#End Region

End Class
