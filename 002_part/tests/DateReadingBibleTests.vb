Imports System.Reflection

''' <summary>
''' The date, reading, Bible and help jobs of formReadings, each run through its menu item or
''' toolbar button, and the rules they rest on: the bounds of the date range, the fallback to the
''' Gospel and the blank verse list.
''' </summary>
Public Class DateReadingBibleTests

    ''' <summary>Answers each date dialog with the next of days (the last one again when they run out), and any other dialog with OK.</summary>
    Private Shared Function PickDays(ByVal ParamArray days() As Date) As Func(Of Form, DialogResult)
        Dim n As Integer = 0
        Return Function(form As Form) As DialogResult
                   If TypeOf form Is formDateDialog Then
                       CType(form, formDateDialog).MonthCalendar1.SetDate(days(Math.Min(n, days.Length - 1)))
                       n += 1
                   End If
                   Return DialogResult.OK
               End Function
    End Function

    ''' <summary>Starts the program on a new install folder and selects day through Date, Select Date.</summary>
    Private Shared Function StartOn(ByVal day As Date) As formReadings
        Dim form As formReadings = StartReadings(New DialogAnswerer(PickDays(day)))
        Using New DialogAnswerer(PickDays(day))
            form.MenuItemDateSelect.PerformClick()
        End Using
        Return form
    End Function

    Private Shared Function LongDate(ByVal day As Date) As String
        Return FormatDateTime(day, DateFormat.LongDate)
    End Function

    ''' <summary>The message of the guide's first and last day, as the dialog shows it.</summary>
    Private Shared ReadOnly RangeText As String = "View Date Range: Daily readings are available from " &
        #12/12/2026#.ToString("MMMM dd, yyyy") & " to " & #12/28/2026#.ToString("MMMM dd, yyyy") & "."

    ''' <summary>Runs one job with an answerer for its message boxes and returns what they said.</summary>
    Private Shared Function Said(ByVal job As Action) As String
        Using answerer As New DialogAnswerer()
            job()
            Return answerer.SeenText()
        End Using
    End Function

    ''' <summary>The date, day event, title, verse list and first words of the text on show.</summary>
    Private Shared Sub AssertShows(ByVal form As formReadings, ByVal day As Date, ByVal dayEvent As String,
                                   ByVal title As String, ByVal header As String, ByVal textStart As String)
        Assert.Equal(LongDate(day), form.Label3.Text)
        Assert.Equal(dayEvent, form.Label8.Text)
        Assert.Equal(title, form.Label2.Text)
        Assert.Equal(header, form.Label4.Text)
        Assert.StartsWith(textStart, form.Label5.Text)
    End Sub

#Region "Dates"

    <Fact>
    Public Sub NextDayFromTheMenuShowsTheNextDay()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Assert.Equal("", Said(AddressOf form.MenuItemDayNext.PerformClick))
            AssertShows(form, #12/16/2026#, "Wednesday of the Third Week of Advent", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Luke 7:18-23", "18 And John's disciples")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub PreviousDayFromTheToolBarShowsTheDayBefore()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Assert.Equal("", Said(Sub() ClickButton(form.ToolBarDayPrevious)))
            AssertShows(form, #12/14/2026#, "Saint John of the Cross, Priest and Doctor of the Church", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Matthew 21:23-27", "23 And when he was come")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub NextAndPreviousDayStopAtTheGuidesEnds()
        Dim form As formReadings = StartOn(#12/28/2026#)
        Try
            Assert.Equal(RangeText, Said(Sub() ClickButton(form.ToolBarDayNext)))
            Assert.Equal(RangeText, Said(AddressOf form.MenuItemDayNext.PerformClick))
            AssertShows(form, #12/28/2026#, "The Holy Innocents, Martyrs", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Matthew 2:13-18", "13 ")
            Using New DialogAnswerer(PickDays(#12/12/2026#))
                ClickButton(form.ToolBarDateSelect)
            End Using
            Assert.Equal(RangeText, Said(AddressOf form.MenuItemDayPrevious.PerformClick))
            Assert.Equal(RangeText, Said(Sub() ClickButton(form.ToolBarDayPrevious)))
            AssertShows(form, #12/12/2026#, "Saturday of the Second Week of Advent", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Matthew 17:9, 10-13", "9 ")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ViewDateRangeNamesTheGuideAndItsDays()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Assert.Equal(RangeText.Replace(": ", ": Daily Readings Project Data Version 1.0" & vbCrLf & vbCrLf),
                         Said(AddressOf form.MenuItemDateViewRange.PerformClick))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SelectDateAsksAgainForADayNotInTheGuide()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Using answerer As New DialogAnswerer(PickDays(#1/5/2027#, #12/20/2026#))
                ClickButton(form.ToolBarDateSelect)
                Assert.Equal({"Select Date: ", "Select Date: Selected date not found in the Daily Reading Guide.", "Select Date: "},
                             answerer.Seen.ToArray())
            End Using
            AssertShows(form, #12/20/2026#, "Fourth Sunday of Advent", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Luke 1:26-38", "26 And in the sixth month")
            ' Cancel after a day not in the guide keeps the day on show; a third date dialog would pick 16 December.
            Dim pick As Func(Of Form, DialogResult) = PickDays(#1/5/2027#, #12/16/2026#)
            Dim nDateDialogs As Integer = 0
            Using answerer As New DialogAnswerer(Function(f)
                                                     If TypeOf f Is formDateDialog Then nDateDialogs += 1
                                                     Return If(nDateDialogs = 2 AndAlso TypeOf f Is formDateDialog, DialogResult.Cancel, pick(f))
                                                 End Function)
                ClickButton(form.ToolBarDateSelect)
            End Using
            Assert.Equal(2, nDateDialogs)
            Assert.Equal(LongDate(#12/20/2026#), form.Label3.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

#End Region

#Region "Readings"

    <Fact>
    Public Sub EachReadingShowsItsTitleVerseListAndText()
        Dim form As formReadings = StartOn(#12/13/2026#)
        Try
            form.MenuItemReadingFirst.PerformClick()
            AssertShows(form, #12/13/2026#, "Third Sunday of Advent", "FIRST READING",
                        "First reading according to Isaiah 61:1-2, 10-11", "1 The spirit of the Lord is upon me")
            ClickButton(form.ToolBarReadingPsalm)
            AssertShows(form, #12/13/2026#, "Third Sunday of Advent", "PSALM",
                        "Luke 1:46-48, 49-50, 53-54", "46 And Mary said")
            form.MenuItemReadingSecond.PerformClick()
            AssertShows(form, #12/13/2026#, "Third Sunday of Advent", "SECOND READING",
                        "Second reading according to 1 Thessalonians 5:16-24", "16 Always rejoice.")
            ClickButton(form.ToolBarReadingGospel)
            AssertShows(form, #12/13/2026#, "Third Sunday of Advent", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to John 1:6-8, 19-28", "6 There was a man sent from God")
            ClickButton(form.ToolBarReadingFirst)
            Assert.Equal("FIRST READING", form.Label2.Text)
            form.MenuItemReadingPsalm.PerformClick()
            Assert.Equal("PSALM", form.Label2.Text)
            ClickButton(form.ToolBarReadingSecond)
            Assert.Equal("SECOND READING", form.Label2.Text)
            form.MenuItemReadingGospel.PerformClick()
            Assert.Equal("DAILY GOSPEL", form.Label2.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub AReadingTheDayLacksIsDisabledAndHiddenOnTheToolBar()
        Dim form As formReadings = StartOn(#12/13/2026#)
        Try
            For Each day As Date In {#12/13/2026#, #12/14/2026#, #12/20/2026#, #12/21/2026#}
                Using New DialogAnswerer(PickDays(day))
                    form.MenuItemDateSelect.PerformClick()
                End Using
                Dim sunday As Boolean = day.DayOfWeek = DayOfWeek.Sunday
                Assert.Equal(sunday, form.MenuItemReadingSecond.Enabled)
                Assert.Equal(sunday, form.ToolBarReadingSecond.Enabled)
                Assert.Equal(sunday, form.ToolBarReadingSecond.Visible)
                For Each item As MenuItem In {form.MenuItemReadingFirst, form.MenuItemReadingPsalm, form.MenuItemReadingGospel}
                    Assert.True(item.Enabled AndAlso item.Visible, item.Text)
                Next
                For Each button As ToolBarButton In {form.ToolBarReadingFirst, form.ToolBarReadingPsalm, form.ToolBarReadingGospel}
                    Assert.True(button.Enabled AndAlso button.Visible, button.ToolTipText)
                Next
            Next
        Finally
            ExitReadings(form)
        End Try
    End Sub

#End Region

#Region "Bibles"

    Private Shared Sub AssertBible(ByVal form As formReadings, ByVal name As String, ByVal textStart As String)
        Assert.Equal("Bible Reference: " & name, form.Label6.Text)
        Assert.Equal(name, form.StatusBarPanel1.Text)
        Assert.StartsWith(textStart, form.Label5.Text)
    End Sub

    <Fact>
    Public Sub BibleMenuItemsSwitchTheBible()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            AssertBible(form, "Douay-Rheims Bible", "28 But what think you?")
            form.MenuItemBible13.PerformClick()
            AssertBible(form, "King James Version", "28 But what think ye?")
            Assert.Equal("Holy Gospel of Jesus Christ according to Matthew 21:28-32", form.Label4.Text)
            form.MenuItemBible1.PerformClick()
            AssertBible(form, "Douay-Rheims Bible", "28 But what think you?")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub BibleButtonListsTheInstalledBiblesAndSwitchesToTheOneChosen()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Dim picker As New PopUpMenuPicker(form, "King James Version")
            ClickButton(form.ToolBarBibles)
            Assert.Equal({"Douay-Rheims Bible", "King James Version"}, picker.Listed.ToArray())
            AssertBible(form, "King James Version", "28 But what think ye?")
            picker = New PopUpMenuPicker(form, "Douay-Rheims Bible")
            ClickButton(form.ToolBarBibles)
            AssertBible(form, "Douay-Rheims Bible", "28 But what think you?")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub NextBibleSkipsTheBiblesNotInstalledAndWraps()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            ClickButton(form.ToolBarBibleNext)
            AssertBible(form, "King James Version", "28 But what think ye?")
            ClickButton(form.ToolBarBibleNext)
            AssertBible(form, "Douay-Rheims Bible", "28 But what think you?")
            ClickButton(form.ToolBarBibleNext)
            AssertBible(form, "King James Version", "28 But what think ye?")
        Finally
            ExitReadings(form)
        End Try
    End Sub

    ''' <summary>Runs a job and returns the text of the Bible Information box it shows.</summary>
    Private Shared Function BibleInformation(ByVal job As Action) As String
        Dim text As String = Nothing
        Using New DialogAnswerer(Function(dialog As Form) As DialogResult
                                     If TypeOf dialog Is formInfoDialogOK Then text = dialog.Text & ": " & CType(dialog, formInfoDialogOK).RichTextBox1.Text
                                     Return DialogResult.OK
                                 End Function)
            job()
        End Using
        Return text
    End Function

    <Fact>
    Public Sub BibleInformationDescribesTheCurrentBible()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Dim text As String = BibleInformation(AddressOf form.MenuItemBibleInformation.PerformClick)
            Assert.StartsWith("Bible Information: ", text)
            Assert.Contains("Douay-Rheims Bible", text)
            Assert.Contains("Bible Database: DRA Version 1.0", text)
            Assert.Contains("Public domain.", text)
            form.MenuItemBible13.PerformClick()
            text = BibleInformation(Sub() ClickButton(form.ToolBarBibleInfo))
            Assert.Contains("Bible Database: KJV Version 1.0", text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

#End Region

#Region "Help and status bar"

    <Fact>
    Public Sub HelpItemsAskTheHelpViewerToOpenTheirFiles()
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/helpviewer.sh")))
        Environment.SetEnvironmentVariable("HELP_VIEWER_LOG", log)
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Dim files As String() = {"helprdgs.chm", "helpproj.chm", "psupport.chm", "EULA_HBP.chm"}
            Assert.Equal("", Said(Sub()
                                      form.MenuItemHelpDailyReadings.PerformClick()
                                      form.MenuItemHelpTheProject.PerformClick()
                                      form.MenuItemHelpProductSupport.PerformClick()
                                      form.MenuItemEULA.PerformClick()
                                  End Sub))
            ' Each viewer runs as a process of its own, so the lines come in any order and a little later.
            Dim deadline As Date = Now.AddSeconds(20)
            Do While File.ReadAllLines(log).Length < files.Length AndAlso Now < deadline
                Threading.Thread.Sleep(100)
            Loop
            Assert.Equal(files.Select(Function(name) formReadings.strInstallPath & name).OrderBy(Function(line) line),
                         File.ReadAllLines(log).OrderBy(Function(line) line))
        Finally
            ExitReadings(form)
            Environment.SetEnvironmentVariable("HELP_VIEWER_LOG", Nothing)
            File.Delete(log)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductProjectDataAndSettingsVersions()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Dim names As String = Nothing
            Using New DialogAnswerer(Function(dialog As Form) As DialogResult
                                         If TypeOf dialog Is formAboutDialog Then names = CType(dialog, formAboutDialog).Label3.Text
                                         Return DialogResult.OK
                                     End Function)
                form.MenuItemHelpAbout.PerformClick()
            End Using
            ' Mono gives the product version as 1.0.0.0, which the program cuts to 1.0.0.
            Assert.Equal("Holy Bible Project  " & form.strProductVersion & vbNewLine & "Daily Readings Project Data  1.0" & vbNewLine & "Daily Readings Settings  1.0", names)
            Assert.StartsWith("1.0", form.strProductVersion)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheClockShowsInTheThirdStatusBarPanel()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            form.StatusBarPanel3.Text = ""
            Dim before As String = Now.ToLongDateString & "  " & Now.ToShortTimeString
            Dim deadline As Date = Now.AddSeconds(5)
            Do While form.StatusBarPanel3.Text = "" AndAlso Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Dim after As String = Now.ToLongDateString & "  " & Now.ToShortTimeString
            Assert.Contains(form.StatusBarPanel3.Text, {before, after})
            Assert.Equal("Douay-Rheims Bible", form.StatusBarPanel1.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub TheDateRangeRunsFromTheGuidesFirstToItsLastDay()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Assert.Equal(#12/12/2026#, formReadings.dateMin)
            Assert.Equal(#12/28/2026#, formReadings.dateMax)
            ' Next Day walks up to the last day and no further.
            For day As Integer = 16 To 28
                form.MenuItemDayNext.PerformClick()
                Assert.Equal(New Date(2026, 12, day), formReadings.dateSelected)
            Next
            Assert.Equal(RangeText, Said(AddressOf form.MenuItemDayNext.PerformClick))
            Assert.Equal(#12/28/2026#, formReadings.dateSelected)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub AMissingReadingFallsBackToTheGospel()
        Dim form As formReadings = StartOn(#12/13/2026#)
        Try
            ' A day without the reading shown turns to the Gospel.
            form.MenuItemReadingSecond.PerformClick()
            Assert.Equal("SECOND READING", form.Label2.Text)
            Assert.Equal("", Said(AddressOf form.MenuItemDayNext.PerformClick))
            AssertShows(form, #12/14/2026#, "Saint John of the Cross, Priest and Doctor of the Church", "DAILY GOSPEL",
                        "Holy Gospel of Jesus Christ according to Matthew 21:23-27", "23 And when he was come")
            ' A start-up reading the start day lacks does too.
            formReadings.Default_strReading = "SR"
            Using New DialogAnswerer(PickDays(#12/15/2026#))
                GetType(formReadings).GetMethod("LoadInitialReadingAndTheme", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
            End Using
            Dim sunday As Boolean = formReadings.dateSelected.DayOfWeek = DayOfWeek.Sunday OrElse formReadings.dateSelected = #12/25/2026#
            Assert.Equal(If(sunday, "SECOND READING", "DAILY GOSPEL"), form.Label2.Text)
            Assert.Equal(If(sunday, "SR", "GR"), CStr(Field(form, "strReading")))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ABlankVerseListIsRefused()
        Dim form As formReadings = StartOn(#12/15/2026#)
        Try
            Dim shown As String = form.Label5.Text
            For Each blank As String In {"", "   "}
                Assert.EndsWith(": Cannot process blank verse list", Said(Sub()
                                                                              GetType(formReadings).GetMethod("ReadVerseNarration", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {blank})
                                                                          End Sub))
            Next
            Assert.Equal(shown, form.Label5.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

#End Region

End Class
