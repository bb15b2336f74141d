Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formReadings))
        Me.MainMenuReadings = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItemFile = New System.Windows.Forms.MenuItem
        Me.MenuItemSaveAs = New System.Windows.Forms.MenuItem
        Me.MenuItemSendTo = New System.Windows.Forms.MenuItem
        Me.MenuItemSendToMail = New System.Windows.Forms.MenuItem
        Me.MenuItemSendToMailAsAttachment = New System.Windows.Forms.MenuItem
        Me.MenuItemSendToFax = New System.Windows.Forms.MenuItem
        Me.MenuItem68 = New System.Windows.Forms.MenuItem
        Me.MenuItemEdit = New System.Windows.Forms.MenuItem
        Me.MenuItemUndo = New System.Windows.Forms.MenuItem
        Me.MenuItemRedo = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItemCopy = New System.Windows.Forms.MenuItem
        Me.MenuItemSelectAll = New System.Windows.Forms.MenuItem
        Me.MenuItemSelectAllCopy = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItemFind = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItemPageSetup = New System.Windows.Forms.MenuItem
        Me.MenuItemPrintPreview = New System.Windows.Forms.MenuItem
        Me.MenuItemPrint = New System.Windows.Forms.MenuItem
        Me.MenuItem70 = New System.Windows.Forms.MenuItem
        Me.MenuItemHide = New System.Windows.Forms.MenuItem
        Me.MenuItemShow = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItemBible = New System.Windows.Forms.MenuItem
        Me.MenuItemBibleNext = New System.Windows.Forms.MenuItem
        Me.MenuItemBibleSelect = New System.Windows.Forms.MenuItem
        Me.MenuItemBible1 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible2 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible3 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible4 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible5 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible6 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible7 = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible8 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible9M = New System.Windows.Forms.MenuItem
        Me.MenuItemBible18 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible9 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible10M = New System.Windows.Forms.MenuItem
        Me.MenuItemBible11 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible19 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible10 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible20 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible13 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible14 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible15 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible16 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible17 = New System.Windows.Forms.MenuItem
        Me.MenuItemBible12 = New System.Windows.Forms.MenuItem
        Me.MenuItemBibleInformation = New System.Windows.Forms.MenuItem
        Me.MenuItemDate = New System.Windows.Forms.MenuItem
        Me.MenuItemDateSelect = New System.Windows.Forms.MenuItem
        Me.MenuItemDayNext = New System.Windows.Forms.MenuItem
        Me.MenuItemDayPrevious = New System.Windows.Forms.MenuItem
        Me.MenuItemDateViewRange = New System.Windows.Forms.MenuItem
        Me.MenuItemReading = New System.Windows.Forms.MenuItem
        Me.MenuItemReadingFirst = New System.Windows.Forms.MenuItem
        Me.MenuItemReadingPsalm = New System.Windows.Forms.MenuItem
        Me.MenuItemReadingSecond = New System.Windows.Forms.MenuItem
        Me.MenuItemReadingGospel = New System.Windows.Forms.MenuItem
        Me.MenuItemView = New System.Windows.Forms.MenuItem
        Me.MenuItemViewDayEvent = New System.Windows.Forms.MenuItem
        Me.MenuItemViewVerseNumber = New System.Windows.Forms.MenuItem
        Me.MenuItem71 = New System.Windows.Forms.MenuItem
        Me.MenuItemViewToolBars = New System.Windows.Forms.MenuItem
        Me.MenuItemViewStatusBar = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItemWindowSize = New System.Windows.Forms.MenuItem
        Me.MenuItemWindowNormal = New System.Windows.Forms.MenuItem
        Me.MenuItemWindowHorizontal = New System.Windows.Forms.MenuItem
        Me.MenuItemWindowVertical = New System.Windows.Forms.MenuItem
        Me.MenuItemWindowMaximize = New System.Windows.Forms.MenuItem
        Me.MenuItemViewForm = New System.Windows.Forms.MenuItem
        Me.MenuItemFormat = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtFont = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSize = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeLargest = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeLarger = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeLarge = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeMedium = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeSmall = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeSmaller = New System.Windows.Forms.MenuItem
        Me.MenuItemTextSizeSmallest = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtForecolor = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtSubTitleColor = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtDateColor = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtVerseNarrationColor = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtBackground = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtBackgroundColor = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtBackgroundTexture = New System.Windows.Forms.MenuItem
        Me.MenuItemFmtBackgroundPicture = New System.Windows.Forms.MenuItem
        Me.MenuItem72 = New System.Windows.Forms.MenuItem
        Me.MenuItemThemeSave = New System.Windows.Forms.MenuItem
        Me.MenuItemThemeOpen = New System.Windows.Forms.MenuItem
        Me.MenuItemTools = New System.Windows.Forms.MenuItem
        Me.MenuItemMusicSelect = New System.Windows.Forms.MenuItem
        Me.MenuItemMusicActivate = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItemSetDesktopBackground = New System.Windows.Forms.MenuItem
        Me.MenuItemSetScreenSaver = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItemStartUpOptions = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItemDataCheck = New System.Windows.Forms.MenuItem
        Me.MenuItemHelp = New System.Windows.Forms.MenuItem
        Me.MenuItemHelpDailyReadings = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemEULA = New System.Windows.Forms.MenuItem
        Me.MenuItemHelpProductSupport = New System.Windows.Forms.MenuItem
        Me.MenuItemHelpTheProject = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItemHelpAbout = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelReadings = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnViewMainMenu = New System.Windows.Forms.Button
        Me.ToolBarWindowState = New System.Windows.Forms.ToolBar
        Me.ToolBarBtnViewForm = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnMinimize = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnHorizontal = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnVertical = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnCenter = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnRestore = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnMaximize = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnHide = New System.Windows.Forms.ToolBarButton
        Me.ImageListFormControls = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBarReadings = New System.Windows.Forms.StatusBar
        Me.ContextMenuBars = New System.Windows.Forms.ContextMenu
        Me.cmItemToolBars = New System.Windows.Forms.MenuItem
        Me.cmItemStatusBar = New System.Windows.Forms.MenuItem
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelBlank = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.ToolBarReadings = New System.Windows.Forms.ToolBar
        Me.ToolBarSaveAs = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSelectAllCopy = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBibles = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBibleInfo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBibleNext = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarDayPrevious = New System.Windows.Forms.ToolBarButton
        Me.ToolBarDateSelect = New System.Windows.Forms.ToolBarButton
        Me.ToolBarDayNext = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarReadingFirst = New System.Windows.Forms.ToolBarButton
        Me.ToolBarReadingPsalm = New System.Windows.Forms.ToolBarButton
        Me.ToolBarReadingSecond = New System.Windows.Forms.ToolBarButton
        Me.ToolBarReadingGospel = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarViewVerseNumber = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarTheme = New System.Windows.Forms.ToolBarButton
        Me.ToolBarThemeNext = New System.Windows.Forms.ToolBarButton
        Me.ToolBarFormat = New System.Windows.Forms.ToolBarButton
        Me.ContextMenuFormatSave = New System.Windows.Forms.ContextMenu
        Me.cmItemFmtFont = New System.Windows.Forms.MenuItem
        Me.cmItemFmtTextSize = New System.Windows.Forms.MenuItem
        Me.cmItemFmtForecolor = New System.Windows.Forms.MenuItem
        Me.cmItemFmtSubTitleColor = New System.Windows.Forms.MenuItem
        Me.cmItemFmtDateColor = New System.Windows.Forms.MenuItem
        Me.cmItemFmtVerseNarrationColor = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.cmItemFmtBackground = New System.Windows.Forms.MenuItem
        Me.cmItemFmtBackgroundColor = New System.Windows.Forms.MenuItem
        Me.cmItemFmtBackgroundTexture = New System.Windows.Forms.MenuItem
        Me.cmItemFmtBackgroundPicture = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.cmItemFmtThemeOpen = New System.Windows.Forms.MenuItem
        Me.cmItemFmtThemeSave = New System.Windows.Forms.MenuItem
        Me.ToolBarSeparator6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarTextSizeUp = New System.Windows.Forms.ToolBarButton
        Me.ToolBarTextSizeDown = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarWindowSizes = New System.Windows.Forms.ToolBarButton
        Me.ContextMenuWindowSizes = New System.Windows.Forms.ContextMenu
        Me.cmItemWindowNormal = New System.Windows.Forms.MenuItem
        Me.cmItemWindowHorizontal = New System.Windows.Forms.MenuItem
        Me.cmItemWindowVertical = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.cmItemViewSimple = New System.Windows.Forms.MenuItem
        Me.ToolBarSeparator8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarStartUpOptions = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtnHelp = New System.Windows.Forms.ToolBarButton
        Me.ContextMenuHelp = New System.Windows.Forms.ContextMenu
        Me.cmItemHelpRdgs = New System.Windows.Forms.MenuItem
        Me.cmItemHelpProj = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.cmItemHelpAbout = New System.Windows.Forms.MenuItem
        Me.ImageListToolBarButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelToolBars = New System.Windows.Forms.Panel
        Me.ContextMenuReadings = New System.Windows.Forms.ContextMenu
        Me.cmItemSelectAllandCopy = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.cmItemVerseNumbers = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.cmItemMainMenu = New System.Windows.Forms.MenuItem
        Me.PanelReadings.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelToolBars.SuspendLayout()
        Me.SuspendLayout()
        'MainMenuReadings
        Me.MainMenuReadings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFile, Me.MenuItemBible, Me.MenuItemDate, Me.MenuItemReading, Me.MenuItemView, Me.MenuItemFormat, Me.MenuItemTools, Me.MenuItemHelp})
        'MenuItemFile
        Me.MenuItemFile.Index = 0
        Me.MenuItemFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSaveAs, Me.MenuItemSendTo, Me.MenuItem68, Me.MenuItemEdit, Me.MenuItem23, Me.MenuItemPageSetup, Me.MenuItemPrintPreview, Me.MenuItemPrint, Me.MenuItem70, Me.MenuItemHide, Me.MenuItemShow, Me.MenuItem21, Me.MenuItemExit})
        Me.MenuItemFile.Text = "&File"
        'MenuItemSaveAs
        Me.MenuItemSaveAs.Index = 0
        Me.MenuItemSaveAs.Text = "&Save As"
        'MenuItemSendTo
        Me.MenuItemSendTo.Enabled = False
        Me.MenuItemSendTo.Index = 1
        Me.MenuItemSendTo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSendToMail, Me.MenuItemSendToMailAsAttachment, Me.MenuItemSendToFax})
        Me.MenuItemSendTo.Text = "Sen&d To"
        Me.MenuItemSendTo.Visible = False
        'MenuItemSendToMail
        Me.MenuItemSendToMail.Index = 0
        Me.MenuItemSendToMail.Text = "&Mail Recipient"
        Me.MenuItemSendToMail.Visible = False
        'MenuItemSendToMailAsAttachment
        Me.MenuItemSendToMailAsAttachment.Enabled = False
        Me.MenuItemSendToMailAsAttachment.Index = 1
        Me.MenuItemSendToMailAsAttachment.Text = "M&ail Recipient (As Attachment)"
        Me.MenuItemSendToMailAsAttachment.Visible = False
        'MenuItemSendToFax
        Me.MenuItemSendToFax.Enabled = False
        Me.MenuItemSendToFax.Index = 2
        Me.MenuItemSendToFax.Text = "&Fax Recipient"
        'MenuItem68
        Me.MenuItem68.Index = 2
        Me.MenuItem68.Text = "-"
        'MenuItemEdit
        Me.MenuItemEdit.Index = 3
        Me.MenuItemEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemUndo, Me.MenuItemRedo, Me.MenuItem10, Me.MenuItemCopy, Me.MenuItemSelectAll, Me.MenuItemSelectAllCopy, Me.MenuItem15, Me.MenuItemFind})
        Me.MenuItemEdit.Text = "Edit"
        'MenuItemUndo
        Me.MenuItemUndo.Enabled = False
        Me.MenuItemUndo.Index = 0
        Me.MenuItemUndo.Text = "&Undo"
        Me.MenuItemUndo.Visible = False
        'MenuItemRedo
        Me.MenuItemRedo.Enabled = False
        Me.MenuItemRedo.Index = 1
        Me.MenuItemRedo.Text = "&Redo"
        Me.MenuItemRedo.Visible = False
        'MenuItem10
        Me.MenuItem10.Enabled = False
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "-"
        Me.MenuItem10.Visible = False
        'MenuItemCopy
        Me.MenuItemCopy.Enabled = False
        Me.MenuItemCopy.Index = 3
        Me.MenuItemCopy.Text = "&Copy"
        Me.MenuItemCopy.Visible = False
        'MenuItemSelectAll
        Me.MenuItemSelectAll.Enabled = False
        Me.MenuItemSelectAll.Index = 4
        Me.MenuItemSelectAll.Text = "Select &All"
        Me.MenuItemSelectAll.Visible = False
        'MenuItemSelectAllCopy
        Me.MenuItemSelectAllCopy.Index = 5
        Me.MenuItemSelectAllCopy.Text = "&Select All and Copy"
        'MenuItem15
        Me.MenuItem15.Index = 6
        Me.MenuItem15.Text = "-"
        Me.MenuItem15.Visible = False
        'MenuItemFind
        Me.MenuItemFind.Enabled = False
        Me.MenuItemFind.Index = 7
        Me.MenuItemFind.Text = "&Find"
        Me.MenuItemFind.Visible = False
        'MenuItem23
        Me.MenuItem23.Index = 4
        Me.MenuItem23.Text = "-"
        'MenuItemPageSetup
        Me.MenuItemPageSetup.Enabled = False
        Me.MenuItemPageSetup.Index = 5
        Me.MenuItemPageSetup.Text = "Page Setup"
        Me.MenuItemPageSetup.Visible = False
        'MenuItemPrintPreview
        Me.MenuItemPrintPreview.Enabled = False
        Me.MenuItemPrintPreview.Index = 6
        Me.MenuItemPrintPreview.Text = "Print Preview"
        Me.MenuItemPrintPreview.Visible = False
        'MenuItemPrint
        Me.MenuItemPrint.Enabled = False
        Me.MenuItemPrint.Index = 7
        Me.MenuItemPrint.Text = "Print"
        Me.MenuItemPrint.Visible = False
        'MenuItem70
        Me.MenuItem70.Enabled = False
        Me.MenuItem70.Index = 8
        Me.MenuItem70.Text = "-"
        Me.MenuItem70.Visible = False
        'MenuItemHide
        Me.MenuItemHide.Index = 9
        Me.MenuItemHide.Text = "&Close"
        'MenuItemShow
        Me.MenuItemShow.Enabled = False
        Me.MenuItemShow.Index = 10
        Me.MenuItemShow.Text = "Sho&w"
        Me.MenuItemShow.Visible = False
        'MenuItem21
        Me.MenuItem21.Index = 11
        Me.MenuItem21.Text = "-"
        'MenuItemExit
        Me.MenuItemExit.Index = 12
        Me.MenuItemExit.Text = "E&xit Holy Bible Project"
        'MenuItemBible
        Me.MenuItemBible.Index = 1
        Me.MenuItemBible.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemBibleNext, Me.MenuItemBibleSelect, Me.MenuItemBibleInformation})
        Me.MenuItemBible.Text = "&Bible"
        'MenuItemBibleNext
        Me.MenuItemBibleNext.Enabled = False
        Me.MenuItemBibleNext.Index = 0
        Me.MenuItemBibleNext.Text = "&Next Bible"
        Me.MenuItemBibleNext.Visible = False
        'MenuItemBibleSelect
        Me.MenuItemBibleSelect.Index = 1
        Me.MenuItemBibleSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemBible1, Me.MenuItemBible2, Me.MenuItemBible3, Me.MenuItemBible4, Me.MenuItemBible5, Me.MenuItemBible6, Me.MenuItemBible7, Me.MenuItem67, Me.MenuItemBible8, Me.MenuItemBible9M, Me.MenuItemBible10M, Me.MenuItem59, Me.MenuItemBible13, Me.MenuItemBible14, Me.MenuItemBible15, Me.MenuItemBible16, Me.MenuItemBible17, Me.MenuItemBible12})
        Me.MenuItemBibleSelect.Text = "Select &Bible"
        'MenuItemBible1
        Me.MenuItemBible1.Index = 0
        Me.MenuItemBible1.Text = "&Douay-Rheims Bible"
        'MenuItemBible2
        Me.MenuItemBible2.Enabled = False
        Me.MenuItemBible2.Index = 1
        Me.MenuItemBible2.Text = "The Holy Bible Confraternity Edition"
        Me.MenuItemBible2.Visible = False
        'MenuItemBible3
        Me.MenuItemBible3.Enabled = False
        Me.MenuItemBible3.Index = 2
        Me.MenuItemBible3.Text = "Jerusalem Bible"
        Me.MenuItemBible3.Visible = False
        'MenuItemBible4
        Me.MenuItemBible4.Enabled = False
        Me.MenuItemBible4.Index = 3
        Me.MenuItemBible4.Text = "New Jerusalem Bible"
        'MenuItemBible5
        Me.MenuItemBible5.Enabled = False
        Me.MenuItemBible5.Index = 4
        Me.MenuItemBible5.Text = "New American Bible"
        'MenuItemBible6
        Me.MenuItemBible6.Enabled = False
        Me.MenuItemBible6.Index = 5
        Me.MenuItemBible6.Text = "Christian Community Bible"
        'MenuItemBible7
        Me.MenuItemBible7.Enabled = False
        Me.MenuItemBible7.Index = 6
        Me.MenuItemBible7.Text = "Navarre Bible"
        'MenuItem67
        Me.MenuItem67.Enabled = False
        Me.MenuItem67.Index = 7
        Me.MenuItem67.Text = "-"
        'MenuItemBible8
        Me.MenuItemBible8.Enabled = False
        Me.MenuItemBible8.Index = 8
        Me.MenuItemBible8.Text = "Good News Bible Today's English Version"
        'MenuItemBible9M
        Me.MenuItemBible9M.Index = 9
        Me.MenuItemBible9M.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemBible18, Me.MenuItemBible9})
        Me.MenuItemBible9M.Text = "Revised Standard Version"
        Me.MenuItemBible9M.Visible = False
        'MenuItemBible18
        Me.MenuItemBible18.Index = 0
        Me.MenuItemBible18.Text = "Standard Edition"
        'MenuItemBible9
        Me.MenuItemBible9.Index = 1
        Me.MenuItemBible9.Text = "RSV Catholic Edition"
        'MenuItemBible10M
        Me.MenuItemBible10M.Index = 10
        Me.MenuItemBible10M.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemBible11, Me.MenuItemBible19, Me.MenuItemBible10, Me.MenuItemBible20})
        Me.MenuItemBible10M.Text = "New Revised Standard Version"
        'MenuItemBible11
        Me.MenuItemBible11.Index = 0
        Me.MenuItemBible11.Text = "Standard Edition with Deuterocanonical"
        'MenuItemBible19
        Me.MenuItemBible19.Index = 1
        Me.MenuItemBible19.Text = "Standard Edition without Deuterocanonical"
        'MenuItemBible10
        Me.MenuItemBible10.Index = 2
        Me.MenuItemBible10.Text = "Catholic Edition"
        'MenuItemBible20
        Me.MenuItemBible20.Enabled = False
        Me.MenuItemBible20.Index = 3
        Me.MenuItemBible20.Text = "The Common Bible"
        Me.MenuItemBible20.Visible = False
        'MenuItem59
        Me.MenuItem59.Index = 11
        Me.MenuItem59.Text = "-"
        'MenuItemBible13
        Me.MenuItemBible13.Index = 12
        Me.MenuItemBible13.Text = "&King James Version"
        'MenuItemBible14
        Me.MenuItemBible14.Enabled = False
        Me.MenuItemBible14.Index = 13
        Me.MenuItemBible14.Text = "New King James Version"
        Me.MenuItemBible14.Visible = False
        'MenuItemBible15
        Me.MenuItemBible15.Index = 14
        Me.MenuItemBible15.Text = "&American Standard Bible"
        'MenuItemBible16
        Me.MenuItemBible16.Enabled = False
        Me.MenuItemBible16.Index = 15
        Me.MenuItemBible16.Text = "New American Standard Bible"
        Me.MenuItemBible16.Visible = False
        'MenuItemBible17
        Me.MenuItemBible17.Enabled = False
        Me.MenuItemBible17.Index = 16
        Me.MenuItemBible17.Text = "New International Version"
        'MenuItemBible12
        Me.MenuItemBible12.Enabled = False
        Me.MenuItemBible12.Index = 17
        Me.MenuItemBible12.Text = "(Reserved)"
        Me.MenuItemBible12.Visible = False
        'MenuItemBibleInformation
        Me.MenuItemBibleInformation.Index = 2
        Me.MenuItemBibleInformation.Text = "Bible &Information"
        'MenuItemDate
        Me.MenuItemDate.Index = 2
        Me.MenuItemDate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemDateSelect, Me.MenuItemDayNext, Me.MenuItemDayPrevious, Me.MenuItemDateViewRange})
        Me.MenuItemDate.Text = "&Date"
        'MenuItemDateSelect
        Me.MenuItemDateSelect.Index = 0
        Me.MenuItemDateSelect.Text = "Select &Date"
        'MenuItemDayNext
        Me.MenuItemDayNext.Index = 1
        Me.MenuItemDayNext.Text = "&Next Day"
        'MenuItemDayPrevious
        Me.MenuItemDayPrevious.Index = 2
        Me.MenuItemDayPrevious.Text = "&Previous Day"
        'MenuItemDateViewRange
        Me.MenuItemDateViewRange.Index = 3
        Me.MenuItemDateViewRange.Text = "View Date Range"
        'MenuItemReading
        Me.MenuItemReading.Index = 3
        Me.MenuItemReading.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemReadingFirst, Me.MenuItemReadingPsalm, Me.MenuItemReadingSecond, Me.MenuItemReadingGospel})
        Me.MenuItemReading.Text = "&Reading"
        'MenuItemReadingFirst
        Me.MenuItemReadingFirst.Index = 0
        Me.MenuItemReadingFirst.Text = "&First Reading"
        'MenuItemReadingPsalm
        Me.MenuItemReadingPsalm.Enabled = False
        Me.MenuItemReadingPsalm.Index = 1
        Me.MenuItemReadingPsalm.Text = "&Psalm"
        'MenuItemReadingSecond
        Me.MenuItemReadingSecond.Index = 2
        Me.MenuItemReadingSecond.Text = "&Second Reading"
        'MenuItemReadingGospel
        Me.MenuItemReadingGospel.Index = 3
        Me.MenuItemReadingGospel.Text = "&Gospel"
        'MenuItemView
        Me.MenuItemView.Index = 4
        Me.MenuItemView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemViewDayEvent, Me.MenuItemViewVerseNumber, Me.MenuItem71, Me.MenuItemViewToolBars, Me.MenuItemViewStatusBar, Me.MenuItem14, Me.MenuItemWindowSize, Me.MenuItemViewForm})
        Me.MenuItemView.Text = "&View"
        'MenuItemViewDayEvent
        Me.MenuItemViewDayEvent.Index = 0
        Me.MenuItemViewDayEvent.Text = "Show Reading Topic Or Day &Event"
        'MenuItemViewVerseNumber
        Me.MenuItemViewVerseNumber.Index = 1
        Me.MenuItemViewVerseNumber.Text = "Show &Verse Numbers"
        'MenuItem71
        Me.MenuItem71.Index = 2
        Me.MenuItem71.Text = "-"
        'MenuItemViewToolBars
        Me.MenuItemViewToolBars.Index = 3
        Me.MenuItemViewToolBars.Text = "Hide T&ool Bar"
        'MenuItemViewStatusBar
        Me.MenuItemViewStatusBar.Index = 4
        Me.MenuItemViewStatusBar.Text = "Hide Stat&us Bar"
        'MenuItem14
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Text = "-"
        'MenuItemWindowSize
        Me.MenuItemWindowSize.Index = 6
        Me.MenuItemWindowSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemWindowNormal, Me.MenuItemWindowHorizontal, Me.MenuItemWindowVertical, Me.MenuItemWindowMaximize})
        Me.MenuItemWindowSize.Text = "Window &Size"
        'MenuItemWindowNormal
        Me.MenuItemWindowNormal.Index = 0
        Me.MenuItemWindowNormal.Text = "&Normal Center"
        'MenuItemWindowHorizontal
        Me.MenuItemWindowHorizontal.Index = 1
        Me.MenuItemWindowHorizontal.Text = "&Horizontal Top"
        'MenuItemWindowVertical
        Me.MenuItemWindowVertical.Index = 2
        Me.MenuItemWindowVertical.Text = "&Vertical Left"
        'MenuItemWindowMaximize
        Me.MenuItemWindowMaximize.Index = 3
        Me.MenuItemWindowMaximize.Text = "&Maximize"
        'MenuItemViewForm
        Me.MenuItemViewForm.Index = 7
        Me.MenuItemViewForm.Text = "S&imple Flat Style"
        'MenuItemFormat
        Me.MenuItemFormat.Index = 5
        Me.MenuItemFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFmtFont, Me.MenuItemTextSize, Me.MenuItemFmtForecolor, Me.MenuItem7, Me.MenuItemFmtBackground, Me.MenuItem72, Me.MenuItemThemeSave, Me.MenuItemThemeOpen})
        Me.MenuItemFormat.Text = "F&ormat"
        'MenuItemFmtFont
        Me.MenuItemFmtFont.Index = 0
        Me.MenuItemFmtFont.Text = "&Font"
        'MenuItemTextSize
        Me.MenuItemTextSize.Index = 1
        Me.MenuItemTextSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemTextSizeLargest, Me.MenuItemTextSizeLarger, Me.MenuItemTextSizeLarge, Me.MenuItemTextSizeMedium, Me.MenuItemTextSizeSmall, Me.MenuItemTextSizeSmaller, Me.MenuItemTextSizeSmallest})
        Me.MenuItemTextSize.Text = "Text Si&ze"
        'MenuItemTextSizeLargest
        Me.MenuItemTextSizeLargest.Index = 0
        Me.MenuItemTextSizeLargest.Text = "Lar&gest"
        'MenuItemTextSizeLarger
        Me.MenuItemTextSizeLarger.Index = 1
        Me.MenuItemTextSizeLarger.Text = "L&arger"
        'MenuItemTextSizeLarge
        Me.MenuItemTextSizeLarge.Index = 2
        Me.MenuItemTextSizeLarge.Text = "&Large"
        'MenuItemTextSizeMedium
        Me.MenuItemTextSizeMedium.Index = 3
        Me.MenuItemTextSizeMedium.Text = "&Medium"
        'MenuItemTextSizeSmall
        Me.MenuItemTextSizeSmall.Index = 4
        Me.MenuItemTextSizeSmall.Text = "&Small"
        'MenuItemTextSizeSmaller
        Me.MenuItemTextSizeSmaller.Index = 5
        Me.MenuItemTextSizeSmaller.Text = "S&maller"
        'MenuItemTextSizeSmallest
        Me.MenuItemTextSizeSmallest.Index = 6
        Me.MenuItemTextSizeSmallest.Text = "Sma&llest"
        'MenuItemFmtForecolor
        Me.MenuItemFmtForecolor.Index = 2
        Me.MenuItemFmtForecolor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFmtSubTitleColor, Me.MenuItemFmtDateColor, Me.MenuItemFmtVerseNarrationColor})
        Me.MenuItemFmtForecolor.Text = "Text Fore&color"
        'MenuItemFmtSubTitleColor
        Me.MenuItemFmtSubTitleColor.Index = 0
        Me.MenuItemFmtSubTitleColor.Text = "Reading &Title"
        'MenuItemFmtDateColor
        Me.MenuItemFmtDateColor.Index = 1
        Me.MenuItemFmtDateColor.Text = "&Date"
        'MenuItemFmtVerseNarrationColor
        Me.MenuItemFmtVerseNarrationColor.Index = 2
        Me.MenuItemFmtVerseNarrationColor.Text = "Verse List and &Narration"
        'MenuItem7
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        'MenuItemFmtBackground
        Me.MenuItemFmtBackground.Index = 4
        Me.MenuItemFmtBackground.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFmtBackgroundColor, Me.MenuItemFmtBackgroundTexture, Me.MenuItemFmtBackgroundPicture})
        Me.MenuItemFmtBackground.Text = "Bac&kground"
        'MenuItemFmtBackgroundColor
        Me.MenuItemFmtBackgroundColor.Index = 0
        Me.MenuItemFmtBackgroundColor.Text = "&Color"
        'MenuItemFmtBackgroundTexture
        Me.MenuItemFmtBackgroundTexture.Index = 1
        Me.MenuItemFmtBackgroundTexture.Text = "&Texture"
        'MenuItemFmtBackgroundPicture
        Me.MenuItemFmtBackgroundPicture.Index = 2
        Me.MenuItemFmtBackgroundPicture.Text = "Picture or &Other Fill Effects"
        'MenuItem72
        Me.MenuItem72.Index = 5
        Me.MenuItem72.Text = "-"
        'MenuItemThemeSave
        Me.MenuItemThemeSave.Index = 6
        Me.MenuItemThemeSave.Text = "&Save Current Settings"
        'MenuItemThemeOpen
        Me.MenuItemThemeOpen.Index = 7
        Me.MenuItemThemeOpen.Text = "T&heme"
        'MenuItemTools
        Me.MenuItemTools.Index = 6
        Me.MenuItemTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemMusicSelect, Me.MenuItemMusicActivate, Me.MenuItem5, Me.MenuItemSetDesktopBackground, Me.MenuItemSetScreenSaver, Me.MenuItem2, Me.MenuItemStartUpOptions, Me.MenuItem4, Me.MenuItemDataCheck})
        Me.MenuItemTools.Text = "&Tools"
        'MenuItemMusicSelect
        Me.MenuItemMusicSelect.Enabled = False
        Me.MenuItemMusicSelect.Index = 0
        Me.MenuItemMusicSelect.Text = "Select Background &Music"
        Me.MenuItemMusicSelect.Visible = False
        'MenuItemMusicActivate
        Me.MenuItemMusicActivate.Enabled = False
        Me.MenuItemMusicActivate.Index = 1
        Me.MenuItemMusicActivate.Text = "&On/Off Background Music"
        Me.MenuItemMusicActivate.Visible = False
        'MenuItem5
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        Me.MenuItem5.Visible = False
        'MenuItemSetDesktopBackground
        Me.MenuItemSetDesktopBackground.Enabled = False
        Me.MenuItemSetDesktopBackground.Index = 3
        Me.MenuItemSetDesktopBackground.Text = "Set as &Desktop Background"
        Me.MenuItemSetDesktopBackground.Visible = False
        'MenuItemSetScreenSaver
        Me.MenuItemSetScreenSaver.Enabled = False
        Me.MenuItemSetScreenSaver.Index = 4
        Me.MenuItemSetScreenSaver.Text = "Set as Screen &Saver"
        Me.MenuItemSetScreenSaver.Visible = False
        'MenuItem2
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        Me.MenuItem2.Visible = False
        'MenuItemStartUpOptions
        Me.MenuItemStartUpOptions.Index = 6
        Me.MenuItemStartUpOptions.Text = "Start Up &Options"
        'MenuItem4
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        'MenuItemDataCheck
        Me.MenuItemDataCheck.Index = 8
        Me.MenuItemDataCheck.Text = "Data &Integrity Check"
        'MenuItemHelp
        Me.MenuItemHelp.Index = 7
        Me.MenuItemHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemHelpDailyReadings, Me.MenuItem1, Me.MenuItemEULA, Me.MenuItemHelpProductSupport, Me.MenuItemHelpTheProject, Me.MenuItem3, Me.MenuItemHelpAbout})
        Me.MenuItemHelp.Text = "&Help"
        'MenuItemHelpDailyReadings
        Me.MenuItemHelpDailyReadings.Index = 0
        Me.MenuItemHelpDailyReadings.Text = "Daily Readings &Help"
        'MenuItem1
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        'MenuItemEULA
        Me.MenuItemEULA.Index = 2
        Me.MenuItemEULA.Text = "License Agreement"
        'MenuItemHelpProductSupport
        Me.MenuItemHelpProductSupport.Index = 3
        Me.MenuItemHelpProductSupport.Text = "Product &Support"
        'MenuItemHelpTheProject
        Me.MenuItemHelpTheProject.Index = 4
        Me.MenuItemHelpTheProject.Text = "Help Us &Build The Project"
        'MenuItem3
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        'MenuItemHelpAbout
        Me.MenuItemHelpAbout.Index = 6
        Me.MenuItemHelpAbout.Text = "&About Holy Bible Project"
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Vivaldi", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Goldenrod
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label1.Location = New System.Drawing.Point(16, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(696, 50)
        Me.Label1.TabIndex = 1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label7.Location = New System.Drawing.Point(16, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(696, 32)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Label7 [Footer]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label6.Location = New System.Drawing.Point(16, 269)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(696, 33)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Label6 [BibleRef]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(696, 54)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Label4 [Header]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Verdana", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label3.Location = New System.Drawing.Point(16, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(696, 33)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Label 3 [DateDisplay]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Copperplate Gothic Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(696, 37)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2 [SubTitle]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'PanelReadings
        Me.PanelReadings.AutoScroll = True
        Me.PanelReadings.BackColor = System.Drawing.Color.Moccasin
        Me.PanelReadings.BackgroundImage = CType(resources.GetObject("PanelReadings.BackgroundImage"), System.Drawing.Image)
        Me.PanelReadings.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelReadings.Controls.Add(Me.Label6)
        Me.PanelReadings.Controls.Add(Me.Label5)
        Me.PanelReadings.Controls.Add(Me.Label4)
        Me.PanelReadings.Controls.Add(Me.Label8)
        Me.PanelReadings.Controls.Add(Me.Label7)
        Me.PanelReadings.Controls.Add(Me.Label3)
        Me.PanelReadings.Controls.Add(Me.Label2)
        Me.PanelReadings.Controls.Add(Me.Label1)
        Me.PanelReadings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelReadings.Location = New System.Drawing.Point(0, 24)
        Me.PanelReadings.Name = "PanelReadings"
        Me.PanelReadings.Padding = New System.Windows.Forms.Padding(16, 0, 16, 0)
        Me.PanelReadings.Size = New System.Drawing.Size(732, 387)
        Me.PanelReadings.TabIndex = 0
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(696, 62)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Label5 [Narration]"
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(696, 33)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Label8 [DayEvent]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'btnViewMainMenu
        Me.btnViewMainMenu.BackColor = System.Drawing.SystemColors.MenuBar
        Me.btnViewMainMenu.Enabled = False
        Me.btnViewMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewMainMenu.Location = New System.Drawing.Point(550, 0)
        Me.btnViewMainMenu.Name = "btnViewMainMenu"
        Me.btnViewMainMenu.Size = New System.Drawing.Size(24, 24)
        Me.btnViewMainMenu.TabIndex = 10
        Me.btnViewMainMenu.TabStop = False
        Me.btnViewMainMenu.Text = "Menu"
        Me.btnViewMainMenu.UseVisualStyleBackColor = False
        Me.btnViewMainMenu.Visible = False
        'ToolBarWindowState
        Me.ToolBarWindowState.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolBarWindowState.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarWindowState.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarBtnViewForm, Me.ToolBarBtnMinimize, Me.ToolBarBtnHorizontal, Me.ToolBarBtnVertical, Me.ToolBarBtnCenter, Me.ToolBarBtnRestore, Me.ToolBarBtnMaximize, Me.ToolBarBtnHide})
        Me.ToolBarWindowState.ButtonSize = New System.Drawing.Size(14, 14)
        Me.ToolBarWindowState.Divider = False
        Me.ToolBarWindowState.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarWindowState.DropDownArrows = True
        Me.ToolBarWindowState.Enabled = False
        Me.ToolBarWindowState.ImageList = Me.ImageListFormControls
        Me.ToolBarWindowState.Location = New System.Drawing.Point(680, 0)
        Me.ToolBarWindowState.Name = "ToolBarWindowState"
        Me.ToolBarWindowState.ShowToolTips = True
        Me.ToolBarWindowState.Size = New System.Drawing.Size(48, 25)
        Me.ToolBarWindowState.TabIndex = 9
        Me.ToolBarWindowState.TabStop = True
        Me.ToolBarWindowState.Visible = False
        'ToolBarBtnViewForm
        Me.ToolBarBtnViewForm.ImageIndex = 8
        Me.ToolBarBtnViewForm.Name = "ToolBarBtnViewForm"
        Me.ToolBarBtnViewForm.ToolTipText = "Restore Standard Form Style"
        'ToolBarBtnMinimize
        Me.ToolBarBtnMinimize.Enabled = False
        Me.ToolBarBtnMinimize.ImageIndex = 0
        Me.ToolBarBtnMinimize.Name = "ToolBarBtnMinimize"
        Me.ToolBarBtnMinimize.ToolTipText = "Minimize"
        Me.ToolBarBtnMinimize.Visible = False
        'ToolBarBtnHorizontal
        Me.ToolBarBtnHorizontal.Enabled = False
        Me.ToolBarBtnHorizontal.ImageIndex = 1
        Me.ToolBarBtnHorizontal.Name = "ToolBarBtnHorizontal"
        Me.ToolBarBtnHorizontal.ToolTipText = "Horizontal Top"
        Me.ToolBarBtnHorizontal.Visible = False
        'ToolBarBtnVertical
        Me.ToolBarBtnVertical.Enabled = False
        Me.ToolBarBtnVertical.ImageIndex = 2
        Me.ToolBarBtnVertical.Name = "ToolBarBtnVertical"
        Me.ToolBarBtnVertical.ToolTipText = "Vertical Left"
        Me.ToolBarBtnVertical.Visible = False
        'ToolBarBtnCenter
        Me.ToolBarBtnCenter.Enabled = False
        Me.ToolBarBtnCenter.ImageIndex = 3
        Me.ToolBarBtnCenter.Name = "ToolBarBtnCenter"
        Me.ToolBarBtnCenter.ToolTipText = "Center"
        Me.ToolBarBtnCenter.Visible = False
        'ToolBarBtnRestore
        Me.ToolBarBtnRestore.Enabled = False
        Me.ToolBarBtnRestore.ImageIndex = 4
        Me.ToolBarBtnRestore.Name = "ToolBarBtnRestore"
        Me.ToolBarBtnRestore.ToolTipText = "Restore Down"
        Me.ToolBarBtnRestore.Visible = False
        'ToolBarBtnMaximize
        Me.ToolBarBtnMaximize.Enabled = False
        Me.ToolBarBtnMaximize.ImageIndex = 5
        Me.ToolBarBtnMaximize.Name = "ToolBarBtnMaximize"
        Me.ToolBarBtnMaximize.ToolTipText = "Maximize"
        Me.ToolBarBtnMaximize.Visible = False
        'ToolBarBtnHide
        Me.ToolBarBtnHide.ImageIndex = 6
        Me.ToolBarBtnHide.Name = "ToolBarBtnHide"
        Me.ToolBarBtnHide.ToolTipText = "Close"
        'ImageListFormControls
        Me.ImageListFormControls.ImageStream = CType(resources.GetObject("ImageListFormControls.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListFormControls.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListFormControls.Images.SetKeyName(0, "")
        Me.ImageListFormControls.Images.SetKeyName(1, "")
        Me.ImageListFormControls.Images.SetKeyName(2, "")
        Me.ImageListFormControls.Images.SetKeyName(3, "")
        Me.ImageListFormControls.Images.SetKeyName(4, "")
        Me.ImageListFormControls.Images.SetKeyName(5, "")
        Me.ImageListFormControls.Images.SetKeyName(6, "")
        Me.ImageListFormControls.Images.SetKeyName(7, "")
        Me.ImageListFormControls.Images.SetKeyName(8, "")
        'StatusBarReadings
        Me.StatusBarReadings.ContextMenu = Me.ContextMenuBars
        Me.StatusBarReadings.Location = New System.Drawing.Point(0, 411)
        Me.StatusBarReadings.Name = "StatusBarReadings"
        Me.StatusBarReadings.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanelBlank, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusBarReadings.ShowPanels = True
        Me.StatusBarReadings.Size = New System.Drawing.Size(732, 18)
        Me.StatusBarReadings.TabIndex = 11
        'ContextMenuBars
        Me.ContextMenuBars.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemToolBars, Me.cmItemStatusBar})
        'cmItemToolBars
        Me.cmItemToolBars.Checked = True
        Me.cmItemToolBars.Index = 0
        Me.cmItemToolBars.Text = "Tool Bars"
        'cmItemStatusBar
        Me.cmItemStatusBar.Checked = True
        Me.cmItemStatusBar.Index = 1
        Me.cmItemStatusBar.Text = "Status Bar"
        'StatusBarPanel1
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 99
        'StatusBarPanelBlank
        Me.StatusBarPanelBlank.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanelBlank.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanelBlank.Name = "StatusBarPanelBlank"
        Me.StatusBarPanelBlank.Width = 418
        'StatusBarPanel2
        Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 99
        'StatusBarPanel3
        Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "StatusBarPanel3"
        Me.StatusBarPanel3.Width = 99
        'ToolBarReadings
        Me.ToolBarReadings.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarReadings.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarSaveAs, Me.ToolBarSelectAllCopy, Me.ToolBarSeparator1, Me.ToolBarBibles, Me.ToolBarBibleInfo, Me.ToolBarBibleNext, Me.ToolBarSeparator2, Me.ToolBarDayPrevious, Me.ToolBarDateSelect, Me.ToolBarDayNext, Me.ToolBarSeparator3, Me.ToolBarReadingFirst, Me.ToolBarReadingPsalm, Me.ToolBarReadingSecond, Me.ToolBarReadingGospel, Me.ToolBarSeparator4, Me.ToolBarViewVerseNumber, Me.ToolBarSeparator5, Me.ToolBarTheme, Me.ToolBarThemeNext, Me.ToolBarFormat, Me.ToolBarSeparator6, Me.ToolBarTextSizeUp, Me.ToolBarTextSizeDown, Me.ToolBarSeparator7, Me.ToolBarWindowSizes, Me.ToolBarSeparator8, Me.ToolBarStartUpOptions, Me.ToolBarBtnHelp})
        Me.ToolBarReadings.ButtonSize = New System.Drawing.Size(16, 15)
        Me.ToolBarReadings.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolBarReadings.Divider = False
        Me.ToolBarReadings.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarReadings.DropDownArrows = True
        Me.ToolBarReadings.ImageList = Me.ImageListToolBarButtons
        Me.ToolBarReadings.Location = New System.Drawing.Point(0, 0)
        Me.ToolBarReadings.Name = "ToolBarReadings"
        Me.ToolBarReadings.ShowToolTips = True
        Me.ToolBarReadings.Size = New System.Drawing.Size(550, 25)
        Me.ToolBarReadings.TabIndex = 8
        Me.ToolBarReadings.TabStop = True
        'ToolBarSaveAs
        Me.ToolBarSaveAs.ImageIndex = 0
        Me.ToolBarSaveAs.Name = "ToolBarSaveAs"
        Me.ToolBarSaveAs.ToolTipText = "Save As"
        'ToolBarSelectAllCopy
        Me.ToolBarSelectAllCopy.ImageIndex = 1
        Me.ToolBarSelectAllCopy.Name = "ToolBarSelectAllCopy"
        Me.ToolBarSelectAllCopy.ToolTipText = "Select All and Copy"
        'ToolBarSeparator1
        Me.ToolBarSeparator1.Name = "ToolBarSeparator1"
        Me.ToolBarSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarBibles
        Me.ToolBarBibles.ImageIndex = 2
        Me.ToolBarBibles.Name = "ToolBarBibles"
        Me.ToolBarBibles.ToolTipText = "Select Bible"
        'ToolBarBibleInfo
        Me.ToolBarBibleInfo.ImageIndex = 17
        Me.ToolBarBibleInfo.Name = "ToolBarBibleInfo"
        Me.ToolBarBibleInfo.ToolTipText = "Bible Information"
        'ToolBarBibleNext
        Me.ToolBarBibleNext.ImageIndex = 3
        Me.ToolBarBibleNext.Name = "ToolBarBibleNext"
        Me.ToolBarBibleNext.ToolTipText = "Next Bible"
        'ToolBarSeparator2
        Me.ToolBarSeparator2.Name = "ToolBarSeparator2"
        Me.ToolBarSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarDayPrevious
        Me.ToolBarDayPrevious.ImageIndex = 4
        Me.ToolBarDayPrevious.Name = "ToolBarDayPrevious"
        Me.ToolBarDayPrevious.ToolTipText = "Previous Day"
        'ToolBarDateSelect
        Me.ToolBarDateSelect.ImageIndex = 5
        Me.ToolBarDateSelect.Name = "ToolBarDateSelect"
        Me.ToolBarDateSelect.ToolTipText = "Select Date"
        'ToolBarDayNext
        Me.ToolBarDayNext.ImageIndex = 6
        Me.ToolBarDayNext.Name = "ToolBarDayNext"
        Me.ToolBarDayNext.ToolTipText = "Next Day"
        'ToolBarSeparator3
        Me.ToolBarSeparator3.Name = "ToolBarSeparator3"
        Me.ToolBarSeparator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarReadingFirst
        Me.ToolBarReadingFirst.ImageIndex = 7
        Me.ToolBarReadingFirst.Name = "ToolBarReadingFirst"
        Me.ToolBarReadingFirst.ToolTipText = "First Reading"
        'ToolBarReadingPsalm
        Me.ToolBarReadingPsalm.ImageIndex = 8
        Me.ToolBarReadingPsalm.Name = "ToolBarReadingPsalm"
        Me.ToolBarReadingPsalm.ToolTipText = "Psalm"
        'ToolBarReadingSecond
        Me.ToolBarReadingSecond.ImageIndex = 9
        Me.ToolBarReadingSecond.Name = "ToolBarReadingSecond"
        Me.ToolBarReadingSecond.ToolTipText = "Second Reading"
        'ToolBarReadingGospel
        Me.ToolBarReadingGospel.ImageIndex = 10
        Me.ToolBarReadingGospel.Name = "ToolBarReadingGospel"
        Me.ToolBarReadingGospel.ToolTipText = "Gospel"
        'ToolBarSeparator4
        Me.ToolBarSeparator4.Name = "ToolBarSeparator4"
        Me.ToolBarSeparator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarViewVerseNumber
        Me.ToolBarViewVerseNumber.ImageIndex = 11
        Me.ToolBarViewVerseNumber.Name = "ToolBarViewVerseNumber"
        Me.ToolBarViewVerseNumber.ToolTipText = "Show/Hide Verse Numbers"
        'ToolBarSeparator5
        Me.ToolBarSeparator5.Name = "ToolBarSeparator5"
        Me.ToolBarSeparator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarTheme
        Me.ToolBarTheme.ImageIndex = 13
        Me.ToolBarTheme.Name = "ToolBarTheme"
        Me.ToolBarTheme.ToolTipText = "Select Theme"
        'ToolBarThemeNext
        Me.ToolBarThemeNext.ImageIndex = 14
        Me.ToolBarThemeNext.Name = "ToolBarThemeNext"
        Me.ToolBarThemeNext.ToolTipText = "Next Theme"
        'ToolBarFormat
        Me.ToolBarFormat.DropDownMenu = Me.ContextMenuFormatSave
        Me.ToolBarFormat.ImageIndex = 20
        Me.ToolBarFormat.Name = "ToolBarFormat"
        Me.ToolBarFormat.ToolTipText = "Format and Save Theme"
        'ContextMenuFormatSave
        Me.ContextMenuFormatSave.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemFmtFont, Me.cmItemFmtTextSize, Me.cmItemFmtForecolor, Me.MenuItem17, Me.cmItemFmtBackground, Me.MenuItem30, Me.cmItemFmtThemeOpen, Me.cmItemFmtThemeSave})
        'cmItemFmtFont
        Me.cmItemFmtFont.Index = 0
        Me.cmItemFmtFont.Text = "&Font"
        'cmItemFmtTextSize
        Me.cmItemFmtTextSize.Enabled = False
        Me.cmItemFmtTextSize.Index = 1
        Me.cmItemFmtTextSize.Text = "Text Si&ze"
        Me.cmItemFmtTextSize.Visible = False
        'cmItemFmtForecolor
        Me.cmItemFmtForecolor.Index = 2
        Me.cmItemFmtForecolor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemFmtSubTitleColor, Me.cmItemFmtDateColor, Me.cmItemFmtVerseNarrationColor})
        Me.cmItemFmtForecolor.Text = "Text Fore&color"
        'cmItemFmtSubTitleColor
        Me.cmItemFmtSubTitleColor.Index = 0
        Me.cmItemFmtSubTitleColor.Text = "Reading &Title"
        'cmItemFmtDateColor
        Me.cmItemFmtDateColor.Index = 1
        Me.cmItemFmtDateColor.Text = "&Date"
        'cmItemFmtVerseNarrationColor
        Me.cmItemFmtVerseNarrationColor.Index = 2
        Me.cmItemFmtVerseNarrationColor.Text = "Verse List and &Narration"
        'MenuItem17
        Me.MenuItem17.Index = 3
        Me.MenuItem17.Text = "-"
        'cmItemFmtBackground
        Me.cmItemFmtBackground.Index = 4
        Me.cmItemFmtBackground.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemFmtBackgroundColor, Me.cmItemFmtBackgroundTexture, Me.cmItemFmtBackgroundPicture})
        Me.cmItemFmtBackground.Text = "Bac&kground"
        'cmItemFmtBackgroundColor
        Me.cmItemFmtBackgroundColor.Index = 0
        Me.cmItemFmtBackgroundColor.Text = "&Color"
        'cmItemFmtBackgroundTexture
        Me.cmItemFmtBackgroundTexture.Index = 1
        Me.cmItemFmtBackgroundTexture.Text = "&Texture"
        'cmItemFmtBackgroundPicture
        Me.cmItemFmtBackgroundPicture.Index = 2
        Me.cmItemFmtBackgroundPicture.Text = "Picture or &Other Fill Effects"
        'MenuItem30
        Me.MenuItem30.Index = 5
        Me.MenuItem30.Text = "-"
        'cmItemFmtThemeOpen
        Me.cmItemFmtThemeOpen.Enabled = False
        Me.cmItemFmtThemeOpen.Index = 6
        Me.cmItemFmtThemeOpen.Text = "&Theme"
        Me.cmItemFmtThemeOpen.Visible = False
        'cmItemFmtThemeSave
        Me.cmItemFmtThemeSave.Index = 7
        Me.cmItemFmtThemeSave.Text = "&Save Current Settings"
        'ToolBarSeparator6
        Me.ToolBarSeparator6.Name = "ToolBarSeparator6"
        Me.ToolBarSeparator6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarTextSizeUp
        Me.ToolBarTextSizeUp.ImageIndex = 15
        Me.ToolBarTextSizeUp.Name = "ToolBarTextSizeUp"
        Me.ToolBarTextSizeUp.ToolTipText = "Increase Font Size"
        'ToolBarTextSizeDown
        Me.ToolBarTextSizeDown.ImageIndex = 16
        Me.ToolBarTextSizeDown.Name = "ToolBarTextSizeDown"
        Me.ToolBarTextSizeDown.ToolTipText = "Reduce Font Size"
        'ToolBarSeparator7
        Me.ToolBarSeparator7.Name = "ToolBarSeparator7"
        Me.ToolBarSeparator7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarWindowSizes
        Me.ToolBarWindowSizes.DropDownMenu = Me.ContextMenuWindowSizes
        Me.ToolBarWindowSizes.ImageIndex = 18
        Me.ToolBarWindowSizes.Name = "ToolBarWindowSizes"
        Me.ToolBarWindowSizes.ToolTipText = "Window Sizes and Style"
        'ContextMenuWindowSizes
        Me.ContextMenuWindowSizes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemWindowNormal, Me.cmItemWindowHorizontal, Me.cmItemWindowVertical, Me.MenuItem8, Me.cmItemViewSimple})
        'cmItemWindowNormal
        Me.cmItemWindowNormal.Index = 0
        Me.cmItemWindowNormal.Text = "&Normal Center"
        'cmItemWindowHorizontal
        Me.cmItemWindowHorizontal.Index = 1
        Me.cmItemWindowHorizontal.Text = "&Horizontal Top"
        'cmItemWindowVertical
        Me.cmItemWindowVertical.Index = 2
        Me.cmItemWindowVertical.Text = "&Vertical Left"
        'MenuItem8
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "-"
        'cmItemViewSimple
        Me.cmItemViewSimple.Index = 4
        Me.cmItemViewSimple.Text = "S&imple Flat Style"
        'ToolBarSeparator8
        Me.ToolBarSeparator8.Name = "ToolBarSeparator8"
        Me.ToolBarSeparator8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ToolBarStartUpOptions
        Me.ToolBarStartUpOptions.ImageIndex = 21
        Me.ToolBarStartUpOptions.Name = "ToolBarStartUpOptions"
        Me.ToolBarStartUpOptions.ToolTipText = "Start Up Options"
        'ToolBarBtnHelp
        Me.ToolBarBtnHelp.DropDownMenu = Me.ContextMenuHelp
        Me.ToolBarBtnHelp.ImageIndex = 19
        Me.ToolBarBtnHelp.Name = "ToolBarBtnHelp"
        Me.ToolBarBtnHelp.ToolTipText = "Help"
        'ContextMenuHelp
        Me.ContextMenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemHelpRdgs, Me.cmItemHelpProj, Me.MenuItem16, Me.cmItemHelpAbout})
        'cmItemHelpRdgs
        Me.cmItemHelpRdgs.Index = 0
        Me.cmItemHelpRdgs.Text = "Daily Readings &Help"
        'cmItemHelpProj
        Me.cmItemHelpProj.Index = 1
        Me.cmItemHelpProj.Text = "Help Us &Build The Project"
        'MenuItem16
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "-"
        'cmItemHelpAbout
        Me.cmItemHelpAbout.Index = 3
        Me.cmItemHelpAbout.Text = "&About Holy Bible Project"
        'ImageListToolBarButtons
        Me.ImageListToolBarButtons.ImageStream = CType(resources.GetObject("ImageListToolBarButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListToolBarButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListToolBarButtons.Images.SetKeyName(0, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(1, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(2, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(3, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(4, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(5, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(6, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(7, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(8, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(9, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(10, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(11, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(12, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(13, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(14, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(15, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(16, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(17, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(18, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(19, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(20, "")
        Me.ImageListToolBarButtons.Images.SetKeyName(21, "")
        'Timer1
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        'PanelToolBars
        Me.PanelToolBars.BackColor = System.Drawing.SystemColors.MenuBar
        Me.PanelToolBars.ContextMenu = Me.ContextMenuBars
        Me.PanelToolBars.Controls.Add(Me.ToolBarWindowState)
        Me.PanelToolBars.Controls.Add(Me.ToolBarReadings)
        Me.PanelToolBars.Controls.Add(Me.btnViewMainMenu)
        Me.PanelToolBars.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelToolBars.Location = New System.Drawing.Point(0, 0)
        Me.PanelToolBars.Name = "PanelToolBars"
        Me.PanelToolBars.Size = New System.Drawing.Size(732, 24)
        Me.PanelToolBars.TabIndex = 13
        'ContextMenuReadings
        Me.ContextMenuReadings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmItemSelectAllandCopy, Me.MenuItem9, Me.cmItemVerseNumbers, Me.MenuItem13, Me.cmItemMainMenu})
        'cmItemSelectAllandCopy
        Me.cmItemSelectAllandCopy.Index = 0
        Me.cmItemSelectAllandCopy.Text = "Select All and Copy"
        'MenuItem9
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "-"
        'cmItemVerseNumbers
        Me.cmItemVerseNumbers.Enabled = False
        Me.cmItemVerseNumbers.Index = 2
        Me.cmItemVerseNumbers.Text = "Verse Numbers"
        Me.cmItemVerseNumbers.Visible = False
        'MenuItem13
        Me.MenuItem13.Enabled = False
        Me.MenuItem13.Index = 3
        Me.MenuItem13.Text = "-"
        Me.MenuItem13.Visible = False
        'cmItemMainMenu
        Me.cmItemMainMenu.Index = 4
        Me.cmItemMainMenu.Text = "Main Menu"
        'formReadings
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(732, 429)
        Me.ContextMenu = Me.ContextMenuReadings
        Me.Controls.Add(Me.PanelReadings)
        Me.Controls.Add(Me.StatusBarReadings)
        Me.Controls.Add(Me.PanelToolBars)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenuReadings
        Me.Name = "formReadings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = strModuleName
        Me.PanelReadings.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelToolBars.ResumeLayout(False)
        Me.PanelToolBars.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
