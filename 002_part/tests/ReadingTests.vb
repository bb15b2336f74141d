Imports System.Reflection

''' <summary>The start on an install folder, and the verse-list rules the reading rests on.</summary>
Public Class ReadingTests

    ''' <summary>Runs the program's verse-list reader on the current Bible and returns the numbered text.</summary>
    Private Shared Function Narration(ByVal form As formReadings, ByVal verseList As String) As String
        ' ReadVerseNarration is not public, so it is called through reflection, and its return
        ' value is ignored. The test reads the numbered text from the field strVerseNarration
        ' instead.
        GetType(formReadings).GetMethod("ReadVerseNarration", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {verseList})
        Return CStr(Field(form, "strVerseNarration"))
    End Function

    <Fact>
    Public Sub StartShowsTheDaysReadingAndMakesTheUserSettings()
        ' PickGuideDay sets the date dialog to a fixed day of the guide and answers every other
        ' dialog with OK, so the start never waits on a dialog.
        Dim answerer As New DialogAnswerer(AddressOf PickGuideDay)
        Dim form As formReadings = StartReadings(answerer)
        Try
            Assert.Equal(FormatDateTime(formReadings.dateSelected, DateFormat.LongDate), form.Label3.Text)
            Assert.Equal("DAILY GOSPEL", form.Label2.Text)
            Assert.Equal("Bible Reference: Douay-Rheims Bible", form.Label6.Text)
            ' The exact heading and verse texts are checked only when the selected date is the day
            ' PickGuideDay sets. On other days only the fixed labels above are checked.
            If formReadings.dateSelected = #12/15/2026# Then
                Assert.Equal("Holy Gospel of Jesus Christ according to Matthew 21:28-32", form.Label4.Text)
                Assert.StartsWith("28 But what think you?", form.Label5.Text)
                Assert.Equal("Tuesday of the Third Week of Advent", form.Label8.Text)
            End If
            ' Each dialog is recorded as "caption: text". With the date dialog's entry removed,
            ' any remaining ": " means another message box appeared during the start.
            Assert.DoesNotContain(": ", answerer.SeenText().Replace("Select Date: ", ""))
            ' NewInstall points this path at the temporary install's user folder, so the file can
            ' only exist if the start created it there.
            Assert.True(File.Exists(formReadings.strSettingsUserPathFilename))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub RemovedBibleFileDisablesOnlyItsMenuItem()
        NewInstall()
        ' strBibleDataPath ends in "\". Changing that to "/" gives a path the file system can use,
        ' and ShowReadings then builds the form on this same install without copying a fresh one.
        File.Delete(formReadings.strBibleDataPath.Replace("\", "/") & "KJV.dat")
        Dim form As formReadings = ShowReadings(New DialogAnswerer(AddressOf PickGuideDay))
        Try
            Assert.False(form.MenuItemBible13.Enabled)
            Assert.True(form.MenuItemBible1.Enabled)
            ' Only the removed Bible's menu item is disabled, and the installed count drops to the
            ' files that remain.
            Assert.Equal(1, formReadings.nBibleInstalled)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub VerseListsSelectTheirVerses()
        Dim form As formReadings = StartReadings(New DialogAnswerer(AddressOf PickGuideDay))
        Try
            ' One verse.
            Assert.Equal("14 And the Word was made flesh", Narration(form, "John 1:14").Substring(0, 30))
            ' A range holds both ends and nothing beyond them.
            Dim text As String = Narration(form, "Matthew 1:18-25")
            ' Each verse after the first is preceded by two spaces. So "  25 " marks the last
            ' verse of the range, and "  17 " would mark a verse before its start.
            Assert.StartsWith("18 ", text)
            Assert.Contains("  25 ", text)
            Assert.DoesNotContain("  17 ", text)
            ' Several verses and ranges of one chapter, in verse order.
            text = Narration(form, "Isaiah 45:6-8, 18, 21-25")
            Assert.Equal({"6", "7", "8", "18", "21", "22", "23", "24", "25"}, VerseNumbers(text))
            ' Several chapters, a blank line between them.
            text = Narration(form, "Acts 6:8-10; 7:54-59")
            Assert.Equal({"8", "9", "10", "54", "55", "56", "57", "58", "59"}, VerseNumbers(text))
            ' A chapter change keeps the last verse's two trailing spaces, then adds a blank line
            ' before the first verse of the next chapter.
            Assert.Contains("  " & vbCrLf & vbCrLf & "54 ", text)
            ' A range that crosses into the next chapter.
            text = Narration(form, "1 John 1:5-2:2")
            ' The verse numbering restarts at 1 where the range passes from chapter 1 into chapter
            ' 2.
            Assert.Equal({"5", "6", "7", "8", "9", "10", "1", "2"}, VerseNumbers(text))
            ' A book whose name has several words.
            ThemeStartUpTests.Sqlite(formReadings.strBibleDataPath & "DRA.dat", "INSERT INTO BibleBooks VALUES (22, 1, 'Song of Songs', 'Canticle of Canticles', 'Cant'); " &
                "INSERT INTO BibleVerses VALUES (22002008, 22, 2, 8, 'The voice of my beloved, behold he cometh leaping upon the mountains, skipping over the hills.');")
            ' Any message box shown while the inserted book is looked up gets OK, so the call
            ' cannot block.
            Using New DialogAnswerer()
                Assert.StartsWith("8 The voice of my beloved", Narration(form, "Song of Songs 2:8"))
            End Using
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub BookTheBibleLacksGivesNoTextAndSaysSo()
        Dim form As formReadings = StartReadings(New DialogAnswerer(AddressOf PickGuideDay))
        Try
            ' MenuItemBible13 switches to the King James Version, which has no Sirach. The reader
            ' then returns "" and reports the missing book in a message box.
            form.MenuItemBible13.PerformClick()
            Using answerer As New DialogAnswerer()
                Assert.Equal("", Narration(form, "Sirach 48:1-4, 9-11"))
                Assert.Contains("Did not find the book entitled Sirach in the King James Version.", answerer.SeenText())
            End Using
            ' The Bible that holds the book reads it.
            form.MenuItemBible1.PerformClick()
            Assert.StartsWith("1 And Elias the prophet stood up", Narration(form, "Sirach 48:1-4, 9-11"))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    ''' <summary>The verse numbers of a numbered narration, in order.</summary>
    Private Shared Function VerseNumbers(ByVal text As String) As String()
        ' For example, "18 Now  19 Whereupon" splits into "18 Now" and "19 Whereupon", which gives
        ' "18" and "19". A chapter break like vbCrLf & vbCrLf & "54 …" trims to "54 …". Parts that
        ' are only whitespace give an empty first word, which Where drops.
        Return text.Split({"  "}, StringSplitOptions.RemoveEmptyEntries) _
                   .Select(Function(part) part.Trim().Split(" "c)(0)) _
                   .Where(Function(word) word.Length > 0).ToArray()
    End Function

End Class
