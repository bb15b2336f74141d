Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuItemBible8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible9M As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible13 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarDayPrevious As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarDateSelect As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarDayNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarReadingFirst As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarReadingPsalm As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarReadingSecond As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarReadingGospel As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarViewVerseNumber As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarTheme As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemBibleNext As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtForecolor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtDateColor As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItemThemeOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemThemeSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelpDailyReadings As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarSaveAs As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSelectAllCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemBibleInformation As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtBackground As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtBackgroundColor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtBackgroundTexture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFmtBackgroundPicture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeLargest As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeLarger As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeMedium As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeSmall As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeSmaller As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTextSizeSmallest As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDateViewRange As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanelBlank As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSendTo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDataCheck As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemRedo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSelectAllCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFind As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEULA As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelpTheProject As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelpProductSupport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarBibles As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBibleNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarThemeNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemBible14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBible12 As System.Windows.Forms.MenuItem
End Class
