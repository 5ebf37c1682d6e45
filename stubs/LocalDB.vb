' Stand-in for SQL Server LocalDB: the SqlClient classes that Form1 calls, handing the work on to
' SQLite through Mono.Data.Sqlite. The database file is the one that AttachDbFilename names,
' |DataDirectory| being the program's folder; where it is missing, it is made from the .sql file
' of the same name beside it.
Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Friend ReadOnly Connection As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(connectionString As String)
            Dim settings As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim dbFile As String = CStr(settings("AttachDbFilename")) _
                .Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory) _
                .Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim isNew As Boolean = Not IO.File.Exists(dbFile)
            Connection = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dbFile)
            If isNew Then
                Connection.Open()
                Using create As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(IO.Path.ChangeExtension(dbFile, ".sql")), Connection)
                    create.ExecuteNonQuery()
                End Using
                Connection.Close()
            End If
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class SqlDataAdapter
        Friend ReadOnly Adapter As Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New(selectCommandText As String, connection As SqlConnection)
            Adapter = New Mono.Data.Sqlite.SqliteDataAdapter(selectCommandText, connection.Connection)
        End Sub

        Public Function FillSchema(dataTable As DataTable, schemaType As SchemaType) As DataTable
            Return Adapter.FillSchema(dataTable, schemaType)
        End Function

        Public Function Fill(dataTable As DataTable) As Integer
            Return Adapter.Fill(dataTable)
        End Function

        Public Function Update(dataTable As DataTable) As Integer
            Return Adapter.Update(dataTable)
        End Function
    End Class

    Public Class SqlCommandBuilder
        Private ReadOnly builder As Mono.Data.Sqlite.SqliteCommandBuilder

        Public Sub New(adapter As SqlDataAdapter)
            builder = New Mono.Data.Sqlite.SqliteCommandBuilder(adapter.Adapter)
        End Sub
    End Class

End Namespace
