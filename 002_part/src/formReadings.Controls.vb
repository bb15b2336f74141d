' Declares the controls of the readings window as fields of this Windows Forms form: menu items,
' main and context menus, toolbars with their buttons, image lists, panels, a status bar with a
' panel, a button and a label. Each field is Friend, so any code in the same assembly can reach
' it. WithEvents lets methods of this class bind to a field's events with Handles clauses. The
' binding follows the field, so handlers attach when a control is assigned and move to the new
' object if it is reassigned. Until a field is assigned it holds Nothing, and touching its members
' then fails.
Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Each MenuItem raises Click when chosen, and Popup before its own child items are shown when
    ''' it holds any.
    ''' </summary>
    Friend WithEvents MenuItemStartUpOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemShow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHide As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar draws each button's image by looking up the button's ImageIndex in the ImageList
    ''' assigned to that toolbar. An index outside the list shows no image.
    ''' </summary>
    Friend WithEvents ImageListFormControls As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A ToolBarButton has no Click event of its own. A press is reported through the ButtonClick
    ''' event of the ToolBar that holds it, whose arguments carry the button pressed.
    ''' </summary>
    Friend WithEvents ToolBarBtnMinimize As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnVertical As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnHorizontal As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnMaximize As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnHide As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnRestore As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnCenter As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Handlers tell the pressed button apart by comparing the Button in the ButtonClick arguments
    ''' with these fields.
    ''' </summary>
    Friend WithEvents ToolBarWindowState As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarReadings As System.Windows.Forms.ToolBar
    Friend WithEvents ImageListToolBarButtons As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarTextSizeUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarTextSizeDown As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemSelectAllandCopy As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu appears when the user right-clicks a control whose ContextMenu property holds
    ''' it, or when its Show method is called with a control and a position.
    ''' </summary>
    Friend WithEvents ContextMenuReadings As System.Windows.Forms.ContextMenu
    Friend WithEvents cmItemVerseNumbers As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemMainMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears only once it is set as the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenuReadings As System.Windows.Forms.MainMenu
    Friend WithEvents PanelReadings As System.Windows.Forms.Panel
    Friend WithEvents cmItemToolBars As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemStatusBar As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A StatusBar shows its Panels collection only while ShowPanels is True. Otherwise it shows
    ''' its own Text.
    ''' </summary>
    Friend WithEvents StatusBarReadings As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Docked children of a Panel are laid out in reverse z-order, so their order in the Controls
    ''' collection decides which edge each one takes.
    ''' </summary>
    Friend WithEvents PanelToolBars As System.Windows.Forms.Panel
    Friend WithEvents ToolBarBtnViewForm As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBibleInfo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarWindowSizes As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnHelp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenuWindowSizes As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenuHelp As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarSeparator8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmItemHelpRdgs As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemHelpProj As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuBars As System.Windows.Forms.ContextMenu
    Friend WithEvents cmItemViewSimple As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewForm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWindowSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWindowNormal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWindowHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWindowVertical As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWindowMaximize As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemWindowNormal As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemWindowHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemWindowVertical As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Button raises Click both on a mouse press and when the form's AcceptButton or a keyboard
    ''' press activates it.
    ''' </summary>
    Friend WithEvents btnViewMainMenu As System.Windows.Forms.Button
    Friend WithEvents ToolBarFormat As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenuFormatSave As System.Windows.Forms.ContextMenu
    Friend WithEvents cmItemFmtFont As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtForecolor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtBackground As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtDateColor As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtVerseNarrationColor As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtBackgroundColor As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtBackgroundTexture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtThemeSave As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtTextSize As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtThemeOpen As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarStartUpOptions As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmItemFmtSubTitleColor As System.Windows.Forms.MenuItem
    Friend WithEvents cmItemFmtBackgroundPicture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSendToMail As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSendToMailAsAttachment As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSendToFax As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MenuItemViewDayEvent As System.Windows.Forms.MenuItem

#End Region

End Class
