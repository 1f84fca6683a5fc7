''' <summary>
''' What the invoice window builds in SetReq and hands to Main.FromManualRac.
''' </summary>
Public Class ReqToFisk
    Public dateAndTimeOfIssue As String
    Public cashier As String
    Public buyerId As String
    Public buyerCostCenterId As String
    Public invoiceType As Integer
    Public transactionType As Integer
    Public referentDocumentNumber As String
    Public referentDocumentDT As String
    Public fromAvans As Double
    Public cashBack As Double
    Public print As Integer
    Public reprint As Integer
    ''' <summary>
    ''' Starts as an empty list, so articles can be added straight away without creating it first;
    ''' the same holds for payment and for each art's labels.
    ''' </summary>
    Public item As New List(Of art)
    Public payment As New List(Of paymentModel)

    Public Class art
        Public GTIN As String
        Public name As String
        Public unitPrice As Double
        Public quantity As Double
        Public labels As New List(Of String)
        Public totalAmount As Double
    End Class

    ''' <summary>
    ''' Pairs an amount with a payment type code, which is a plain Integer with no range check here.
    ''' </summary>
    Public Class paymentModel
        Public amount As Double
        Public paymentType As Integer
    End Class
End Class
