Partial Class formStartUpDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TabBible As System.Windows.Forms.TabPage
    Friend WithEvents TabReading As System.Windows.Forms.TabPage
    Friend WithEvents TabViewTime As System.Windows.Forms.TabPage
    Friend WithEvents TabTheme As System.Windows.Forms.TabPage
    Friend WithEvents RadioButtonFR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGR As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabelTheme As System.Windows.Forms.LinkLabel
    Friend WithEvents RadioButtonActivateManually As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonActivateAtStartUp As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonActivateDailyTime As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxBibleList As System.Windows.Forms.ComboBox
    Friend WithEvents labelStartUp1 As System.Windows.Forms.Label
    Friend WithEvents labelBible1 As System.Windows.Forms.Label
    Friend WithEvents labelTheme1 As System.Windows.Forms.Label
    Friend WithEvents labelTheme2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerActivateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabControlStartUpOptions As System.Windows.Forms.TabControl
    Friend WithEvents TabFormStyle As System.Windows.Forms.TabPage
    Friend WithEvents rbtnViewFormSimple As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnViewFormStandard As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWindowNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWindowHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWindowVertical As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWindowMaximize As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxSelectViewTime As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSelectReading As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSelectWindowSizeBarViews As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSelectFormStyle As System.Windows.Forms.GroupBox
    Friend WithEvents chkboxViewVerseNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxViewMainMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxViewToolBars As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxViewStatusBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxDayEventIsShown As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TabControlStartUpOptions = New System.Windows.Forms.TabControl()
        Me.TabViewTime = New System.Windows.Forms.TabPage()
        Me.GroupBoxSelectViewTime = New System.Windows.Forms.GroupBox()
        Me.RadioButtonActivateManually = New System.Windows.Forms.RadioButton()
        Me.RadioButtonActivateAtStartUp = New System.Windows.Forms.RadioButton()
        Me.RadioButtonActivateDailyTime = New System.Windows.Forms.RadioButton()
        Me.DateTimePickerActivateTime = New System.Windows.Forms.DateTimePicker()
        Me.labelStartUp1 = New System.Windows.Forms.Label()
        Me.TabBible = New System.Windows.Forms.TabPage()
        Me.labelBible1 = New System.Windows.Forms.Label()
        Me.ComboBoxBibleList = New System.Windows.Forms.ComboBox()
        Me.TabReading = New System.Windows.Forms.TabPage()
        Me.chkboxDayEventIsShown = New System.Windows.Forms.CheckBox()
        Me.chkboxViewVerseNumbers = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSelectReading = New System.Windows.Forms.GroupBox()
        Me.RadioButtonGR = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSR = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPR = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFR = New System.Windows.Forms.RadioButton()
        Me.TabFormStyle = New System.Windows.Forms.TabPage()
        Me.GroupBoxSelectWindowSizeBarViews = New System.Windows.Forms.GroupBox()
        Me.rbtnWindowMaximize = New System.Windows.Forms.RadioButton()
        Me.rbtnWindowVertical = New System.Windows.Forms.RadioButton()
        Me.rbtnWindowHorizontal = New System.Windows.Forms.RadioButton()
        Me.rbtnWindowNormal = New System.Windows.Forms.RadioButton()
        Me.chkboxViewMainMenu = New System.Windows.Forms.CheckBox()
        Me.chkboxViewToolBars = New System.Windows.Forms.CheckBox()
        Me.chkboxViewStatusBar = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSelectFormStyle = New System.Windows.Forms.GroupBox()
        Me.rbtnViewFormSimple = New System.Windows.Forms.RadioButton()
        Me.rbtnViewFormStandard = New System.Windows.Forms.RadioButton()
        Me.TabTheme = New System.Windows.Forms.TabPage()
        Me.labelTheme1 = New System.Windows.Forms.Label()
        Me.LinkLabelTheme = New System.Windows.Forms.LinkLabel()
        Me.labelTheme2 = New System.Windows.Forms.Label()
        Me.TabControlStartUpOptions.SuspendLayout()
        Me.TabViewTime.SuspendLayout()
        Me.GroupBoxSelectViewTime.SuspendLayout()
        Me.TabBible.SuspendLayout()
        Me.TabReading.SuspendLayout()
        Me.GroupBoxSelectReading.SuspendLayout()
        Me.TabFormStyle.SuspendLayout()
        Me.GroupBoxSelectWindowSizeBarViews.SuspendLayout()
        Me.GroupBoxSelectFormStyle.SuspendLayout()
        Me.TabTheme.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(80, 292)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 19
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(200, 292)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.TabIndex = 20
        Me.ButtonCancel.Text = "Cancel"
        '
        'TabControlStartUpOptions
        '
        Me.TabControlStartUpOptions.Controls.Add(Me.TabViewTime)
        Me.TabControlStartUpOptions.Controls.Add(Me.TabBible)
        Me.TabControlStartUpOptions.Controls.Add(Me.TabReading)
        Me.TabControlStartUpOptions.Controls.Add(Me.TabFormStyle)
        Me.TabControlStartUpOptions.Controls.Add(Me.TabTheme)
        Me.TabControlStartUpOptions.Location = New System.Drawing.Point(17, 17)
        Me.TabControlStartUpOptions.Multiline = True
        Me.TabControlStartUpOptions.Name = "TabControlStartUpOptions"
        Me.TabControlStartUpOptions.SelectedIndex = 0
        Me.TabControlStartUpOptions.ShowToolTips = True
        Me.TabControlStartUpOptions.Size = New System.Drawing.Size(320, 260)
        Me.TabControlStartUpOptions.TabIndex = 21
        '
        'TabViewTime
        '
        Me.TabViewTime.Controls.Add(Me.GroupBoxSelectViewTime)
        Me.TabViewTime.Controls.Add(Me.labelStartUp1)
        Me.TabViewTime.Location = New System.Drawing.Point(4, 22)
        Me.TabViewTime.Name = "TabViewTime"
        Me.TabViewTime.Size = New System.Drawing.Size(312, 234)
        Me.TabViewTime.TabIndex = 2
        Me.TabViewTime.Text = "View Time"
        Me.TabViewTime.ToolTipText = "Set Automatic View Time"
        '
        'GroupBoxSelectViewTime
        '
        Me.GroupBoxSelectViewTime.Controls.Add(Me.RadioButtonActivateManually)
        Me.GroupBoxSelectViewTime.Controls.Add(Me.RadioButtonActivateAtStartUp)
        Me.GroupBoxSelectViewTime.Controls.Add(Me.RadioButtonActivateDailyTime)
        Me.GroupBoxSelectViewTime.Controls.Add(Me.DateTimePickerActivateTime)
        Me.GroupBoxSelectViewTime.Location = New System.Drawing.Point(26, 24)
        Me.GroupBoxSelectViewTime.Name = "GroupBoxSelectViewTime"
        Me.GroupBoxSelectViewTime.Size = New System.Drawing.Size(260, 130)
        Me.GroupBoxSelectViewTime.TabIndex = 8
        Me.GroupBoxSelectViewTime.TabStop = False
        Me.GroupBoxSelectViewTime.Text = "Select the time to view Daily Readings"
        '
        'RadioButtonActivateManually
        '
        Me.RadioButtonActivateManually.Location = New System.Drawing.Point(37, 95)
        Me.RadioButtonActivateManually.Name = "RadioButtonActivateManually"
        Me.RadioButtonActivateManually.Size = New System.Drawing.Size(187, 21)
        Me.RadioButtonActivateManually.TabIndex = 1
        Me.RadioButtonActivateManually.Text = "None, I will activate it manually"
        '
        'RadioButtonActivateAtStartUp
        '
        Me.RadioButtonActivateAtStartUp.Checked = True
        Me.RadioButtonActivateAtStartUp.Location = New System.Drawing.Point(37, 24)
        Me.RadioButtonActivateAtStartUp.Name = "RadioButtonActivateAtStartUp"
        Me.RadioButtonActivateAtStartUp.Size = New System.Drawing.Size(187, 21)
        Me.RadioButtonActivateAtStartUp.TabIndex = 2
        Me.RadioButtonActivateAtStartUp.TabStop = True
        Me.RadioButtonActivateAtStartUp.Text = "At start-up, as soon as I log on"
        '
        'RadioButtonActivateDailyTime
        '
        Me.RadioButtonActivateDailyTime.Location = New System.Drawing.Point(37, 60)
        Me.RadioButtonActivateDailyTime.Name = "RadioButtonActivateDailyTime"
        Me.RadioButtonActivateDailyTime.Size = New System.Drawing.Size(60, 20)
        Me.RadioButtonActivateDailyTime.TabIndex = 3
        Me.RadioButtonActivateDailyTime.Text = "Daily at"
        '
        'DateTimePickerActivateTime
        '
        Me.DateTimePickerActivateTime.CustomFormat = "hh:mm tt"
        Me.DateTimePickerActivateTime.Enabled = False
        Me.DateTimePickerActivateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerActivateTime.Location = New System.Drawing.Point(98, 60)
        Me.DateTimePickerActivateTime.Name = "DateTimePickerActivateTime"
        Me.DateTimePickerActivateTime.ShowUpDown = True
        Me.DateTimePickerActivateTime.Size = New System.Drawing.Size(81, 20)
        Me.DateTimePickerActivateTime.TabIndex = 0
        '
        'labelStartUp1
        '
        Me.labelStartUp1.Location = New System.Drawing.Point(26, 161)
        Me.labelStartUp1.Name = "labelStartUp1"
        Me.labelStartUp1.Size = New System.Drawing.Size(260, 64)
        Me.labelStartUp1.TabIndex = 7
        Me.labelStartUp1.Text = "You can also activate the Daily Readings window anytime from the Holy Bible Proje" & _
            "ct taskbar icon.  If the icon is not shown, select taskbar Start, Programs menu " & _
            "and then Holy Bible Project."
        Me.labelStartUp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabBible
        '
        Me.TabBible.Controls.Add(Me.labelBible1)
        Me.TabBible.Controls.Add(Me.ComboBoxBibleList)
        Me.TabBible.Location = New System.Drawing.Point(4, 22)
        Me.TabBible.Name = "TabBible"
        Me.TabBible.Size = New System.Drawing.Size(312, 234)
        Me.TabBible.TabIndex = 0
        Me.TabBible.Text = "Bible"
        Me.TabBible.ToolTipText = "Select Start-Up Bible Reference "
        '
        'labelBible1
        '
        Me.labelBible1.Location = New System.Drawing.Point(26, 30)
        Me.labelBible1.Name = "labelBible1"
        Me.labelBible1.Size = New System.Drawing.Size(260, 100)
        Me.labelBible1.TabIndex = 1
        Me.labelBible1.Text = "Click the pull down arrow below to display the list of bible references installed " & _
            "in your computer.  From the list, select the bible reference that you would like" & _
            " to use when the program starts."
        Me.labelBible1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxBibleList
        '
        Me.ComboBoxBibleList.Location = New System.Drawing.Point(26, 150)
        Me.ComboBoxBibleList.Name = "ComboBoxBibleList"
        Me.ComboBoxBibleList.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxBibleList.TabIndex = 0
        Me.ComboBoxBibleList.Text = "Select Start Up Bible Reference"
        '
        'TabReading
        '
        Me.TabReading.Controls.Add(Me.chkboxDayEventIsShown)
        Me.TabReading.Controls.Add(Me.chkboxViewVerseNumbers)
        Me.TabReading.Controls.Add(Me.GroupBoxSelectReading)
        Me.TabReading.Location = New System.Drawing.Point(4, 22)
        Me.TabReading.Name = "TabReading"
        Me.TabReading.Size = New System.Drawing.Size(312, 234)
        Me.TabReading.TabIndex = 1
        Me.TabReading.Text = "Reading"
        Me.TabReading.ToolTipText = "Select Start-Up Reading"
        '
        'chkboxDayEventIsShown
        '
        Me.chkboxDayEventIsShown.Location = New System.Drawing.Point(29, 175)
        Me.chkboxDayEventIsShown.Name = "chkboxDayEventIsShown"
        Me.chkboxDayEventIsShown.Size = New System.Drawing.Size(275, 24)
        Me.chkboxDayEventIsShown.TabIndex = 2
        Me.chkboxDayEventIsShown.Text = "Show Reading Topic or Day Event, if any"
        '
        'chkboxViewVerseNumbers
        '
        Me.chkboxViewVerseNumbers.Location = New System.Drawing.Point(29, 198)
        Me.chkboxViewVerseNumbers.Name = "chkboxViewVerseNumbers"
        Me.chkboxViewVerseNumbers.Size = New System.Drawing.Size(275, 24)
        Me.chkboxViewVerseNumbers.TabIndex = 1
        Me.chkboxViewVerseNumbers.Text = "Show Verse Numbers"
        '
        'GroupBoxSelectReading
        '
        Me.GroupBoxSelectReading.Controls.Add(Me.RadioButtonGR)
        Me.GroupBoxSelectReading.Controls.Add(Me.RadioButtonSR)
        Me.GroupBoxSelectReading.Controls.Add(Me.RadioButtonPR)
        Me.GroupBoxSelectReading.Controls.Add(Me.RadioButtonFR)
        Me.GroupBoxSelectReading.Location = New System.Drawing.Point(26, 24)
        Me.GroupBoxSelectReading.Name = "GroupBoxSelectReading"
        Me.GroupBoxSelectReading.Size = New System.Drawing.Size(260, 140)
        Me.GroupBoxSelectReading.TabIndex = 0
        Me.GroupBoxSelectReading.TabStop = False
        Me.GroupBoxSelectReading.Text = "Select Start Up Reading"
        '
        'RadioButtonGR
        '
        Me.RadioButtonGR.Location = New System.Drawing.Point(63, 96)
        Me.RadioButtonGR.Name = "RadioButtonGR"
        Me.RadioButtonGR.Size = New System.Drawing.Size(135, 21)
        Me.RadioButtonGR.TabIndex = 3
        Me.RadioButtonGR.Text = "Gospel"
        '
        'RadioButtonSR
        '
        Me.RadioButtonSR.Location = New System.Drawing.Point(63, 60)
        Me.RadioButtonSR.Name = "RadioButtonSR"
        Me.RadioButtonSR.Size = New System.Drawing.Size(135, 21)
        Me.RadioButtonSR.TabIndex = 2
        Me.RadioButtonSR.Text = "Second Reading"
        '
        'RadioButtonPR
        '
        Me.RadioButtonPR.Enabled = False
        Me.RadioButtonPR.Location = New System.Drawing.Point(63, 124)
        Me.RadioButtonPR.Name = "RadioButtonPR"
        Me.RadioButtonPR.Size = New System.Drawing.Size(135, 21)
        Me.RadioButtonPR.TabIndex = 1
        Me.RadioButtonPR.Text = "Psalm"
        Me.RadioButtonPR.Visible = False
        '
        'RadioButtonFR
        '
        Me.RadioButtonFR.Location = New System.Drawing.Point(63, 24)
        Me.RadioButtonFR.Name = "RadioButtonFR"
        Me.RadioButtonFR.Size = New System.Drawing.Size(135, 21)
        Me.RadioButtonFR.TabIndex = 0
        Me.RadioButtonFR.Text = "First Reading"
        '
        'TabFormStyle
        '
        Me.TabFormStyle.Controls.Add(Me.GroupBoxSelectWindowSizeBarViews)
        Me.TabFormStyle.Controls.Add(Me.GroupBoxSelectFormStyle)
        Me.TabFormStyle.Location = New System.Drawing.Point(4, 22)
        Me.TabFormStyle.Name = "TabFormStyle"
        Me.TabFormStyle.Size = New System.Drawing.Size(312, 234)
        Me.TabFormStyle.TabIndex = 4
        Me.TabFormStyle.Text = "Form Style"
        Me.TabFormStyle.ToolTipText = "Select Start-Up Form Style and Sizes"
        '
        'GroupBoxSelectWindowSizeBarViews
        '
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.rbtnWindowMaximize)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.rbtnWindowVertical)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.rbtnWindowHorizontal)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.rbtnWindowNormal)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.chkboxViewMainMenu)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.chkboxViewToolBars)
        Me.GroupBoxSelectWindowSizeBarViews.Controls.Add(Me.chkboxViewStatusBar)
        Me.GroupBoxSelectWindowSizeBarViews.Location = New System.Drawing.Point(26, 94)
        Me.GroupBoxSelectWindowSizeBarViews.Name = "GroupBoxSelectWindowSizeBarViews"
        Me.GroupBoxSelectWindowSizeBarViews.Size = New System.Drawing.Size(260, 120)
        Me.GroupBoxSelectWindowSizeBarViews.TabIndex = 1
        Me.GroupBoxSelectWindowSizeBarViews.TabStop = False
        Me.GroupBoxSelectWindowSizeBarViews.Text = "Window Size and Bar Views"
        '
        'rbtnWindowMaximize
        '
        Me.rbtnWindowMaximize.Location = New System.Drawing.Point(10, 90)
        Me.rbtnWindowMaximize.Name = "rbtnWindowMaximize"
        Me.rbtnWindowMaximize.TabIndex = 8
        Me.rbtnWindowMaximize.Text = "Maximize"
        '
        'rbtnWindowVertical
        '
        Me.rbtnWindowVertical.Location = New System.Drawing.Point(10, 66)
        Me.rbtnWindowVertical.Name = "rbtnWindowVertical"
        Me.rbtnWindowVertical.TabIndex = 7
        Me.rbtnWindowVertical.Text = "Vertical Left"
        '
        'rbtnWindowHorizontal
        '
        Me.rbtnWindowHorizontal.Location = New System.Drawing.Point(10, 42)
        Me.rbtnWindowHorizontal.Name = "rbtnWindowHorizontal"
        Me.rbtnWindowHorizontal.TabIndex = 6
        Me.rbtnWindowHorizontal.Text = "Horizontal Top"
        '
        'rbtnWindowNormal
        '
        Me.rbtnWindowNormal.Location = New System.Drawing.Point(10, 18)
        Me.rbtnWindowNormal.Name = "rbtnWindowNormal"
        Me.rbtnWindowNormal.TabIndex = 5
        Me.rbtnWindowNormal.Text = "Normal Center"
        '
        'chkboxViewMainMenu
        '
        Me.chkboxViewMainMenu.Location = New System.Drawing.Point(128, 42)
        Me.chkboxViewMainMenu.Name = "chkboxViewMainMenu"
        Me.chkboxViewMainMenu.Size = New System.Drawing.Size(120, 24)
        Me.chkboxViewMainMenu.TabIndex = 2
        Me.chkboxViewMainMenu.Text = "Show Main Menu"
        '
        'chkboxViewToolBars
        '
        Me.chkboxViewToolBars.Location = New System.Drawing.Point(128, 66)
        Me.chkboxViewToolBars.Name = "chkboxViewToolBars"
        Me.chkboxViewToolBars.Size = New System.Drawing.Size(120, 24)
        Me.chkboxViewToolBars.TabIndex = 3
        Me.chkboxViewToolBars.Text = "Show Tool Bars"
        '
        'chkboxViewStatusBar
        '
        Me.chkboxViewStatusBar.Location = New System.Drawing.Point(128, 90)
        Me.chkboxViewStatusBar.Name = "chkboxViewStatusBar"
        Me.chkboxViewStatusBar.Size = New System.Drawing.Size(120, 24)
        Me.chkboxViewStatusBar.TabIndex = 4
        Me.chkboxViewStatusBar.Text = "Show Status Bar"
        '
        'GroupBoxSelectFormStyle
        '
        Me.GroupBoxSelectFormStyle.Controls.Add(Me.rbtnViewFormSimple)
        Me.GroupBoxSelectFormStyle.Controls.Add(Me.rbtnViewFormStandard)
        Me.GroupBoxSelectFormStyle.Location = New System.Drawing.Point(26, 15)
        Me.GroupBoxSelectFormStyle.Name = "GroupBoxSelectFormStyle"
        Me.GroupBoxSelectFormStyle.Size = New System.Drawing.Size(260, 72)
        Me.GroupBoxSelectFormStyle.TabIndex = 0
        Me.GroupBoxSelectFormStyle.TabStop = False
        Me.GroupBoxSelectFormStyle.Text = "Form Style At Start-Up"
        '
        'rbtnViewFormSimple
        '
        Me.rbtnViewFormSimple.Location = New System.Drawing.Point(10, 17)
        Me.rbtnViewFormSimple.Name = "rbtnViewFormSimple"
        Me.rbtnViewFormSimple.Size = New System.Drawing.Size(240, 24)
        Me.rbtnViewFormSimple.TabIndex = 1
        Me.rbtnViewFormSimple.Text = "Simple  (No borders, menu and bar views)"
        '
        'rbtnViewFormStandard
        '
        Me.rbtnViewFormStandard.Location = New System.Drawing.Point(10, 41)
        Me.rbtnViewFormStandard.Name = "rbtnViewFormStandard"
        Me.rbtnViewFormStandard.Size = New System.Drawing.Size(240, 24)
        Me.rbtnViewFormStandard.TabIndex = 0
        Me.rbtnViewFormStandard.Text = "Standard Windows Form"
        '
        'TabTheme
        '
        Me.TabTheme.Controls.Add(Me.labelTheme1)
        Me.TabTheme.Controls.Add(Me.LinkLabelTheme)
        Me.TabTheme.Controls.Add(Me.labelTheme2)
        Me.TabTheme.Location = New System.Drawing.Point(4, 22)
        Me.TabTheme.Name = "TabTheme"
        Me.TabTheme.Size = New System.Drawing.Size(312, 234)
        Me.TabTheme.TabIndex = 3
        Me.TabTheme.Text = "Theme"
        Me.TabTheme.ToolTipText = "Set Start-Up Theme"
        '
        'labelTheme1
        '
        Me.labelTheme1.Location = New System.Drawing.Point(26, 24)
        Me.labelTheme1.Name = "labelTheme1"
        Me.labelTheme1.Size = New System.Drawing.Size(260, 90)
        Me.labelTheme1.TabIndex = 2
        Me.labelTheme1.Text = "Click the link below to set the start up theme.  On the Theme dialog window that " & _
            "will appear on the screen, select the theme of your choice, then click the 'Set " & _
            "Default' button. "
        Me.labelTheme1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelTheme
        '
        Me.LinkLabelTheme.ActiveLinkColor = System.Drawing.Color.Maroon
        Me.LinkLabelTheme.BackColor = System.Drawing.Color.White
        Me.LinkLabelTheme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabelTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelTheme.LinkColor = System.Drawing.Color.Teal
        Me.LinkLabelTheme.Location = New System.Drawing.Point(26, 124)
        Me.LinkLabelTheme.Name = "LinkLabelTheme"
        Me.LinkLabelTheme.Size = New System.Drawing.Size(260, 34)
        Me.LinkLabelTheme.TabIndex = 1
        Me.LinkLabelTheme.TabStop = True
        Me.LinkLabelTheme.Text = "Activate Theme Window"
        Me.LinkLabelTheme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LinkLabelTheme.VisitedLinkColor = System.Drawing.Color.Maroon
        '
        'labelTheme2
        '
        Me.labelTheme2.Location = New System.Drawing.Point(26, 170)
        Me.labelTheme2.Name = "labelTheme2"
        Me.labelTheme2.Size = New System.Drawing.Size(260, 48)
        Me.labelTheme2.TabIndex = 0
        Me.labelTheme2.Text = "You can also set the start up theme by selecting the Theme menu under the Format " & _
            "main menu."
        Me.labelTheme2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'formStartUpDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 331)
        Me.Controls.Add(Me.TabControlStartUpOptions)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formStartUpDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start Up Options"
        Me.TabControlStartUpOptions.ResumeLayout(False)
        Me.TabViewTime.ResumeLayout(False)
        Me.GroupBoxSelectViewTime.ResumeLayout(False)
        Me.TabBible.ResumeLayout(False)
        Me.TabReading.ResumeLayout(False)
        Me.GroupBoxSelectReading.ResumeLayout(False)
        Me.TabFormStyle.ResumeLayout(False)
        Me.GroupBoxSelectWindowSizeBarViews.ResumeLayout(False)
        Me.GroupBoxSelectFormStyle.ResumeLayout(False)
        Me.TabTheme.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
