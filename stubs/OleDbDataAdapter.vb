' Stand-in for the Jet OLE DB engine behind System.Data.OleDb.OleDbDataAdapter: fills data sets
' and writes changed rows back through a Mono.Data.Sqlite data adapter.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Implements IDisposable

        Friend ReadOnly Sqlite As New Mono.Data.Sqlite.SqliteDataAdapter()
        Private mSelectCommand As OleDbCommand

        Public Property SelectCommand() As OleDbCommand
            Get
                Return mSelectCommand
            End Get
            Set(ByVal value As OleDbCommand)
                mSelectCommand = value
                Sqlite.SelectCommand = value.Sqlite
            End Set
        End Property

        ' Like OLE DB, this opens a closed connection for the fill and closes it again.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function

        ' The UPDATE, INSERT and DELETE come from the OleDbCommandBuilder made on this adapter.
        Public Function Update(ByVal dataRows() As DataRow) As Integer
            Return Sqlite.Update(dataRows)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
