Imports System.Reflection

''' <summary>Themes, start-up options, the tray icon, hiding and exit, and the rules they rest on.</summary>
Public Class ThemeStartUpTests

    ''' <summary>
    ''' Starts the program on a new install folder whose path ends in "\", as the program's own
    ''' (Application.StartupPath &amp; "\") does.
    ''' </summary>
    Friend Shared Function Start() As formReadings
        formReadings.strInstallPath = NewInstall().TrimEnd("/"c) & "\"
        Return ShowReadings(New DialogAnswerer(AddressOf PickGuideDay))
    End Function

    ''' <summary>Runs SQL on a database file with the sqlite3 tool and returns what it prints.</summary>
    Friend Shared Function Sqlite(ByVal file As String, ByVal sql As String) As String
        Dim info As New Diagnostics.ProcessStartInfo("sqlite3", """" & file.Replace("\", "/") & """ """ & sql & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using process As Diagnostics.Process = Diagnostics.Process.Start(info)
            Dim text As String = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return text.Trim()
        End Using
    End Function

    ''' <summary>Calls a control's non-public On... method, as the control does when it is used.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Runs an action on an open dialog after the answerer's timer tick has returned, so that the
    ''' message boxes it opens are answered too (Mono's timer does not tick inside its own tick).
    ''' The dialog stays open until the action closes it.
    ''' </summary>
    Private Shared Function Later(ByVal dialog As Form, ByVal action As Action) As DialogResult
        dialog.BeginInvoke(action)
        Return DialogResult.None
    End Function

    ''' <summary>
    ''' Answers the theme dialog: selects a theme, clicks the given button, if any, and closes with
    ''' OK. Every other dialog, the theme dialog's message boxes among them, gets OK.
    ''' </summary>
    Private Shared Function InThemeDialog(ByVal description As String, Optional ByVal button As Func(Of formThemeDialog, Button) = Nothing) As Func(Of Form, DialogResult)
        Return Function(f)
                   If TypeOf f IsNot formThemeDialog Then Return DialogResult.OK
                   Dim dialog As formThemeDialog = CType(f, formThemeDialog)
                   Return Later(dialog, Sub()
                                            dialog.ListBox1.SelectedIndex = dialog.ListBox1.FindStringExact(description)
                                            If button IsNot Nothing Then button(dialog).PerformClick()
                                            dialog.DialogResult = DialogResult.OK
                                        End Sub)
               End Function
    End Function

    ''' <summary>The themes the theme dialog lists, and the one it preselects as the default.</summary>
    Private Shared Function ThemeList(ByVal form As formReadings, ByRef strDefault As String) As String()
        Dim names() As String = Nothing
        Dim strMarked As String = Nothing
        Using New DialogAnswerer(Function(f)
                                     Dim dialog As formThemeDialog = TryCast(f, formThemeDialog)
                                     If dialog Is Nothing Then Return DialogResult.OK
                                     names = dialog.ListBox1.Items.Cast(Of Object)().Select(Function(item) CStr(item("Description"))).ToArray()
                                     If dialog.Label7.Text = "Default at start-up" Then strMarked = CStr(dialog.ListBox1.SelectedItem("Description"))
                                     Return DialogResult.Cancel
                                 End Function)
            form.MenuItemThemeOpen.PerformClick()
        End Using
        strDefault = strMarked
        Return names
    End Function

    ''' <summary>
    ''' Saves the current theme, typing the given names one after another into the name prompt, and
    ''' cancelling it when they run out. Returns what the prompt showed each time: text, then label.
    ''' </summary>
    Private Shared Function SaveTheme(ByVal form As formReadings, ByVal asDefault As Boolean, ByVal ParamArray names() As String) As List(Of String)
        Dim prompts As New List(Of String)
        Using New DialogAnswerer(Function(f)
                                     If TypeOf f IsNot InputDialog Then Return DialogResult.OK
                                     Dim dialog As InputDialog = CType(f, InputDialog)
                                     prompts.Add(dialog.TextBox1.Text & " | " & dialog.Label1.Text)
                                     ' The prompt shows this same dialog again, which the answerer skips while it is tagged.
                                     dialog.Tag = Nothing
                                     If prompts.Count > names.Length Then Return DialogResult.Cancel
                                     dialog.TextBox1.Text = names(prompts.Count - 1)
                                     dialog.CheckBox1.Checked = asDefault
                                     Return DialogResult.OK
                                 End Function)
            form.MenuItemThemeSave.PerformClick()
        End Using
        Return prompts
    End Function

    <Fact>
    Public Sub OpenThemeAppliesTheChosenTheme()
        Dim form As formReadings = Start()
        Try
            Using answerer As New DialogAnswerer(InThemeDialog("Parchment"))
                form.MenuItemThemeOpen.PerformClick()
                Assert.Single(answerer.Seen)
            End Using
            Assert.Equal(3, formReadings.nTheme)
            Assert.NotNull(form.PanelReadings.BackgroundImage)
            Assert.Equal(-7650029, form.Label2.ForeColor.ToArgb())
            ' The toolbar button opens the same dialog.
            Using New DialogAnswerer(InThemeDialog("Night Sky"))
                ClickButton(form.ToolBarTheme)
            End Using
            Assert.Equal(4, formReadings.nTheme)
            Assert.Null(form.PanelReadings.BackgroundImage)
            Assert.Equal(-15132304, form.PanelReadings.BackColor.ToArgb())
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub NextThemeStepsThroughTheThemesInOrder()
        Dim form As formReadings = Start()
        Try
            ' Theme 2 stands for a random other theme.
            ClickButton(form.ToolBarThemeNext)
            Assert.Equal(2, formReadings.nTheme)
            Assert.Contains(CType(Field(form, "Theme"), formReadings.ThemeSettings).Number, {1, 3, 4, 5})
            ' Then on in nTheme order, wrapping after the last.
            For Each nNext As Integer In {3, 4, 5, 1}
                ClickButton(form.ToolBarThemeNext)
                Assert.Equal(nNext, formReadings.nTheme)
                Assert.Equal(nNext, CType(Field(form, "Theme"), formReadings.ThemeSettings).Number)
            Next
            Assert.Equal(-16744320, form.Label3.ForeColor.ToArgb())
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SavedThemeIsListedAndCanBeTheDefault()
        Dim form As formReadings = Start()
        Try
            SaveTheme(form, True, "Evening")
            Dim strDefault As String = Nothing
            Assert.Equal({"Classic", "Random Theme", "Parchment", "Night Sky", "Large Print", "Evening"}, ThemeList(form, strDefault))
            Assert.Equal("Evening", strDefault)
            Assert.Equal(6, formReadings.Default_nTheme)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SaveThemeRefusesLongAndExistingNames()
        Dim form As formReadings = Start()
        Try
            Dim prompts As List(Of String) = SaveTheme(form, False, "A name that is longer than thirty", "Classic")
            ' The prompt offers the next free theme number's name.
            Assert.StartsWith("Theme 6 | Please enter name", prompts(0))
            ' A name over 30 characters is cut to 30 and asked for again.
            Assert.StartsWith("A name that is longer than thi | Please enter name", prompts(1))
            ' A name that exists is asked for again, and cancelling saves nothing.
            Assert.Contains("The name Classic already exists.", prompts(2))
            Assert.Equal(3, prompts.Count)
            Assert.Equal(5, ThemeList(form, Nothing).Length)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ThemeDialogSetsTheDefaultTheme()
        Dim form As formReadings = Start()
        Try
            Using answerer As New DialogAnswerer(InThemeDialog("Night Sky", Function(d) d.btnSetDefault))
                form.MenuItemThemeOpen.PerformClick()
                Assert.Contains("Default Theme: Night Sky was successfully set as the default theme.", answerer.SeenText())
            End Using
            Dim strDefault As String = Nothing
            ThemeList(form, strDefault)
            Assert.Equal("Night Sky", strDefault)
            Assert.Equal(4, formReadings.Default_nTheme)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRefusesBuiltInThemesAndMovesADeletedDefaultToThemeOne()
        Dim form As formReadings = Start()
        Try
            SaveTheme(form, True, "Evening")
            Using answerer As New DialogAnswerer(InThemeDialog("Classic", Function(d) d.btnDelete))
                form.MenuItemThemeOpen.PerformClick()
                Assert.Contains("Delete Theme: Classic is a built-in theme and cannot be deleted.", answerer.SeenText())
            End Using
            Using answerer As New DialogAnswerer(InThemeDialog("Evening", Function(d) d.btnDelete))
                form.MenuItemThemeOpen.PerformClick()
                Assert.Contains("Delete Theme: Evening will be deleted.", answerer.SeenText())
            End Using
            Assert.Equal({"Classic", "Random Theme", "Parchment", "Night Sky", "Large Print"}, ThemeList(form, Nothing))
            Assert.Equal(1, formReadings.Default_nTheme)
            Assert.Equal("1", Sqlite(formReadings.strSettingsUserPathFilename, "SELECT Default_nTheme FROM StartUp"))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub StartUpOptionsAreWrittenOnExitAndAppliedAtTheNextStart()
        Dim form As formReadings = Start()
        Dim strShown As String = Nothing
        Try
            Using New DialogAnswerer(Function(f)
                                         If TypeOf f IsNot formStartUpDialog Then Return InThemeDialog("Large Print", Function(d) d.btnSetDefault)(f)
                                         Dim dialog As formStartUpDialog = CType(f, formStartUpDialog)
                                         strShown = String.Join(",", dialog.RadioButtonActivateAtStartUp.Checked, dialog.RadioButtonGR.Checked, dialog.rbtnViewFormStandard.Checked, dialog.rbtnWindowNormal.Checked, dialog.chkboxViewToolBars.Checked)
                                         Return Later(dialog, Sub()
                                                                  dialog.ComboBoxBibleList.SelectedItem = "King James Version"
                                                                  dialog.RadioButtonFR.Checked = True
                                                                  dialog.chkboxViewToolBars.Checked = False
                                                                  dialog.rbtnWindowVertical.Checked = True
                                                                  ' The theme link opens the theme dialog, to set the default there.
                                                                  Raise(dialog.LinkLabelTheme, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(dialog.LinkLabelTheme.Links(0)))
                                                                  dialog.DialogResult = DialogResult.OK
                                                              End Sub)
                                     End Function)
                ClickButton(form.ToolBarStartUpOptions)
            End Using
            ' The dialog showed the current defaults.
            Assert.Equal("True,True,True,True,True", strShown)
            ExitReadings(form)
            formReadings.FirstLoad = True
            form = ShowReadings(New DialogAnswerer(AddressOf PickGuideDay))
            Assert.Equal("Bible Reference: King James Version", form.Label6.Text)
            Assert.Equal("FIRST READING", form.Label2.Text)
            Assert.False(form.PanelToolBars.Visible)
            Assert.Equal(New Drawing.Rectangle(0, 0, Screen.PrimaryScreen.Bounds.Width \ 2, Screen.PrimaryScreen.Bounds.Height), form.Bounds)
            Assert.Equal(5, formReadings.nTheme)
        Finally
            If Not form.IsDisposed Then ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingHidesToTheTrayIconWhoseMenuShowsHidesAndExits()
        Dim form As formReadings = Start()
        Try
            Dim menu As Menu.MenuItemCollection = form.cmReadingIcon.MenuItems
            form.Close()
            Assert.False(form.Visible)
            Assert.True(menu(0).Visible)
            Assert.False(menu(1).Visible)
            Raise(form.ReadingIcon, "OnDoubleClick", EventArgs.Empty)
            Assert.True(form.Visible)
            Assert.False(menu(0).Visible)
            menu(1).PerformClick()
            Assert.False(form.Visible)
            menu(0).PerformClick()
            Assert.True(form.Visible)
            ' Hide and Show in the File menu.
            form.MenuItemHide.PerformClick()
            Assert.False(form.Visible)
            form.MenuItemShow.PerformClick()
            Assert.True(form.Visible)
            ' The icon's Exit leaves the program, also while it is hidden.
            form.MenuItemHide.PerformClick()
            Assert.Equal("Exit Holy Bible Project", menu(3).Text)
            menu(3).PerformClick()
            Assert.True(form.IsDisposed)
        Finally
            If Not form.IsDisposed Then ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ExitBeforeTheDailyViewTimeAsksYesNoOrCancel()
        Dim form As formReadings = Start()
        Try
            ' Daily at 11:59 PM, set through the Start-Up Options, is still ahead (but in the last minute of a day).
            Using New DialogAnswerer(Function(f)
                                         If TypeOf f IsNot formStartUpDialog Then Return DialogResult.OK
                                         CType(f, formStartUpDialog).RadioButtonActivateDailyTime.Checked = True
                                         CType(f, formStartUpDialog).DateTimePickerActivateTime.Value = Today.AddMinutes(23 * 60 + 59)
                                         Return DialogResult.OK
                                     End Function)
                form.MenuItemStartUpOptions.PerformClick()
            End Using
            Assert.Equal("23:59", formReadings.ActivateTime.ToString("HH:mm"))
            Using answerer As New DialogAnswerer(Function(f) DialogResult.Cancel)
                form.MenuItemExit.PerformClick()
                Assert.Contains("Exit Daily Readings: You have set the Daily Readings viewing time", answerer.SeenText())
            End Using
            Assert.True(form.Visible)
            Using New DialogAnswerer(Function(f) DialogResult.No)
                form.MenuItemExit.PerformClick()
            End Using
            Assert.False(form.Visible)
            Assert.False(form.IsDisposed)
            Using New DialogAnswerer(Function(f) DialogResult.Yes)
                form.MenuItemExit.PerformClick()
            End Using
            Assert.True(form.IsDisposed)
            ' The next start keeps the readings hidden until that time.
            formReadings.FirstLoad = True
            form = ShowReadings(New DialogAnswerer(AddressOf PickGuideDay))
            Assert.True(formReadings.ActivateDailyTime)
            Assert.False(form.Visible)
        Finally
            formReadings.ActivateDailyTime = False
            If Not form.IsDisposed Then ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub TimerShowsTheHiddenWindowAtTheDailyViewTime()
        Dim form As formReadings = Start()
        Try
            form.MenuItemHide.PerformClick()
            formReadings.ActivateDailyTime = True
            formReadings.ActivateTime = Now.AddMinutes(1)
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Assert.False(form.Visible)
            formReadings.ActivateTime = Now
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Assert.True(form.Visible)
        Finally
            formReadings.ActivateDailyTime = False
            ExitReadings(form)
        End Try
    End Sub

End Class
