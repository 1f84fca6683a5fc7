' PLACEHOLDER: only what the build needs; its issue completes it.
Public Class DataForm
    Inherits Form
    Public AllowTransfer As Boolean
    Public InvoiceType As String
    Public InvoiceIssueDate As DateTime
    Public InvoiceNumber As String
    Public InvoiceSum As Double
    Public SentInvoice As RacunModel
End Class
