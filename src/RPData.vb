Imports Newtonsoft.Json

''' <summary>
''' Request and response models of the fiscal processor (PFR) API; JSON names are camelCase.
''' </summary>
Public Module RPData

    ''' <summary>
    ''' Json.NET writes enums as their numbers unless a converter says otherwise, so invoiceType is
    ''' sent as 0 to 4; renumbering these values changes the request.
    ''' </summary>
    Public Enum IT
        Normal = 0
        ProForma = 1
        Copy = 2
        Training = 3
        Advance = 4
    End Enum

    ''' <summary>
    ''' As with IT, transactionType is sent as 0 for Sale or 1 for Refund.
    ''' </summary>
    Public Enum TT
        Sale = 0
        Refund = 1
    End Enum

    ''' <summary>
    ''' Properties are serialized under their declared names, so these names are the JSON keys, and
    ''' renaming one renames its key.
    ''' </summary>
    Public Class RacunModel
        Public Property dateAndTimeOfIssue As String
        Public Property cashier As String
        Public Property buyerId As String
        Public Property buyerCostCenterId As String
        Public Property invoiceType As IT
        Public Property transactionType As TT
        ''' <summary>
        ''' payment and items start as empty lists, so entries can be added to a new model without
        ''' creating the list first.
        ''' </summary>
        Public Property payment As New List(Of PaymentModel)
        Public Property invoiceNumber As String
        Public Property referentDocumentNumber As String
        Public Property referentDocumentDT As String
        Public Property items As New List(Of Item)
    End Class

    Public Class Item
        ''' <summary>
        ''' This is the only property with an explicit name, because its declared name is upper case
        ''' and the key must read gtin.
        ''' </summary>
        <JsonProperty("gtin")>
        Public Property GTIN As String
        Public Property name As String
        Public Property quantity As Double
        Public Property unitPrice As Double
        Public Property labels As New List(Of String)
        Public Property totalAmount As Double
    End Class

    Public Class PaymentModel
        Public Property amount As Double
        ''' <summary>
        ''' paymentType is a plain number with no enum, so this model does not check its codes.
        ''' </summary>
        Public Property paymentType As Integer
    End Class

    Public Class OdgovorModel
        Public Property requestedBy As String
        Public Property signedBy As String
        Public Property sdcDateTime As String
        Public Property invoiceCounter As String
        Public Property invoiceCounterExtension As String
        Public Property invoiceNumber As String
        Public Property totalAmount As Double
        Public Property taxItems As New List(Of TaxItemModel)
        Public Property verificationUrl As String
        Public Property verificationQRCode As String
        Public Property businessName As String
        Public Property tin As String
        Public Property locationName As String
        Public Property address As String
        Public Property district As String
    End Class

    Public Class TaxItemModel
        Public Property label As String
        Public Property categoryName As String
        Public Property categoryType As Integer
        Public Property rate As Double
        Public Property amount As Double
    End Class

End Module
