''' <summary>The Data Integrity Check, and the checksum comparison it rests on.</summary>
Public Class IntegrityTests

    ''' <summary>
    ''' Runs the Data Integrity Check from the Tools menu: proceeds, accepts the offer to delete the
    ''' named bible file, if any, declines the others, and returns the report's text. seen gets the
    ''' messages shown.
    ''' </summary>
    Private Shared Function DataCheck(ByVal form As formReadings, ByVal strDelete As String, ByRef seen As String) As String
        Dim report As String = Nothing
        ' Every dialog the check opens goes through this one answerer. A formInfoDialogOK is taken
        ' to be the report, and its text is kept. The opening prompt is answered Yes so the check
        ' proceeds. Any other prompt gets No unless it names strDelete in parentheses. For
        ' example, "KJV.dat" matches only messages containing "(KJV.dat)".
        Using answerer As New DialogAnswerer(Function(f)
                                                 If TypeOf f Is formInfoDialogOK Then
                                                     report = CType(f, formInfoDialogOK).RichTextBox1.Text
                                                     Return DialogResult.OK
                                                 End If
                                                 If DialogAnswerer.MessageText(f).StartsWith("Data Integrity Check validates") Then Return DialogResult.Yes
                                                 ' With strDelete Nothing, every prompt after the
                                                 ' opening one is declined, so no Bible file is
                                                 ' deleted.
                                                 Return If(strDelete IsNot Nothing AndAlso DialogAnswerer.MessageText(f).Contains("(" & strDelete & ")"), DialogResult.Yes, DialogResult.No)
                                             End Function)
            form.MenuItemDataCheck.PerformClick()
            ' The messages are read before the Using block ends, while the answerer is still
            ' collecting them.
            seen = answerer.SeenText()
        End Using
        ' This is Nothing if no info dialog appeared during the check.
        Return report
    End Function

    ''' <summary>The checksum comparison of one file, as the check makes it.</summary>
    Private Shared Function Matches(ByVal form As formReadings, ByVal strName As String, ByVal strPath As String, ByVal nOnRecord As Integer) As Boolean
        ' The same name is passed for both name arguments. The result tells whether the byte count
        ' of strPath agrees with nOnRecord, within the tolerance the last test measures for each
        ' name.
        Return form.ValidateASCIIValueCount(1, 1, strName, strName, strPath, nOnRecord)
    End Function

    <Fact>
    Public Sub DataCheckFindsNoErrorsInAFreshInstall()
        Dim form As formReadings = ThemeStartUpTests.Start()
        Try
            Dim seen As String = Nothing
            Dim report As String = DataCheck(form, Nothing, seen)
            Assert.Contains("No errors detected in the program and project data files.", report)
            Assert.Contains("Douay-Rheims Bible, DRA 1.0" & vbTab & "OK", report)
            Assert.Contains("King James Version, KJV 1.0" & vbTab & "OK", report)
            Assert.Contains("No errors detected in the installed bible database file(s).", report)
            ' The "No errors detected" lines hold "errors " rather than "error.", so this fails
            ' only on a line that actually reports an error.
            Assert.DoesNotContain("error.", report)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub AlteredBiblesAreNotOkAndDeletingOneDisablesThatBible()
        Dim form As formReadings = ThemeStartUpTests.Start()
        Try
            ' The stored path is turned to forward slashes so that the Sqlite helper and
            ' File.Exists can resolve it on the Mono host.
            Dim strData As String = formReadings.strBibleDataPath.Replace("\", "/")
            ' Altering a Notes row changes the file's bytes, so its checksum no longer agrees with
            ' the one on record.
            ThemeStartUpTests.Sqlite(strData & "DRA.dat", "UPDATE Information SET Notes = 'altered'")
            ThemeStartUpTests.Sqlite(strData & "KJV.dat", "UPDATE Information SET Notes = 'altered'")
            Dim seen As String = Nothing
            ' Only the offer naming KJV.dat is accepted; the DRA.dat offer is declined.
            Dim report As String = DataCheck(form, "KJV.dat", seen)
            Assert.Contains("Data Integrity Check: The installed Douay-Rheims Bible (DRA.dat) bible database file may not be valid.", seen)
            Assert.Contains("Data Integrity Check: The installed King James Version (KJV.dat) bible database file may not be valid.", seen)
            ' Declined, the file stays and is reported Not OK; deleted, it is reported Removed.
            Assert.Contains("Douay-Rheims Bible, DRA 1.0" & vbTab & "Not OK", report)
            Assert.Contains("King James Version, KJV 1.0" & vbTab & "Removed", report)
            Assert.Contains("Changes were detected in the installed bible database file(s)!", report)
            Assert.False(File.Exists(strData & "KJV.dat"))
            ' Once its file is gone, the King James item is disabled while the Douay-Rheims item
            ' stays enabled.
            Assert.False(form.MenuItemBible13.Enabled)
            Assert.True(form.MenuItemBible1.Enabled)
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub BrokenSettingsDisableTheirControlsUntilTheDataCheckRestoresThem()
        ' The user settings copy is built before start-up and has its StartUp table dropped, so
        ' settings initialization fails when the form loads.
        Dim strDir As String = NewInstall()
        Directory.CreateDirectory(strDir & "user")
        File.Copy(strDir & "settings.dat", strDir & "user/settings.duo")
        ThemeStartUpTests.Sqlite(strDir & "user/settings.duo", "DROP TABLE StartUp")
        Dim answerer As New DialogAnswerer(AddressOf PickGuideDay)
        Dim form As formReadings = ShowReadings(answerer)
        Try
            Assert.Contains("Initialize Settings Start-up: ", answerer.SeenText())
            Assert.Contains("Start-Up Options, Theme and other settings related controls were disabled.", answerer.SeenText())
            Assert.False(form.MenuItemThemeOpen.Enabled)
            Assert.False(form.ToolBarStartUpOptions.Enabled)
            Dim seen As String = Nothing
            Dim report As String = DataCheck(form, Nothing, seen)
            Assert.Contains("Settings file error.  The file was reinstalled and Start-Up and Theme data were reset.", report)
            Assert.True(form.MenuItemThemeOpen.Enabled)
            Assert.True(form.ToolBarStartUpOptions.Enabled)
            ' The check reinstalls the settings file, and its StartUp table again holds the single
            ' row with ID 1.
            Assert.Equal("1", ThemeStartUpTests.Sqlite(formReadings.strSettingsUserPathFilename, "SELECT ID FROM StartUp"))
        Finally
            ExitReadings(form)
        End Try
    End Sub

    <Fact>
    Public Sub ChecksumCountsTheBytesAsTheCheckReadsThem()
        Dim form As formReadings = ThemeStartUpTests.Start()
        Try
            Dim strFile As String = formReadings.strInstallPath & "sample.bin"
            ' Writing to the install folder lets the checksum be measured on known bytes: 200, 10
            ' and 7.
            File.WriteAllBytes(strFile.Replace("\", "/"), New Byte() {200, 10, 7})
            ' The first read gets no byte and counts a space (32), so the last byte is never added.
            Assert.True(Matches(form, "sample.bin", strFile, 32 + 200 + 10))
            ' Adding the last byte gives 249 instead of the 242 counted, so an ordinary file must
            ' match its record exactly.
            Assert.False(Matches(form, "sample.bin", strFile, 32 + 200 + 10 + 7))
            ' projdata.dat holds its own checksum, so it may differ from it by up to 80000.
            Assert.True(Matches(form, "projdata.dat", strFile, 242 + 80000))
            Assert.True(Matches(form, "projdata.dat", strFile, 242 - 80000))
            Assert.False(Matches(form, "projdata.dat", strFile, 242 + 80001))
            ' An empty file sums to 0; a missing file never matches.
            File.WriteAllBytes(strFile.Replace("\", "/"), New Byte() {})
            Assert.True(Matches(form, "sample.bin", strFile, 0))
            ' The name and path both point at a file that doesn't exist, so even a record of 0
            ' fails.
            Assert.False(Matches(form, "missing.bin", strFile & ".missing", 0))
        Finally
            ExitReadings(form)
        End Try
    End Sub

End Class
