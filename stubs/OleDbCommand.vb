' Stand-in for the Jet OLE DB engine behind System.Data.OleDb.OleDbCommand: keeps the SQL text and
' the ? parameters in a Mono.Data.Sqlite command and runs it there.
Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        Friend ReadOnly Sqlite As New Mono.Data.Sqlite.SqliteCommand()
        Private ReadOnly mParameters As New OleDbParameterCollection(Sqlite)

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sqlite.CommandText = cmdText
            Sqlite.Connection = connection.Sqlite
        End Sub

        Public Property CommandText() As String
            Get
                Return Sqlite.CommandText
            End Get
            Set(ByVal value As String)
                Sqlite.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite.ExecuteReader())
        End Function

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly mSqlite As Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal command As Mono.Data.Sqlite.SqliteCommand)
            mSqlite = command
        End Sub

        ' OLE DB fills the ? markers by position in the order the parameters were added; the
        ' name is not used. The parameter is passed on unnamed, which SQLite binds the same way.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Mono.Data.Sqlite.SqliteParameter
            Dim parameter As New Mono.Data.Sqlite.SqliteParameter()
            parameter.Value = value
            mSqlite.Parameters.Add(parameter)
            Return parameter
        End Function

    End Class

End Namespace
