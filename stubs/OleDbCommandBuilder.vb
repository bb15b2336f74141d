' Stand-in for the Jet OLE DB engine behind System.Data.OleDb.OleDbCommandBuilder: a
' Mono.Data.Sqlite command builder writes the adapter's UPDATE, INSERT and DELETE from its current
' SELECT when Update runs.
Namespace Global.System.Data.OleDb

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly mSqlite As Mono.Data.Sqlite.SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            mSqlite = New Mono.Data.Sqlite.SqliteCommandBuilder(adapter.Sqlite)
            ' Rows are found by their primary key alone. Comparing every original value, the
            ' default, fails on SQLite when a stored text differs from the bound one (a date
            ' stored as '2005-03-01' is bound back as '2005-03-01 00:00:00').
            mSqlite.ConflictOption = ConflictOption.OverwriteChanges
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mSqlite.Dispose()
        End Sub

    End Class

End Namespace
