' Parses a typed verse list such as "John 3:16,18-20" into a book name, chapter slots and verse
' entries. It then loads every row of that book from a password-protected Jet database and keeps
' only the wanted chapters and verses through a DataView filter. From the surviving rows it builds
' strNarration (text only) and strVerseNarration (each text prefixed by its verse value) in
' form-level fields shared with the display routines. RefreshBibleDatabaseFiles sets this up by
' reinitializing the Bible variables and falling back to the first Bible whose file exists; it
' selects that Bible, then reads and displays in that order. ActivateContextMenuSelectBible
' rebuilds a twenty-entry Bible menu on each call, listing only Bibles whose files were found, and
' keeps the latest menu so the previous one can be disposed.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.OleDb
Partial Public Class formReadings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills strNarration and strVerseNarration from VL in three steps: the characters are scanned
    ''' for delimiters, each delimiter's neighbours are classed as chapter, verse start or range
    ''' end, and the result is turned into a RowFilter over the book's rows. A blank list shows a
    ''' message and returns with both strings unchanged. Any runtime error ends in LocalErrHandler,
    ''' which clears both strings.
    ''' </summary>
    Private Sub ReadVerseNarration(ByVal VL As String)
        ' verse list must be a string (hence the $ in VL$)
        On Error GoTo LocalErrHandler
        ' Note: nMaxBooks (defined in Main) should be 100 or larger to accomodate 66 book or more.  It can exceed 100 if needed.
        ' but here the input string array contains books, chapters, verses in this format : book, ch:v,v,vv,v;v,v-v, ch:v,v ; v.v-v,v; connected by commas, semicolon, colon, hyphen or period
        Dim strBook As String

        Dim nLenVl As Integer
        Dim nBooks As Integer
        Dim nChapters As Integer
        Dim nVerses As Integer
        Dim nChIndex As Integer
        Dim nVerseMax As Integer
        Dim j As Integer

        ' These bounds size the arrays below as slots 0 to 100, 0 to 8 and 0 to 8×0 to 8; chapter
        ' slot 0 is used only when no space precedes the first colon.
        Dim nMaxBooks As Integer = 100
        Dim nMaxChapters As Integer = 8
        Dim nMaxVerses As Integer = 8
        ' "bk" suffix refers to Bible book; "vrs" suffix refers to verse

        Dim nMaxDelimiters As Integer
        Dim nDelimiterCount As Integer
        Dim nPeriod As Integer
        Dim nComma As Integer
        Dim nSemicolon As Integer
        Dim nColon As Integer
        Dim nHyphen As Integer
        Dim nSpace As Integer

        ' Holds one character per position starting at 1, so a list longer than 100 characters
        ' runs past the array and ends in the error handler.
        Dim VL1(nMaxBooks) As String
        Dim ChVrs(nMaxChapters) As String
        Dim Vrs(nMaxChapters, nMaxVerses) As String
        Dim VrsEnd(nMaxChapters, nMaxVerses) As String

        ' Set for chapter slot c when the text closing that chapter was reached through a hyphen,
        ' meaning the last range in c runs on to the end of chapter c and into the next chapter.
        Dim bChapterEndVerseFound(nMaxChapters) As Boolean

        ' Positions of up to 24 delimiters, stored from slot 1 in the order they occur.
        Dim nDelimiterIndex(24) As Integer
        ' Verse count per chapter slot; slots run 0 to 5, so at most five chapters after the book
        ' fit.
        Dim nVerseCount(5) As Integer
        Dim nEndVerse As Integer
        Dim bAsterisk As Boolean
        Dim bDash As Boolean

        VL = Trim(VL)
        nLenVl = Len(VL)
        If nLenVl = 0 Then ' Then it is a blank input
            MsgBox("Cannot process blank verse list")
            Exit Sub
        End If
        ' Reset before the scan so that a leftover count or colon position cannot affect it.
        nDelimiterCount = 0
        bAsterisk = False
        bDash = False
        nVerseMax = 0
        ' Each character is copied into VL1, and the positions of , . ; : and - are recorded in
        ' order.
        For j = 1 To nLenVl
            VL1(j) = Mid(VL, j, 1)
            If VL1(j) = "," Or VL1(j) = "." Or VL1(j) = ";" Or VL1(j) = ":" Or VL1(j) = "-" Then
                nDelimiterCount = nDelimiterCount + 1
                nDelimiterIndex(nDelimiterCount) = j ' Retain the index location for all the delimiters
            End If
            ' Only the first colon is kept. Its position ends the book-and-chapter head; for "John
            ' 3:16" it is 7.
            If nVerseMax = 0 And VL1(j) = ":" Then
                nVerseMax = j
            End If
        Next
        nMaxDelimiters = nDelimiterCount
        nVerses = 0
        nSpace = 0
        nBooks = 0
        nChIndex = 0
        ' Finds the space between book and chapter within the head: the last one before the
        ' colon, so a book name may hold spaces, as in "Song of Songs 2:8". When the list starts
        ' with a digit, as in "1 John 3:16", the first space belongs to the book name and is
        ' skipped through bAsterisk. Example: space at 7 and colon at 9 give strBook = "1 John"
        ' and chapter "3".
        For j = 1 To nVerseMax
            If VL1(j) = " " Then
                'VL$ always starts with Book and followed by a space
                ' This is necessary check incase the given book name starts with a number such as 1 John
                If Val(VL1(1)) > 0 And bAsterisk = False Then
                    ' the verse list starts with a number and 1st character is not an asterisk
                    bAsterisk = True
                Else
                    nSpace = j
                End If
            End If
        Next
        ' With no qualifying space, as in "Jn3:16", the whole head before the colon becomes the
        ' book name, and no chapter slot is opened at the first colon.
        If nSpace = 0 Then
            strBook = Trim(Mid(VL, 1, nVerseMax - 1))
        Else
            strBook = Trim(Mid(VL, 1, nSpace - 1))
        End If
        'ch = chapter; vrs = verse 'bk(book) delimiters are identified in following step'
        ' start the chapter & complete the verses
        For j = 1 To nMaxDelimiters
            Select Case VL1(nDelimiterIndex(j))
                Case ":"
                    Select Case j
                        Case 1
                            ' The first colon opens chapter slot 1 with the text between the
                            ' book's space and the colon. For "John 3:16" that is Mid(VL, 6, 1) =
                            ' "3".
                            If nSpace > 0 Then ' When the string starts with book name with space
                                nChIndex = nChIndex + 1
                                ChVrs(nChIndex) = Trim(Mid(VL, nSpace + 1, nVerseMax - 1 - nSpace))
                            End If
                        Case Else
                            ' A later colon closes the current chapter by storing its verse count,
                            ' then opens the next slot with the text between the previous
                            ' delimiter and this colon. For "3:16;4:2", the second colon follows
                            ' ";" and so gives chapter "4".
                            nVerseCount(nChIndex) = nVerses
                            nVerses = 0
                            nChIndex = nChIndex + 1
                            ChVrs(nChIndex) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                            ' for j = 2 to nMaxDelimiters and when delimiter(j-1) is hyphen
                            If j > 1 And VL1(nDelimiterIndex(j - 1)) = "-" Then
                                ' For "3:16-4:2", the second colon follows the hyphen, so chapter
                                ' 3 is flagged. The filter later takes verses 16 and above in
                                ' chapter 3, plus verses 1 to 2 in chapter 4.
                                bChapterEndVerseFound(nChIndex - 1) = True
                            Else
                                bChapterEndVerseFound(nChIndex - 1) = False
                            End If
                    End Select
                Case ","
                    ' In "16,18-20,22", the text "16" follows the colon and becomes a verse. The
                    ' text "20" follows a hyphen and becomes VrsEnd of the "18" entry. The text
                    ' "22" becomes a new verse.
                    If j > 1 And (VL1(nDelimiterIndex(j - 1)) = "," Or VL1(nDelimiterIndex(j - 1)) = "." Or VL1(nDelimiterIndex(j - 1)) = ";") Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = "-" Then ' if the verse list is c1:v-v, then this part will hold 2 verses
                        VrsEnd(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = ":" Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    End If
                ' Same rules as the comma case.
                Case "."
                    'this is same as previous one but treated as separate if structure
                    ' to avoid formating problem
                    If j > 1 And (VL1(nDelimiterIndex(j - 1)) = "," Or VL1(nDelimiterIndex(j - 1)) = "." Or VL1(nDelimiterIndex(j - 1)) = ";") Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = "-" Then ' if the verse list is c1:v-v, then this part will hold 2 verses
                        VrsEnd(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = ":" Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    End If
                ' Same rules as the comma case; a semicolon followed later by a colon also serves
                ' as the boundary of the next chapter.
                Case ";"
                    If j > 1 And (VL1(nDelimiterIndex(j - 1)) = "," Or VL1(nDelimiterIndex(j - 1)) = "." Or VL1(nDelimiterIndex(j - 1)) = ";") Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = "-" Then ' if the verse list is c1:v-v, then this part will hold 2 verses
                        VrsEnd(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                    ElseIf j > 1 And VL1(nDelimiterIndex(j - 1)) = ":" Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                        VrsEnd(nChIndex, nVerses) = ""
                    End If
                Case "-"
                    ' The text before a hyphen becomes a range start. Its VrsEnd stays unset until
                    ' the next delimiter, or the end of the string, supplies the range end.
                    If j > 1 And (VL1(nDelimiterIndex(j - 1)) = ":" Or VL1(nDelimiterIndex(j - 1)) = "," Or VL1(nDelimiterIndex(j - 1)) = "." Or VL1(nDelimiterIndex(j - 1)) = ";") Then
                        nVerses = nVerses + 1
                        Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nDelimiterIndex(j) - 1 - nDelimiterIndex(j - 1)))
                    End If
            End Select
        Next j

        ' end of chapter & verses
        j = nMaxDelimiters + 1
        ' The text after the last delimiter runs to the end of the string, so its length is nLenVl
        ' minus that delimiter's position. It is classed by the same rules as inside the loop.
        If VL1(nDelimiterIndex(j - 1)) = "," Or VL1(nDelimiterIndex(j - 1)) = "." Or VL1(nDelimiterIndex(j - 1)) = ";" Then
            nVerses = nVerses + 1
            Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nLenVl - nDelimiterIndex(j - 1)))
            VrsEnd(nChIndex, nVerses) = ""
        ElseIf VL1(nDelimiterIndex(j - 1)) = "-" Then
            VrsEnd(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nLenVl - nDelimiterIndex(j - 1)))
        ElseIf VL1(nDelimiterIndex(j - 1)) = ":" Then
            nVerses = nVerses + 1
            Vrs(nChIndex, nVerses) = Trim(Mid(VL, nDelimiterIndex(j - 1) + 1, nLenVl - nDelimiterIndex(j - 1)))
            VrsEnd(nChIndex, nVerses) = ""
        End If
        ' The last chapter's verse count is stored here because no further colon closes it.
        ' nEndVerse becomes the number of the last filled chapter slot, and the filter loop walks
        ' slots from 1 up to it.
        nVerseCount(nChIndex) = nVerses
        nEndVerse = nChIndex
        'reference sheet


        Dim nConnectionIndex As Integer
        Dim FieldIndex As Integer
        Dim RowIndex1 As Integer
        Dim RowEndIndex1 As Integer
        Dim VerseCriteria As String
        Dim strBibleConnection As String
        Dim cnnBible As OleDbConnection
        Dim cmdBible As OleDbCommand
        Dim daBible As OleDbDataAdapter
        Dim dsBible As DataSet
        Dim dtBibleData As DataTable
        Dim dvBibleData As DataView
        Dim fs As formDataDisplay
        Dim i As Integer
        Dim FetchResultSet As Integer
        Dim FetchVerse As Integer 'chapter # in reference sheeet
        Dim strBibleDataFile As String

        ' End of cleaning verse list and chapter

        strBibleDataFile = strBibleDataPath & strBibleFilename
        'Connection string for OleDb is defined below
        strBibleConnection = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "User ID=Admin;" & _
            "Data Source=" & strBibleDataFile & ";Mode=Read;" & _
            "Jet OLEDB:Database Password=" & strBiblePw(CInt(strBibleID))
        'Connect BibleData.mdb using OleDb
        cnnBible = New OleDbConnection(strBibleConnection)
        ' The database is opened read-only (Mode=Read), with the password chosen from strBiblePw
        ' by the numeric value of strBibleID.
        daBible = New OleDbDataAdapter
        dsBible = New DataSet
        cnnBible.Open()
        cmdBible = cnnBible.CreateCommand
        'get IDSeq from the table to display on the spread sheet
        cmdBible.CommandText = "SELECT * FROM " & _
            "BibleData WHERE BookStdName=? OR BookName=? OR BookAbbrev=?"
        ' OleDb binds ? placeholders by position, not by name, so these three calls must stay in
        ' this order. All three carry strBook, so a match on the standard name, the name or the
        ' abbreviation selects the book.
        cmdBible.Parameters.AddWithValue("@BookStdName", strBook)
        cmdBible.Parameters.AddWithValue("@BookName", strBook)
        cmdBible.Parameters.AddWithValue("@BookAbbrev", strBook)
        daBible.SelectCommand = cmdBible
        ' Every row of the book is loaded here. Chapter and verse selection happens afterwards in
        ' memory, through the DataView filter.
        daBible.Fill(dsBible, "dtBibleData")
        dtBibleData = dsBible.Tables("dtBibleData")
        ' No row for the book clears both narration strings, frees the data objects and returns
        ' without building a filter.
        If dtBibleData.Rows.Count <= 0 Then
            MsgBox("Did not find the book entitled " & strBook & " in the " & _
                    strBibleRef & "." & _
                    vbCrLf & "You may consider other Bible reference to look for " & strVerseList & ".")
            strNarration = ""
            strVerseNarration = ""
            cnnBible.Close()
            cnnBible.Dispose()
            daBible.Dispose()
            dsBible.Dispose()
            Exit Sub
        End If
        dvBibleData = New DataView(dtBibleData)
        ' Builds one parenthesised group per chapter, joined by OR. For "John 3:16,18-20" the
        ' result is "(Chapter=3 AND ( (verse = 16) OR (verse >= 18 AND verse <= 20)))".
        For j = 1 To nEndVerse
            If j = 1 Then
                VerseCriteria = "(Chapter=" & ChVrs(j).ToString
            Else
                VerseCriteria = VerseCriteria & " OR (Chapter=" & ChVrs(j).ToString
            End If
            VerseCriteria = VerseCriteria & " AND ("

            For nVerses = 1 To nVerseCount(j)
                ' An empty or unset VrsEnd gives Val 0, which selects the single-verse form. An
                ' entry whose start does not evaluate above 0 adds nothing to the filter.
                If Val(Vrs(j, nVerses)) > 0 And Val(VrsEnd(j, nVerses)) <= 0 Then

                    If nVerses = 1 Then
                        VerseCriteria = VerseCriteria & " (verse = " & Vrs(j, nVerses) & ")"
                        ' When the previous chapter's range runs on into this one, verses 1 up to
                        ' this first entry are added as well.
                        If j > 1 And bChapterEndVerseFound(j - 1) = True Then
                            VerseCriteria = VerseCriteria & " OR ((verse > 0) AND (verse <= " & Vrs(j, nVerses) & "))"
                        End If
                    Else
                        VerseCriteria = VerseCriteria & " OR (verse = " & Vrs(j, nVerses) & ")"
                    End If
                    If nVerses = nVerseCount(j) Then
                        ' When this chapter's last range runs on into the next chapter, every
                        ' verse from this entry onward is added.
                        If bChapterEndVerseFound(j) = True Then
                            VerseCriteria = VerseCriteria & " OR (verse >= " & Vrs(j, nVerses) & ")"
                        End If
                    End If
                ElseIf Val(Vrs(j, nVerses)) > 0 And Val(VrsEnd(j, nVerses)) > 0 Then
                    If nVerses = 1 Then
                        VerseCriteria = VerseCriteria & " (verse >= " & Vrs(j, nVerses) & " AND verse <= " & VrsEnd(j, nVerses) & ")"
                        If j > 1 And bChapterEndVerseFound(j - 1) = True Then
                            VerseCriteria = VerseCriteria & " OR ((verse > 0) AND (verse <= " & Vrs(j, nVerses) & "))"
                        End If
                    Else
                        VerseCriteria = VerseCriteria & " OR (verse >= " & Vrs(j, nVerses) & " AND verse <= " & VrsEnd(j, nVerses) & ")"
                    End If
                    ' For a closing range, the open end starts at VrsEnd rather than at the range
                    ' start.
                    If nVerses = nVerseCount(j) Then
                        If bChapterEndVerseFound(j) = True Then
                            VerseCriteria = VerseCriteria & " OR (verse >= " & VrsEnd(j, nVerses) & ")"
                        End If
                    End If
                End If
            Next nVerses
            VerseCriteria = VerseCriteria & "))"
        Next j
        dvBibleData.RowFilter = VerseCriteria

        ' Sorting makes rows come out by chapter and then verse, whatever the order in the table.
        dvBibleData.Sort = "Chapter ASC, Verse ASC"
        ' The connection can be closed here because the DataView works only on the table already
        ' filled.
        cnnBible.Close()


        'object called to create spreadsheet
        fs = New formDataDisplay
        ' Rows are read back through the grid's DataSource with late binding, which Option Strict
        ' Off permits. item(i) is the i-th row of the sorted, filtered view.
        fs.DataGrid1.DataSource = dvBibleData
        ' ToTable copies the filtered rows. Their count minus one is the last row index, which is
        ' -1 when nothing matched.
        FetchResultSet = dvBibleData.ToTable.Rows.Count - 1
        If FetchResultSet >= 0 Then
            ' Column 6 is appended to both strings, followed by two spaces. In strVerseNarration,
            ' the value of column 5 and a space come before it.
            strNarration = CStr(fs.DataGrid1.DataSource.item(0).item(6).ToString & "  ")

            strVerseNarration = CStr(fs.DataGrid1.DataSource.item(0).item(5).ToString & " " & _
            fs.DataGrid1.DataSource.item(0).item(6).ToString & "  ")

            ' The column 4 value of the first row is tracked. Each time it changes, a blank line
            ' is inserted, so consecutive rows sharing that value form one paragraph.
            nConnectionIndex = fs.DataGrid1.DataSource.item(0).item(4)

            'get chap & vrs and store in array record by record
            For i = 1 To FetchResultSet
                FetchVerse = fs.DataGrid1.DataSource.item(i).item(4)
                If Not FetchVerse = nConnectionIndex Then
                    'next verse or next chapter separated by (20)
                    strNarration = strNarration & vbCrLf & vbCrLf
                    strVerseNarration = strVerseNarration & vbCrLf & vbCrLf
                    nConnectionIndex = FetchVerse
                End If
                strNarration = strNarration & CStr(fs.DataGrid1.DataSource.item(i).item(6).ToString & "  ")
                strVerseNarration = strVerseNarration & fs.DataGrid1.DataSource.item(i).item(5).ToString & " " & _
                fs.DataGrid1.DataSource.item(i).item(6).ToString & "  "
            Next i
        Else
            strNarration = ""
            strVerseNarration = ""
        End If
        fs.Dispose()
        ' Both strings empty means the book was found but no chapter and verse matched the filter.
        If strNarration.Length = 0 And strVerseNarration.Length = 0 Then
            MsgBox("Did not find " & strVerseList & " verses in the " & _
                strBibleRef & "." & _
                vbCrLf & "Please check the verselist or you may consider other Bible reference.")
        End If
        ' Normal exit frees the data objects; the connection was already closed after sorting.
        cnnBible.Dispose()
        daBible.Dispose()
        dsBible.Dispose()
        dvBibleData.Dispose()
LocalExit:
        Exit Sub

LocalErrHandler:
        ' Any runtime error in parsing or data access shows its source and description, clears
        ' both strings, disposes the connection and the display form if they exist, and resumes at
        ' LocalExit.
        MsgBox(Err.Source & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "Read Verse Narration")
        strNarration = ""
        strVerseNarration = ""
        If Not (cnnBible Is Nothing) Then cnnBible.Dispose()
        If Not (fs Is Nothing) Then fs.Dispose()
        Resume LocalExit
    End Sub



    ''' <summary>
    ''' Reinitializes the Bible variables and keeps nBible if its file was found; otherwise it moves
    ''' nBible to the lowest index from 1 to nBibleMax whose file exists. If no file exists, nBible
    ''' stays unchanged. The chosen Bible is selected before the verse list is read, so the read
    ''' uses its file path and password.
    ''' </summary>
    Private Sub RefreshBibleDatabaseFiles()

        InitializeBibleVariables()

        If Not Bible(nBible).FilenameFound Then
            For i As Integer = 1 To nBibleMax
                If Bible(i).FilenameFound Then
                    nBible = i
                    Exit For
                End If
            Next i
        End If

        SelectBible(nBible) ' the default READINGS BIBLE (1st in the list)

        ' ReadVerseNarration deals with its own runtime errors through On Error. This Catch serves
        ' the calls made inside the Try block.
        Try
            ReadVerseNarration(strVerseList)
            DisplayBibleRef()
            DisplayVerseNarration()
        Catch MyErr As Exception
            MsgBox(MyErr.Source & vbCrLf & MyErr.Message, MsgBoxStyle.Exclamation, _
               "Refresh Bible Database Files")
        End Try
    End Sub


    ' The Bible menu last shown, released when the next one is built.
    Private menuSelectBible As ContextMenu

    ' Add the contextmenu
    Private Sub ActivateContextMenuSelectBible()
        ' Define the ContextMenu object followed by the menu items.
        Dim menuMain As New ContextMenu()
        ' Twenty items are always created. Item k describes Bible(k), so Bible must hold entries 1
        ' to 20.
        Dim menuItem1 As New MenuItem()
        Dim menuItem2 As New MenuItem()
        Dim menuItem3 As New MenuItem()
        Dim menuItem4 As New MenuItem()
        Dim menuItem5 As New MenuItem()
        Dim menuItem6 As New MenuItem()
        Dim menuItem7 As New MenuItem()
        Dim menuItem8 As New MenuItem()
        Dim menuItem9 As New MenuItem()
        Dim MenuItem10 As New MenuItem()
        Dim MenuItem11 As New MenuItem()
        Dim MenuItem12 As New MenuItem()
        Dim MenuItem13 As New MenuItem()
        Dim MenuItem14 As New MenuItem()
        Dim MenuItem15 As New MenuItem()
        Dim MenuItem16 As New MenuItem()
        Dim MenuItem17 As New MenuItem()
        Dim MenuItem18 As New MenuItem()
        Dim MenuItem19 As New MenuItem()
        Dim MenuItem20 As New MenuItem()
        ' Initialize the MenuItem objects.
        menuItem1.Text = Bible(1).NameComplete + " " + Bible(1).Edition
        ' Each caption is the complete name, a space, and the edition.
        menuItem2.Text = Bible(2).NameComplete + " " + Bible(2).Edition
        menuItem3.Text = Bible(3).NameComplete + " " + Bible(3).Edition
        menuItem4.Text = Bible(4).NameComplete + " " + Bible(4).Edition
        menuItem5.Text = Bible(5).NameComplete + " " + Bible(5).Edition
        menuItem6.Text = Bible(6).NameComplete + " " + Bible(6).Edition
        menuItem7.Text = Bible(7).NameComplete + " " + Bible(7).Edition
        menuItem8.Text = Bible(8).NameComplete + " " + Bible(8).Edition
        menuItem9.Text = Bible(9).NameComplete + " " + Bible(9).Edition
        MenuItem10.Text = Bible(10).NameComplete + " " + Bible(10).Edition
        MenuItem11.Text = Bible(11).NameComplete + " " + Bible(11).Edition
        MenuItem12.Text = Bible(12).NameComplete + " " + Bible(12).Edition
        MenuItem13.Text = Bible(13).NameComplete + " " + Bible(13).Edition
        MenuItem14.Text = Bible(14).NameComplete + " " + Bible(14).Edition
        MenuItem15.Text = Bible(15).NameComplete + " " + Bible(15).Edition
        MenuItem16.Text = Bible(16).NameComplete + " " + Bible(16).Edition
        MenuItem17.Text = Bible(17).NameComplete + " " + Bible(17).Edition
        MenuItem18.Text = Bible(18).NameComplete + " " + Bible(18).Edition
        MenuItem19.Text = Bible(19).NameComplete + " " + Bible(19).Edition
        MenuItem20.Text = Bible(20).NameComplete + " " + Bible(20).Edition
        ' Add the MenuItem objects to the ContextMenu.
        If (Bible(1).FilenameFound) Then
            ' Only Bibles whose data file was found are added, so a menu position can differ from
            ' the Bible index. If Bible(2) is missing, Bible(3) appears as the second item.
            menuMain.MenuItems.Add(menuItem1)
        End If
        If (Bible(2).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem2)
        End If
        If (Bible(3).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem3)
        End If
        If (Bible(4).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem4)
        End If
        If (Bible(5).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem5)
        End If
        If (Bible(6).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem6)
        End If
        If (Bible(7).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem7)
        End If
        If (Bible(8).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem8)
        End If
        If (Bible(9).FilenameFound) Then
            menuMain.MenuItems.Add(menuItem9)
        End If
        If (Bible(10).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem10)
        End If
        If (Bible(11).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem11)
        End If
        If (Bible(12).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem12)
        End If
        If (Bible(13).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem13)
        End If
        If (Bible(14).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem14)
        End If
        If (Bible(15).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem15)
        End If
        If Bible(16).FilenameFound Then
            menuMain.MenuItems.Add(MenuItem16)
        End If
        If (Bible(17).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem17)
        End If
        If (Bible(18).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem18)
        End If
        If (Bible(19).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem19)
        End If
        If (Bible(20).FilenameFound) Then
            menuMain.MenuItems.Add(MenuItem20)
        End If

        ' Add the event handler.
        AddHandler menuItem1.Click, AddressOf MenuItemBible1_Click
        ' Each item is wired to the handler for its own Bible index, so skipped items do not shift
        ' which Bible a click selects.
        AddHandler menuItem2.Click, AddressOf MenuItemBible2_Click
        AddHandler menuItem3.Click, AddressOf MenuItemBible3_Click
        AddHandler menuItem4.Click, AddressOf MenuItemBible4_Click
        AddHandler menuItem5.Click, AddressOf MenuItemBible5_Click
        AddHandler menuItem6.Click, AddressOf MenuItemBible6_Click
        AddHandler menuItem7.Click, AddressOf MenuItemBible7_Click
        AddHandler menuItem8.Click, AddressOf MenuItemBible8_Click
        AddHandler menuItem9.Click, AddressOf MenuItemBible9_Click
        AddHandler MenuItem10.Click, AddressOf MenuItemBible10_Click
        AddHandler MenuItem11.Click, AddressOf MenuItemBible11_Click
        AddHandler MenuItem12.Click, AddressOf MenuItemBible12_Click
        AddHandler MenuItem13.Click, AddressOf MenuItemBible13_Click
        AddHandler MenuItem14.Click, AddressOf MenuItemBible14_Click
        AddHandler MenuItem15.Click, AddressOf MenuItemBible15_Click
        AddHandler MenuItem16.Click, AddressOf MenuItemBible16_Click
        AddHandler MenuItem17.Click, AddressOf MenuItemBible17_Click
        AddHandler MenuItem18.Click, AddressOf MenuItemBible18_Click
        AddHandler MenuItem19.Click, AddressOf MenuItemBible19_Click
        AddHandler MenuItem20.Click, AddressOf MenuItemBible20_Click

        ' Display the ContextMenu on the Toolbar at the same position as the BibleButton. Show
        ' returns only after the menu closes, and the chosen item's Click is raised before that.
        If Not (menuSelectBible Is Nothing) Then menuSelectBible.Dispose()
        ' The new menu is stored before Show, and the old one is disposed first. Because Show
        ' blocks until the menu closes, the stored menu stays alive until the next call replaces
        ' it.
        menuSelectBible = menuMain
        menuMain.Show(ToolBarReadings, New Point(ToolBarBibles.Rectangle.Left, ToolBarBibles.Rectangle.Bottom))
    End Sub
End Class
