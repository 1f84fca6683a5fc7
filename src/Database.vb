Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The program's SQLite database file beside the program; schema.sql creates what is missing.
''' </summary>
Public Module Database

    Public DbPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MidlDatabase.db")

    Public Function OpenConnection() As SqliteConnection
        Dim connection As New SqliteConnection("Data Source=" & DbPath & ";Version=3")
        connection.Open()
        Return connection
    End Function

    Public Sub EnsureSchema()
        Using connection As SqliteConnection = OpenConnection(),
              command As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")), connection)
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
