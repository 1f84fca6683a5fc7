' PLACEHOLDER: to be completed by the catalogue issue.
Public Class MidlDatabaseDataSet
    Inherits DataSet

    Public ReadOnly Property Sifar As DataTable

    Public Sub New()
        Sifar = Tables.Add("Sifar")
    End Sub
End Class

Namespace MidlDatabaseDataSetTableAdapters
    Public Class SifarTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
        Public Function Barkod(table As DataTable, barcode As String) As Integer
            Return 0
        End Function
    End Class
End Namespace
