' Stand-in for the Jet OLE DB engine behind System.Data.OleDb.OleDbDataReader: reads the rows of
' a Mono.Data.Sqlite data reader.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader

        Private ReadOnly mSqlite As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal reader As Mono.Data.Sqlite.SqliteDataReader)
            mSqlite = reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return mSqlite.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return mSqlite.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return mSqlite.GetValue(ordinal)
        End Function

        Public Sub Close()
            mSqlite.Close()
        End Sub

    End Class

End Namespace
