''' <summary>
''' A client (buyer) from the table Klijenti.
''' </summary>
Public Class Klijent
    Public Property Naziv As String
    Public Property Adresa As String
    Public Property Pib As String
    Public Property Mbr As String

    Public Sub ClearData()
        Naziv = Nothing
        Adresa = Nothing
        Pib = Nothing
        Mbr = Nothing
    End Sub
End Class
