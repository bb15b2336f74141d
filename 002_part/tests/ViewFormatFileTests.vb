Imports System.Drawing
Imports System.Reflection

''' <summary>The View, Format, File and Edit jobs, and the text-size and save-format rules they rest on.</summary>
Public Class ViewFormatFileTests

    ''' <summary>
    ''' Reaches the private instance members of the form and of FileDialog. A Shared or public
    ''' member is not found with these flags, so GetMethod or GetField returns Nothing and the next
    ''' call on it throws.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Starts the program on the reading of 15 December 2026.</summary>
    Private Shared Function Start() As formReadings
        ' The first answerer is active while StartReadings brings the form up and lets
        ' PickGuideDay handle what opens then. A plain answerer is then scoped to ChangeDate
        ' alone, so a dialog raised by the date change is closed before any test starts.
        Dim form As formReadings = StartReadings(New DialogAnswerer(AddressOf PickGuideDay))
        Using New DialogAnswerer()
            ' ChangeDate is private, so it is called through Run. Every reading text, day event
            ' and date asserted in the tests below depends on this fixed day.
            Run(form, "ChangeDate", #12/15/2026#)
        End Using
        Return form
    End Function

    ''' <summary>
    ''' Answers the font, colour or file dialog that opens, which fill sets up. Message boxes get OK.
    ''' </summary>
    Private Shared Function Answer(ByVal fill As Action(Of CommonDialog)) As DialogAnswerer
        ' The callback gets each form that opens. CommonDialogOf gives Nothing for a form that
        ' hosts no common dialog, such as a message box, and that form gets OK.
        Return New DialogAnswerer(
            Function(f)
                Dim dialog As CommonDialog = DialogAnswerer.CommonDialogOf(f)
                If dialog Is Nothing Then Return DialogResult.OK
                fill(dialog)
                ' A fill that presses a button itself, as TypeFile does, has already set
                ' DialogResult, and that result is kept. A fill that only sets a font or colour
                ' leaves it at None, so OK is returned to accept the value.
                Return If(f.DialogResult = DialogResult.None, DialogResult.OK, f.DialogResult)
            End Function)
    End Function

    ''' <summary>Types a file name into a file dialog and presses its Open or Save button.</summary>
    Private Shared Function TypeFile(ByVal name As String) As DialogAnswerer
        Return Answer(
            Sub(d)
                ' The name box and the Open/Save button are private fields of FileDialog. Setting
                ' the text and clicking the button sends the name through the dialog as if a user
                ' had typed it. If either field is absent, GetValue on Nothing throws.
                CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(d), ComboBox).Text = name
                CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(d), Button).PerformClick()
            End Sub)
    End Function

    ''' <summary>Clicks a toolbar button whose menu drops down, and picks item from it as a user's click does.</summary>
    Private Shared Sub ChooseFromDropDown(ByVal button As ToolBarButton, ByVal item As MenuItem)
        ' The picker is made before the click so it is already waiting when the drop-down menu
        ' appears. It is given the item's trimmed text, so padding spaces in the menu caption do
        ' not stop the match.
        Dim picker As New PopUpMenuPicker(button.Parent.FindForm(), item.Text.Trim())
        ClickButton(button)
    End Sub

    ''' <summary>
    ''' Invoke wraps any exception from the form's method in a TargetInvocationException, so a
    ''' failure shows up under that type.
    ''' </summary>
    Private Shared Sub Run(ByVal form As formReadings, ByVal method As String, ByVal ParamArray args As Object())
        GetType(formReadings).GetMethod(method, Hidden).Invoke(form, args)
    End Sub

    <Fact>
    Public Sub VerseNumbersHideAndShowFromMenuAndToolbar()
        Dim form As formReadings = Start()
        Try
            ' The reading opens with its first verse number. When numbers are hidden, no "  29 "
            ' with two leading spaces remains either, which shows the later verses lose their
            ' numbers too, not just the first.
            Assert.StartsWith("28 But what think you?", form.Label5.Text)
            form.MenuItemViewVerseNumber.PerformClick()
            Assert.StartsWith("But what think you?", form.Label5.Text)
            Assert.DoesNotContain("  29 ", form.Label5.Text)
            ' The menu caption switches to Show. A click on the toolbar button then brings the
            ' numbers back and switches its tooltip, so the menu and the toolbar act on one
            ' setting.
            Assert.Equal("Show &Verse Numbers", form.MenuItemViewVerseNumber.Text)
            ClickButton(form.ToolBarViewVerseNumber)
            Assert.StartsWith("28 But what think you?", form.Label5.Text)
            Assert.Equal("Hide Verse Numbers", form.ToolBarViewVerseNumber.ToolTipText)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub DayEventHidesWithTheNotesAndComesBack()
        Dim form As formReadings = Start()
        Try
            ' Label8 carries the day event and Label7 the note under it. While the event is
            ' hidden, Label7 falls back to the program title, and the second click restores both
            ' along with the Hide caption.
            Assert.True(form.Label8.Visible)
            Assert.Equal("Tuesday of the Third Week of Advent", form.Label8.Text)
            Assert.StartsWith("Readings in some countries", form.Label7.Text)
            form.MenuItemViewDayEvent.PerformClick()
            Assert.False(form.Label8.Visible)
            Assert.Equal("Holy Bible Project: Daily Readings", form.Label7.Text)
            form.MenuItemViewDayEvent.PerformClick()
            Assert.True(form.Label8.Visible)
            Assert.Equal("Hide Reading Topic Or Day &Event", form.MenuItemViewDayEvent.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub BarsAndMainMenuToggleFromTheViewMenuAndTheContextMenus()
        Dim form As formReadings = Start()
        Try
            ' The window's context menu carries the bar items after its own.
            Dim cmToolBars As MenuItem = form.ContextMenuReadings.MenuItems(6)
            Dim cmStatusBar As MenuItem = form.ContextMenuReadings.MenuItems(7)
            Assert.Equal({"Tool Bars", "Status Bar"}, {cmToolBars.Text, cmStatusBar.Text})
            form.MenuItemViewToolBars.PerformClick()
            form.MenuItemViewStatusBar.PerformClick()
            Assert.False(form.PanelToolBars.Visible)
            Assert.False(form.StatusBarReadings.Visible)
            Assert.Equal("Show T&ool Bar", form.MenuItemViewToolBars.Text)
            ' The Checked marks on the window's context menu follow the bars even when the main
            ' menu hid them.
            Assert.False(cmToolBars.Checked OrElse cmStatusBar.Checked)
            ' Back from the window's context menu, then off and on from the bars' own menu.
            cmToolBars.PerformClick()
            cmStatusBar.PerformClick()
            Assert.True(form.PanelToolBars.Visible AndAlso form.ToolBarReadings.Visible)
            Assert.True(form.StatusBarReadings.Visible)
            ' cmItemToolBars belongs to the bars' own menu and cmToolBars to the window's context
            ' menu, yet both show the same check, so the two menus stay in step.
            Assert.True(form.cmItemToolBars.Checked AndAlso cmStatusBar.Checked)
            form.cmItemStatusBar.PerformClick()
            Assert.False(form.StatusBarReadings.Visible)
            form.cmItemStatusBar.PerformClick()
            Assert.True(form.StatusBarReadings.Visible)
            ' The main menu.
            form.cmItemMainMenu.PerformClick()
            ' Hiding the main menu sets Form.Menu to Nothing rather than hiding its items. Showing
            ' it again restores the very same MainMenuReadings instance.
            Assert.Null(form.Menu)
            Assert.False(form.cmItemMainMenu.Checked)
            form.cmItemMainMenu.PerformClick()
            Assert.Same(form.MainMenuReadings, form.Menu)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub WindowSizesFromMenuDropDownAndContextMenu()
        Dim form As formReadings = Start()
        ' All expected bounds are worked out from the primary screen, so they match only when the
        ' form sizes itself against that screen.
        Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        Try
            ' The start centres the window at 75% of the screen.
            Dim normal As New Rectangle(screen.Width \ 8, screen.Height \ 8, screen.Width * 3 \ 4, screen.Height * 3 \ 4)
            Assert.Equal(normal, form.Bounds)
            form.MenuItemWindowHorizontal.PerformClick()
            ' Horizontal is full width over the top half, for example 1920 by 540 at the origin.
            ' Vertical is the left half at full height.
            Assert.Equal(New Rectangle(0, 0, screen.Width, screen.Height \ 2), form.Bounds)
            form.MenuItemWindowNormal.PerformClick()
            Assert.Equal(normal, form.Bounds)
            ' Each size is reached three ways: the main menu, the toolbar drop-down, and a direct
            ' click on the context-menu item. That shows all three share one handler path.
            ChooseFromDropDown(form.ToolBarWindowSizes, form.cmItemWindowVertical)
            Assert.Equal(New Rectangle(0, 0, screen.Width \ 2, screen.Height), form.Bounds)
            form.cmItemWindowHorizontal.PerformClick()
            Assert.Equal(New Rectangle(0, 0, screen.Width, screen.Height \ 2), form.Bounds)
            ChooseFromDropDown(form.ToolBarWindowSizes, form.cmItemWindowNormal)
            Assert.Equal(normal, form.Bounds)
            form.MenuItemWindowVertical.PerformClick()
            Assert.Equal(New Rectangle(0, 0, screen.Width \ 2, screen.Height), form.Bounds)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SimpleFlatStyleAndBackWithItsWindowStateToolbar()
        Dim form As formReadings = Start()
        Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        Try
            ' The simple style drops the border, the main menu, the status bar and the main
            ' toolbar. Only the window-state toolbar is left, undocked, and the context menu keeps
            ' a single visible item.
            form.MenuItemViewForm.PerformClick()
            Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
            Assert.Null(form.Menu)
            Assert.False(form.StatusBarReadings.Visible OrElse form.ToolBarReadings.Visible)
            Assert.True(form.PanelToolBars.Visible AndAlso form.ToolBarWindowState.Visible)
            Assert.Equal(DockStyle.None, form.PanelToolBars.Dock)
            ' Only visible items are counted. Hidden items stay in the collection, which is why
            ' the bar items sit at indices 6 and 7 even though they are fifth and sixth among the
            ' visible ones.
            Assert.Equal({"Select All and Copy"}, form.ContextMenuReadings.MenuItems.Cast(Of MenuItem)() _
                .Where(Function(item) item.Visible).Select(Function(item) item.Text).ToArray())
            ' The window-state toolbar sizes, hides and leaves the flat style.
            ClickButton(form.ToolBarBtnHorizontal)
            Assert.Equal(New Rectangle(0, 0, screen.Width, screen.Height \ 2), form.Bounds)
            ClickButton(form.ToolBarBtnVertical)
            Assert.Equal(New Rectangle(0, 0, screen.Width \ 2, screen.Height), form.Bounds)
            ClickButton(form.ToolBarBtnCenter)
            ' Only Location is checked: Center moves the window to the corner point the normal
            ' size uses, whatever size the window then has.
            Assert.Equal(New Point(screen.Width \ 8, screen.Height \ 8), form.Location)
            ClickButton(form.ToolBarBtnHide)
            ' Once hidden, the form is brought back through MenuItemShow, because none of the
            ' form's own controls can be clicked while it is invisible.
            Assert.False(form.Visible)
            form.MenuItemShow.PerformClick()
            Assert.True(form.Visible)
            ClickButton(form.ToolBarBtnViewForm)
            ' Leaving the simple style restores the border, the same main menu instance, both bars
            ' and the full context menu, and it hides the window-state toolbar again.
            Assert.Equal(FormBorderStyle.Sizable, form.FormBorderStyle)
            Assert.Same(form.MainMenuReadings, form.Menu)
            Assert.True(form.ToolBarReadings.Visible AndAlso form.StatusBarReadings.Visible)
            Assert.False(form.ToolBarWindowState.Visible)
            Assert.Equal({"Select All and Copy", "-", "Main Menu", "-", "Tool Bars", "Status Bar"}, form.ContextMenuReadings.MenuItems.Cast(Of MenuItem)() _
                .Where(Function(item) item.Visible).Select(Function(item) item.Text).ToArray())
            ' Again from the window sizes' drop-down.
            ChooseFromDropDown(form.ToolBarWindowSizes, form.cmItemViewSimple)
            Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheReadingFont()
        Dim form As formReadings = Start()
        Try
            ' The named family must be installed. Otherwise GDI+ substitutes another family and
            ' the name asserts fail.
            Using Answer(Sub(d) CType(d, FontDialog).Font = New Font("DejaVu Serif", 14, FontStyle.Italic))
                form.MenuItemFmtFont.PerformClick()
            End Using
            Assert.Equal("DejaVu Serif", form.Label5.Font.Name)
            Assert.Equal(14.0F, form.Label5.Font.Size)
            Assert.Equal(FontStyle.Italic, form.Label5.Font.Style)
            ' Titles are 1.2 times larger and the subtitle bold.
            Assert.Equal(16.8, form.Label2.Font.Size, 3)
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic, form.Label2.Font.Style)
            ' The panel shows the font name and the band for the size; 14 points is the Large step
            ' in the table checked below.
            Assert.Equal("DejaVu Serif, Large", form.StatusBarPanel2.Text)
            ' Cancel changes nothing.
            Using New DialogAnswerer()
                form.cmItemFmtFont.PerformClick()
            End Using
            Assert.Equal("DejaVu Serif", form.Label5.Font.Name)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub TextSizeMenuAndToolbarButtonsChangeTheSize()
        Dim form As formReadings = Start()
        Try
            ' Smaller is 10 points, and Label3 becomes 12, which is the same 1.2 ratio the titles
            ' use. Up from 10 is 11 (Small), and two steps down from 11 reach 10 and then 9
            ' (Smallest).
            form.MenuItemTextSizeSmaller.PerformClick()
            Assert.Equal(10.0F, form.Label5.Font.Size)
            Assert.Equal(12.0, form.Label3.Font.Size, 3)
            Assert.EndsWith(", Smaller", form.StatusBarPanel2.Text)
            ClickButton(form.ToolBarTextSizeUp)
            Assert.Equal(11.0F, form.Label5.Font.Size)
            Assert.EndsWith(", Small", form.StatusBarPanel2.Text)
            ClickButton(form.ToolBarTextSizeDown)
            ClickButton(form.ToolBarTextSizeDown)
            Assert.Equal(9.0F, form.Label5.Font.Size)
            Assert.EndsWith(", Smallest", form.StatusBarPanel2.Text)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub TextSizeStepsAndTheirStatusBands()
        Dim form As formReadings = Start()
        Try
            ' The menu's seven sizes, each with its band.
            Dim items = {form.MenuItemTextSizeSmallest, form.MenuItemTextSizeSmaller, form.MenuItemTextSizeSmall,
                         form.MenuItemTextSizeMedium, form.MenuItemTextSizeLarge, form.MenuItemTextSizeLarger, form.MenuItemTextSizeLargest}
            ' The steps are one point apart up to 12 and two points apart above it, so the seven
            ' menu items map one to one onto these sizes and bands.
            Dim sizes As Single() = {9, 10, 11, 12, 14, 16, 18}
            Dim bands = {"Smallest", "Smaller", "Small", "Medium", "Large", "Larger", "Largest"}
            For i As Integer = 0 To 6
                items(i).PerformClick()
                Assert.Equal(sizes(i), form.Label5.Font.Size)
                Assert.Equal(form.Label5.Font.Name & ", " & bands(i), form.StatusBarPanel2.Text)
            Next
            ' Down from the largest walks every step, and stops at the smallest.
            For i As Integer = 5 To 0 Step -1
                Run(form, "ChangeTextSize", "down")
                Assert.Equal(sizes(i), form.Label5.Font.Size)
            Next
            Run(form, "ChangeTextSize", "down")
            Assert.Equal(9.0F, form.Label5.Font.Size)
            ' Up walks them back, and stops at the largest.
            For i As Integer = 1 To 6
                Run(form, "ChangeTextSize", "up")
                Assert.Equal(sizes(i), form.Label5.Font.Size)
            Next
            Run(form, "ChangeTextSize", "up")
            Assert.Equal(18.0F, form.Label5.Font.Size)
            ' A size between the steps shows the band it lies in and steps to its neighbours.
            form.Label5.Font = New Font(form.Label5.Font.Name, 13.5F)
            Run(form, "DisplayTextSize")
            Assert.EndsWith(", Medium", form.StatusBarPanel2.Text)
            Run(form, "ChangeTextSize", "down")
            Assert.Equal(11.0F, form.Label5.Font.Size)
            ' The size is set back to 13.5 because the down step moved it to 11.
            form.Label5.Font = New Font(form.Label5.Font.Name, 13.5F)
            Run(form, "ChangeTextSize", "up")
            Assert.Equal(14.0F, form.Label5.Font.Size)
            ' Another word changes nothing.
            Run(form, "ChangeTextSize", "larger")
            Assert.Equal(14.0F, form.Label5.Font.Size)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ColourDialogsColourTheirLabelPairs()
        Dim form As formReadings = Start()
        Try
            ' Each colour command colours a pair of labels: subtitle colour gives Label2 and
            ' Label8, date colour gives Label3 and Label6, and verse narration gives Label4 and
            ' Label5. The context-menu date item has the same effect as the main-menu one.
            Using Answer(Sub(d) CType(d, ColorDialog).Color = Color.Green)
                form.MenuItemFmtSubTitleColor.PerformClick()
            End Using
            Using Answer(Sub(d) CType(d, ColorDialog).Color = Color.Blue)
                form.cmItemFmtDateColor.PerformClick()
            End Using
            Using Answer(Sub(d) CType(d, ColorDialog).Color = Color.Red)
                form.MenuItemFmtVerseNarrationColor.PerformClick()
            End Using
            Assert.Equal({Color.Green, Color.Green, Color.Blue, Color.Blue, Color.Red, Color.Red},
                         {form.Label2.ForeColor, form.Label8.ForeColor, form.Label3.ForeColor, form.Label6.ForeColor, form.Label4.ForeColor, form.Label5.ForeColor})
            ' Cancel keeps the colour.
            Using New DialogAnswerer()
                form.MenuItemFmtDateColor.PerformClick()
            End Using
            Assert.Equal(Color.Blue, form.Label3.ForeColor)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub BackgroundColourTextureAndPicture()
        Dim form As formReadings = Start()
        Try
            Using Answer(Sub(d) CType(d, ColorDialog).Color = Color.LightBlue)
                form.MenuItemFmtBackgroundColor.PerformClick()
            End Using
            Assert.Equal(Color.LightBlue, form.PanelReadings.BackColor)
            ' The texture dialog opens in the background folder.
            Dim folder As String = Nothing
            ' This answerer only records InitialDirectory and cancels, so nothing is loaded. The
            ' dialog must open in the folder held in strBackgroundPath.
            Using New DialogAnswerer(Function(f)
                                         folder = CType(DialogAnswerer.CommonDialogOf(f), FileDialog).InitialDirectory
                                         Return DialogResult.Cancel
                                     End Function)
                form.MenuItemFmtBackgroundTexture.PerformClick()
            End Using
            Assert.Equal(formReadings.strBackgroundPath, folder)
            ' A bare name is taken in the folder the dialog shows, which is the background folder
            ' checked above, so a file of this name has to exist there. The upper-case ending is
            ' part of the case.
            Using TypeFile("texture.JPG")
                form.MenuItemFmtBackgroundTexture.PerformClick()
            End Using
            Assert.NotNull(form.PanelReadings.BackgroundImage)
            ' The reference is kept so the failed load below can be checked by identity.
            Dim texture As Image = form.PanelReadings.BackgroundImage
            ' A file that is no image says so and keeps the texture.
            Dim notImage As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
            File.WriteAllText(notImage, "not an image")
            Using answerer As DialogAnswerer = TypeFile(notImage)
                form.cmItemFmtBackgroundPicture.PerformClick()
                Assert.Contains("Background Image: ", answerer.SeenText())
            End Using
            ' After the failed load the panel still holds the same image object, not a
            ' replacement.
            Assert.Same(texture, form.PanelReadings.BackgroundImage)
            File.Delete(notImage)
            ' A colour clears the picture.
            Using Answer(Sub(d) CType(d, ColorDialog).Color = Color.Moccasin)
                form.cmItemFmtBackgroundColor.PerformClick()
            End Using
            ' Choosing a colour sets BackgroundImage to Nothing, so the colour is what shows.
            Assert.Null(form.PanelReadings.BackgroundImage)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheReading()
        Dim form As formReadings = Start()
        ' File.Delete in Finally does not throw if the save never wrote this file.
        Dim saved As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".rtf")
        Try
            Using TypeFile(saved)
                form.MenuItemSaveAs.PerformClick()
            End Using
            Dim rtb As New RichTextBox()
            ' LoadFile in RichText mode throws on a file that is not RTF, so this line also checks
            ' the format before the asserts check the heading, long date, day event, numbered
            ' first verse and reference line.
            rtb.LoadFile(saved, RichTextBoxStreamType.RichText)
            Assert.StartsWith("DAILY GOSPEL", rtb.Text)
            Assert.Contains("Tuesday, 15 December 2026", rtb.Text)
            Assert.Contains("Tuesday of the Third Week of Advent", rtb.Text)
            Assert.Contains("28 But what think you?", rtb.Text)
            Assert.Contains("Bible Reference: Douay-Rheims Bible", rtb.Text)
        Finally
            File.Delete(saved)
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SaveFormatFollowsTheFileEnding()
        Dim form As formReadings = Start()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            ' .rtf and .doc (any case) take rich text; .txt, .docx and any other ending plain text.
            For Each name As String In {"a.rtf", "b.DOC", "c.txt", "d.docx", "e.dat"}
                Using TypeFile(Path.Combine(folder, name))
                    ClickButton(form.ToolBarSaveAs)
                End Using
                Dim text As String = File.ReadAllText(Path.Combine(folder, name))
                ' Lower-casing before EndsWith makes "b.DOC" count as rich text, matching the
                ' any-case rule.
                If name.ToLower().EndsWith(".rtf") OrElse name.ToLower().EndsWith(".doc") Then
                    Assert.StartsWith("{\rtf1", text)
                Else
                    Assert.StartsWith("DAILY GOSPEL", text)
                    Assert.Contains("Bible Reference: Douay-Rheims Bible", text)
                End If
            Next
        Finally
            ' The recursive delete removes every saved file along with the folder, even when an
            ' assert failed partway through.
            Directory.Delete(folder, True)
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub SelectAllAndCopyPutsTheReadingOnTheClipboard()
        Dim form As formReadings = Start()
        Try
            For Each click As Action In {Sub() form.MenuItemSelectAllCopy.PerformClick(),
                                         Sub() ClickButton(form.ToolBarSelectAllCopy),
                                         Sub() form.cmItemSelectAllandCopy.PerformClick()}
                ' The clipboard is cleared before each click so text left by the previous entry
                ' point cannot satisfy the asserts.
                Clipboard.Clear()
                click()
                Dim text As String = Clipboard.GetText()
                Assert.StartsWith("DAILY GOSPEL", text)
                Assert.Contains("Holy Gospel of Jesus Christ according to Matthew 21:28-32", text)
                Assert.Contains("Bible Reference: Douay-Rheims Bible", text)
            Next
            ' A theme without a font cannot be formatted: the program says so and copies nothing.
            Dim fieldTheme As FieldInfo = GetType(formReadings).GetField("Theme", Hidden)
            ' The theme is read, changed and written back with SetValue. That keeps the change in
            ' the form whether ThemeSettings is a structure, where GetValue hands back a copy, or
            ' a class.
            Dim theme As formReadings.ThemeSettings = CType(fieldTheme.GetValue(form), formReadings.ThemeSettings)
            theme.SubTitle.Font = Nothing
            fieldTheme.SetValue(form, theme)
            Using answerer As New DialogAnswerer()
                form.MenuItemSelectAllCopy.PerformClick()
                ' Without a subtitle font the conversion to rich text fails, and the answerer sees
                ' a message whose text starts with "Label To RichText: ".
                Assert.StartsWith("Label To RichText: ", answerer.SeenText())
            End Using
        Finally
            ExitReadings(form)
        End Try
    End Sub

End Class
