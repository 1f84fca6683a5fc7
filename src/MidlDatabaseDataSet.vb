Imports Mono.Data.Sqlite

''' <summary>
''' The article catalogue in memory: the table Sifar with the columns of the database table, in
''' its order (Id, Barkod, Naziv, Jmere, Jcena, Oznake).
''' </summary>
Public Class MidlDatabaseDataSet
    Inherits DataSet

    Public ReadOnly Property Sifar As SifarDataTable

    Public Sub New()
        Sifar = New SifarDataTable()
        Tables.Add(Sifar)
    End Sub

    Public Class SifarDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Sifar")
            Columns.Add("Id", GetType(Long))
            Columns.Add("Barkod", GetType(String))
            Columns.Add("Naziv", GetType(String))
            Columns.Add("Jmere", GetType(String))
            Columns.Add("Jcena", GetType(Double))
            Columns.Add("Oznake", GetType(String))
        End Sub
    End Class
End Class

Namespace MidlDatabaseDataSetTableAdapters

    ''' <summary>
    ''' Reads and writes the table Sifar of the database.
    ''' </summary>
    Public Class SifarTableAdapter
        Inherits System.ComponentModel.Component

        Private Const SelectAll As String = "SELECT Id, Barkod, Naziv, Jmere, Jcena, Oznake FROM Sifar"

        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Fills the table with the whole catalogue; returns the number of rows read.
        ''' </summary>
        Public Function Fill(table As DataTable) As Integer
            Using connection As SqliteConnection = OpenConnection(),
                  command As New SqliteCommand(SelectAll & " ORDER BY Naziv", connection)
                Return FillFrom(command, table)
            End Using
        End Function

        ''' <summary>
        ''' Fills the table with the articles that have this barcode.
        ''' </summary>
        Public Function Barkod(table As DataTable, barcode As String) As Integer
            Using connection As SqliteConnection = OpenConnection(),
                  command As New SqliteCommand(SelectAll & " WHERE Barkod = @Barkod", connection)
                command.Parameters.AddWithValue("@Barkod", barcode)
                Return FillFrom(command, table)
            End Using
        End Function

        ''' <summary>
        ''' Writes the added, changed and deleted rows of the table to the database.
        ''' </summary>
        Public Function Update(table As DataTable) As Integer
            Using connection As SqliteConnection = OpenConnection(),
                  adapter As New SqliteDataAdapter()
                adapter.InsertCommand = ArticleCommand("INSERT INTO Sifar (Barkod, Naziv, Jmere, Jcena, Oznake) VALUES (@Barkod, @Naziv, @Jmere, @Jcena, @Oznake)", connection)
                adapter.UpdateCommand = ArticleCommand("UPDATE Sifar SET Barkod = @Barkod, Naziv = @Naziv, Jmere = @Jmere, Jcena = @Jcena, Oznake = @Oznake WHERE Id = @Id", connection)
                adapter.DeleteCommand = ArticleCommand("DELETE FROM Sifar WHERE Id = @Id", connection)
                Return adapter.Update(table)
            End Using
        End Function

        Private Function FillFrom(command As SqliteCommand, table As DataTable) As Integer
            If ClearBeforeFill Then table.Clear()
            Using adapter As New SqliteDataAdapter(command)
                Return adapter.Fill(table)
            End Using
        End Function

        ''' <summary>
        ''' A command whose parameters take their values from the row's columns of the same name.
        ''' </summary>
        Private Function ArticleCommand(sql As String, connection As SqliteConnection) As SqliteCommand
            Dim command As New SqliteCommand(sql, connection)
            For Each column As String In {"Id", "Barkod", "Naziv", "Jmere", "Jcena", "Oznake"}
                If sql.Contains("@" & column) Then
                    command.Parameters.Add(New SqliteParameter("@" & column) With {.SourceColumn = column})
                End If
            Next
            Return command
        End Function
    End Class

End Namespace
