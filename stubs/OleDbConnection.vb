' Stand-in for the Jet OLE DB engine behind System.Data.OleDb.OleDbConnection: opens the file
' named by "Data Source=" as a SQLite database and hands the work to Mono.Data.Sqlite.
' Provider, User ID, Mode and the database password are not used.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim strFile As String = ""
            For Each strPart As String In connectionString.Split(";"c)
                Dim nEquals As Integer = strPart.IndexOf("="c)
                If nEquals > 0 AndAlso String.Compare(strPart.Substring(0, nEquals).Trim(), "Data Source", True) = 0 Then
                    strFile = strPart.Substring(nEquals + 1).Trim()
                End If
            Next
            strFile = strFile.Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' FailIfMissing makes Open throw for a missing file, as Jet does, instead of
            ' creating an empty database.
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & strFile & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        ' Closing a closed or disposed connection does nothing, as with OLE DB.
        Public Sub Close()
            If Sqlite.State <> ConnectionState.Closed Then Sqlite.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
