Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Public Module VatRates

    ''' <summary>
    ''' The active tax labels from the fiscal processor's status, one "label-rate%" entry each
    ''' (e.g. "Ђ-20%"); empty when the processor can't be reached.
    ''' </summary>
    Public Function ActiveLabels(baseUrl As String) As List(Of String)
        Dim labels As New List(Of String)
        Try
            Using client As New HttpClient With {.Timeout = TimeSpan.FromSeconds(5)}
                Dim status As JObject = JObject.Parse(client.GetStringAsync(New Uri(New Uri(baseUrl), "api/v3/status")).Result)
                For Each category As JToken In status("currentTaxRates")("taxCategories")
                    For Each rate As JToken In category("taxRates")
                        labels.Add(rate.Value(Of String)("label") & "-" & rate.Value(Of Double)("rate").ToString() & "%")
                    Next
                Next
            End Using
        Catch ex As Exception
        End Try
        Return labels
    End Function

End Module
