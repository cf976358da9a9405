' Stand-in for System.Data.OleDb with the Jet provider, which Mono does not have (its OleDb types throw
' NotImplementedException). It is not Jet: the add-in compiles this file in, so basGeneral's OleDbConnection
' and OleDbDataAdapter are these. Open reads the file that the connection string's Data Source names (a
' plain-text table, stubs/Langfile.sql, that the build copies beside the add-in as Langfile.mdb) into an
' in-memory SQLite database (Mono.Data.Sqlite), and Fill runs the adapter's SQL on it unchanged.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Database As SqliteConnection

        Public Sub Open()
            Dim settings As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' Jet takes "\" as the directory separator, as Windows does.
            Dim file = CStr(settings("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Database = New SqliteConnection("Data Source=:memory:")
            Database.Open()
            Using load As New SqliteCommand(IO.File.ReadAllText(file), Database)
                load.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Database.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectCommandText As String
        Private ReadOnly selectConnection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.selectCommandText = selectCommandText
            Me.selectConnection = selectConnection
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using adapter As New SqliteDataAdapter(selectCommandText, selectConnection.Database)
                Return adapter.Fill(dataSet)
            End Using
        End Function
    End Class

End Namespace
