' Holds the shared file and folder locations used by the daily readings form and starts building
' that form. Every path is derived once, when the class is first used, from the folder the program
' runs in, except the per-user settings folder, which comes from the user's application data
' folder. The constructor fills in the product name, a three-part version, the header and footer
' text, and the tray icon and its context menu items. It then runs the designer layout and finally
' InitializeReadings, so those values are already set when both run. Dispose releases the
' designer's component container before the base form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Windows.Forms

Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region "Form Globals"

    ''' <summary>
    ''' Shared fields are initialized in the order written, so each path below can build on the ones
    ''' above it. Moving a line above a field it uses would concatenate Nothing, which &amp; treats
    ''' as an empty string, and the path would silently become relative.
    ''' </summary>
    Public Shared strInstallPath As String = Application.StartupPath & "\"
    Public Shared strHBPPath As String = strInstallPath
    Public Shared strGraphicsPath As String = strHBPPath & "graphics\"
    Public Shared strBibleDataPath As String = strHBPPath & "data\"
    Public Shared strBackgroundPath As String = strHBPPath & "background\"
    Public Shared strDRPath As String = strHBPPath
    Public Shared strSettingsPath As String = strHBPPath
    ''' <summary>
    ''' This is the only location not under the install folder: the current user's roaming
    ''' application data folder plus a product subfolder, so per-user settings live apart from the
    ''' program files.
    ''' </summary>
    Public Shared strSettingsUserPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Holy Bible Project\"
    Public Shared strHBPApplicationPathFilename As String = strHBPPath & "hbproj.exe"
    Public Shared strProjDataPathFilename As String = strHBPPath & "projdata.dat"
    Public Shared strSettingsPathFilename As String = strSettingsPath & "settings.dat"
    Public Shared strHelpRdgsPathFilename As String = strHBPPath & "helprdgs.chm"
    Public Shared strHelpProjPathFilename As String = strHBPPath & "helpproj.chm"
    Public Shared strPSupportPathFilename As String = strHBPPath & "psupport.chm"
    Public Shared strSettingsUserPathFilename As String = strSettingsUserPath & "settings.duo"
    Public Shared strHBPIconPathFilename As String = strGraphicsPath & "hbproj.ico"
    Public Shared strReadingIconPathFilename As String = strGraphicsPath & "reading.ico"
    Public Shared strEULAPathFilename As String = strHBPPath & "EULA_HBP.chm"

    ' Form Variable Declarations
    Public Shared FirstLoad As Boolean = True
    Public Shared ValidSettingsUserFile As Boolean = True
    ''' <summary>
    ''' The upper bound is 20, so the array has 21 slots, indices 0 through 20; strBiblePw in the
    ''' constructor is sized the same way.
    ''' </summary>
    Public Shared Bible(20) As HBPBibleCode

    ' Load and unload control variables.
    Private Shared systemEndSession As Boolean = False
    ''' <summary>
    ''' &amp;H11 is the value of the Windows WM_QUERYENDSESSION message, which is sent to windows
    ''' when the user logs off or the system shuts down.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Integer = &H11

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' Get the company name, product name, version, header and footer.
        strCompanyName = MyBase.CompanyName
        strProductName = MyBase.ProductName
        ' Mono's Control.ProductVersion is always "1.0.0.0", so the product version ("1.0.0") is read
        ' from the program file's version resource.
        Dim strFileProductVersion As String = Diagnostics.FileVersionInfo.GetVersionInfo(Me.GetType().Assembly.Location).ProductVersion
        strProductVersion = Microsoft.VisualBasic.Mid _
                             (strFileProductVersion, 1, strFileProductVersion.LastIndexOf("."))
        strHeader = strTitle
        strFooter = "Holy Bible Project: Daily Readings"

        nStdSize = 75

        ' Initialize the default form icon hidden flag.
        formReadingsIsHidden = False

        ' ReadingIcon is a WithEvents field, so assigning it here attaches any Handles-clause
        ' handlers in this class for the icon's events.
        ReadingIcon = New System.Windows.Forms.NotifyIcon()
        cmReadingIcon = New System.Windows.Forms.ContextMenu()
        cmShowReading = New System.Windows.Forms.MenuItem()
        cmHideReading = New System.Windows.Forms.MenuItem()
        cmCloseReading = New System.Windows.Forms.MenuItem()
        cmAboutReading = New System.Windows.Forms.MenuItem()
        ' Creates 21 entries, all Nothing, one for each slot of the Bible array.
        strBiblePw = New String(20) {}
        ExitClicked = False
        strNotes = "Readings in some countries and localities may vary depending on their national or diocesan liturgical calendars."

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeReadings()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; when it is False, the managed
        ' components are left alone and only the base class cleans up. The Nothing check covers a
        ' form whose component container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own window resources are released
        ' whether or not disposing is set.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Unlike the designer controls below, this field is Public, so code outside this class can
    ''' reach the tray icon directly.
    ''' </summary>
    Public WithEvents ReadingIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemView As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFormat As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTools As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSetDesktopBackground As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSetScreenSaver As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReadingFirst As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReadingPsalm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReadingSecond As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReadingGospel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtFont As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBibleSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDateSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewVerseNumber As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDayNext As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDayPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtSubTitleColor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtVerseNarrationColor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMusicActivate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMusicSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewToolBars As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewStatusBar As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These items are declared out of numeric order, so the number in each name, not its position
    ''' in this list, is what tells the items apart.
    ''' </summary>
    Friend WithEvents MenuItemBible18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible10M As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible7 As System.Windows.Forms.MenuItem
#End Region

End Class
