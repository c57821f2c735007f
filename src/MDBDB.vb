Imports Mono.Data.Sqlite

Namespace Global.MDBDB

    ''' <summary>
    ''' The program's database class. Each instance serves one ledger or layout file; the index
    ''' that every member takes names that file's slot (sqlDb(index)). The .mdb files are SQLite
    ''' files here, read and written through Mono.Data.Sqlite. A fetch or a command opens the
    ''' connection again when close left it shut.
    ''' </summary>
    Public Class MDBDB
        Private ReadOnly dbFile As String
        Private dbCon As SqliteConnection
        Private dbTran As SqliteTransaction

        Public Sub New(ByVal index As Integer, ByVal file As String)
            dbFile = file
        End Sub

        ''' <summary>
        ''' Makes the connection. The file is read at the first fetch or command, so a file that is
        ''' no ledger fails there.
        ''' </summary>
        Public Sub open(ByVal index As Integer)
            If dbCon Is Nothing Then
                dbCon = New SqliteConnection("Data Source=" & dbFile & ";Version=3;FailIfMissing=True")
            End If
        End Sub

        Public Sub close(ByVal index As Integer)
            If dbCon IsNot Nothing Then
                dbCon.Close()
            End If
        End Sub

        Private Sub Connect(ByVal index As Integer)
            open(index)
            If dbCon.State <> ConnectionState.Open Then
                dbCon.Open()
            End If
        End Sub

        Public Function datasetFetch(ByVal index As Integer, ByVal sql As String, ByVal dataSet As DataSet, ByVal tableName As String) As DataSet
            Using adapter As New SqliteDataAdapter(sqlExecute(index, sql))
                adapter.Fill(dataSet, tableName)
            End Using
            Return dataSet
        End Function

        Public Function sqlExecute(ByVal index As Integer, ByVal sql As String) As SqliteCommand
            Connect(index)
            Dim cmd As SqliteCommand = dbCon.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = dbTran
            Return cmd
        End Function

        Public Sub BeginTransaction(ByVal index As Integer)
            Connect(index)
            dbTran = dbCon.BeginTransaction()
        End Sub

        Public Sub CommitTransaction(ByVal index As Integer)
            dbTran.Commit()
            dbTran = Nothing
        End Sub
    End Class

End Namespace
