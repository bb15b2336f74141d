''' <summary>
''' Shows the start-up settings held on formReadings so the user can review them: the Load handler
''' copies each stored value into the matching radio button, check box, combo box or time picker.
''' Two CheckedChanged handlers keep dependent controls in step with the option chosen. One enables
''' the time picker only while daily activation is selected. The other enables the window size and
''' bar group only while the standard form style is selected. A link opens the theme dialog in a
''' reduced mode, where the user can set a default theme and then close it.
''' </summary>
Public Class formStartUpDialog

    ''' <summary>
    ''' InitializeComponent must run before Load, so that every control the Load handler sets
    ''' already exists.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub formStartUpDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bibleNo As Integer

        labelStartUp1.Text = "You can also activate the Daily Readings window anytime from the Holy Bible Project taskbar icon." _
         & ControlChars.NewLine & ControlChars.NewLine _
         & "If the icon is not shown, click on taskbar Start, Programs menu and then Holy Bible Project item."

        labelBible1.Text = "Click the pull down arrow below to display the list of bible references installed in your computer." _
         & ControlChars.NewLine & ControlChars.NewLine _
         & "From the list, select the bible reference that you would like to use when the program starts."

        labelTheme1.Text = "Click the link below to set the start up theme.  " _
         & ControlChars.NewLine & ControlChars.NewLine _
         & "On the Theme dialog window that will appear on the screen, select the theme of your choice, then click the 'Set Default' button. "

        labelTheme2.Text = "You can also set the start up theme by selecting the Theme menu under the Format main menu."

        'Activate time
        If formReadings.ActivateAtStartUp Then
            ' Start-up activation is tested first, so it wins if both flags are set; with neither
            ' flag set, the manual option is chosen.
            RadioButtonActivateAtStartUp.Checked = True
        ElseIf formReadings.ActivateDailyTime Then
            RadioButtonActivateDailyTime.Checked = True
            ' The stored time is loaded into the picker only when daily activation is the chosen
            ' mode.
            DateTimePickerActivateTime.Value = formReadings.ActivateTime
            DateTimePickerActivateTime.Enabled = True
        Else
            RadioButtonActivateManually.Checked = True
        End If

        'Start-up BibleReference
        ' Bibles are numbered 1 to nBibleMax. Only those whose file was found are listed, so a
        ' list position need not match the Bible number: if Bible 2 is missing, Bible 3 sits at
        ' index 1. With nBibleMax 0 the list stays empty.
        For bibleNo = 1 To formReadings.nBibleMax
            If formReadings.Bible(bibleNo).FilenameFound Then
                ComboBoxBibleList.Items.Add(formReadings.Bible(bibleNo).NameComplete)
            End If
        Next
        ' A reading code other than these four matches no case, so no reading radio button is set
        ' here.
        Select Case formReadings.Default_strReading
            Case "FR"
                RadioButtonFR.Checked = True
            Case "PR"
                RadioButtonPR.Checked = True
            Case "SR"
                RadioButtonSR.Checked = True
            Case "GR"
                RadioButtonGR.Checked = True
        End Select
        If formReadings.Default_ViewVerseNumbers Then
            chkboxViewVerseNumbers.Checked = True
        Else
            chkboxViewVerseNumbers.Checked = False
        End If

        If formReadings.Default_DayEventIsShown Then
            chkboxDayEventIsShown.Checked = True
        Else
            chkboxDayEventIsShown.Checked = False
        End If

        ' Simple style disables the window size and bar group, and standard enables it; any other
        ' value changes neither button nor the group.
        Select Case formReadings.Default_FormStyle
            Case "simple"
                rbtnViewFormSimple.Checked = True
                rbtnViewFormStandard.Checked = False
                GroupBoxSelectWindowSizeBarViews.Enabled = False
            Case "standard"
                rbtnViewFormSimple.Checked = False
                rbtnViewFormStandard.Checked = True
                GroupBoxSelectWindowSizeBarViews.Enabled = True
        End Select

        ' As with the reading code, a size value outside these four leaves every window size
        ' button unchanged.
        Select Case formReadings.Default_WindowSize
            Case "normal"
                rbtnWindowNormal.Checked = True
            Case "horizontal"
                rbtnWindowHorizontal.Checked = True
            Case "vertical"
                rbtnWindowVertical.Checked = True
            Case "maximize"
                rbtnWindowMaximize.Checked = True
        End Select

        If formReadings.Default_ViewMainMenu Then
            chkboxViewMainMenu.Checked = True
        Else
            chkboxViewMainMenu.Checked = False
        End If

        If formReadings.Default_ViewToolBar Then
            chkboxViewToolBars.Checked = True
        Else
            chkboxViewToolBars.Checked = False
        End If

        If formReadings.Default_ViewStatusBar Then
            chkboxViewStatusBar.Checked = True
        Else
            chkboxViewStatusBar.Checked = False
        End If

    End Sub

    Private Sub RadioButtonActivateDailyTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonActivateDailyTime.CheckedChanged
        ' Choosing this button and another option unchecking it both raise this event, so one
        ' handler covers both directions; setting Checked in Load also raises it.
        If RadioButtonActivateDailyTime.Checked Then
            DateTimePickerActivateTime.Enabled = True
        Else
            DateTimePickerActivateTime.Enabled = False
        End If
    End Sub

    Private Sub LinkLabelTheme_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelTheme.LinkClicked
        ' A new theme dialog is built on each click and disposed once the modal call returns,
        ' because a form shown with ShowDialog is not disposed when it closes.
        Dim formTheme As New formThemeDialog

        ' Delete and Cancel are disabled and taken out of the tab order, OK is relabelled Close,
        ' and Enter presses Set Default, so the dialog serves only to pick and set the start-up
        ' theme.
        formTheme.btnDelete.Enabled = False
        formTheme.btnCancel.Enabled = False
        formTheme.btnDelete.TabStop = False
        formTheme.btnCancel.TabStop = False
        formTheme.btnOK.Text = "Close"
        formTheme.AcceptButton = formTheme.btnSetDefault
        formTheme.ShowDialog(Me)
        formTheme.Dispose()
    End Sub

    Private Sub rbtnViewFormStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnViewFormStandard.CheckedChanged
        ' Choosing simple unchecks this button and raises this event, so no handler on the simple
        ' button is needed to disable the group.
        If rbtnViewFormStandard.Checked Then
            GroupBoxSelectWindowSizeBarViews.Enabled = True
        Else
            GroupBoxSelectWindowSizeBarViews.Enabled = False
        End If

    End Sub

End Class
