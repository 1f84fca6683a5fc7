Imports Mono.Data.Sqlite

''' <summary>
''' The clients (buyers) of the table Klijenti.
''' </summary>
Public Module ClientData

    Public Function ReadClients() As List(Of Klijent)
        Dim clients As New List(Of Klijent)
        ' The Using block disposes the reader, command and connection. The ORDER BY Naziv sort is
        ' what ClientsShow relies on when it finds an added client again.
        Using connection As SqliteConnection = OpenConnection(),
              command As New SqliteCommand("SELECT Naziv, Adresa, Pib, Mbr FROM Klijenti ORDER BY Naziv", connection),
              reader As SqliteDataReader = command.ExecuteReader()
            While reader.Read()
                ' Naziv is read without a NULL check. The other three columns turn NULL into "",
                ' so those fields of a returned Klijent are never Nothing.
                clients.Add(New Klijent With {
                    .Naziv = reader.GetString(0),
                    .Adresa = If(reader.IsDBNull(1), "", reader.GetString(1)),
                    .Pib = If(reader.IsDBNull(2), "", reader.GetString(2)),
                    .Mbr = If(reader.IsDBNull(3), "", reader.GetString(3))
                })
            End While
        End Using
        Return clients
    End Function

    Public Sub AddClient(client As Klijent)
        Using connection As SqliteConnection = OpenConnection(),
              command As New SqliteCommand("INSERT INTO Klijenti (Naziv, Adresa, Pib, Mbr) VALUES (@Naziv, @Adresa, @Pib, @Mbr)", connection)
            ' The values are bound as parameters, so a name that contains quotes is stored as
            ' typed and needs no escaping.
            command.Parameters.AddWithValue("@Naziv", client.Naziv)
            command.Parameters.AddWithValue("@Adresa", client.Adresa)
            command.Parameters.AddWithValue("@Pib", client.Pib)
            command.Parameters.AddWithValue("@Mbr", client.Mbr)
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
