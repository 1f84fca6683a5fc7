' PLACEHOLDER: only what the build needs; its issue completes it.
Public Class ArtMod
    Inherits Form
    Public Barcode As String
    Public Naziv As String
    Public Jcena As Double
    Public Quantity As Double
    Public Labels As String
    Public Tarifs As List(Of String)
End Class
