Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.Http
Imports System.Text
Imports Mono.Data.Sqlite
Imports Newtonsoft.Json

''' <summary>
''' The program's main window.
''' </summary>
Public Class Main

    Public CurrentClient As New Klijent
    ''' <summary>
    ''' The receipt of the last signed invoice, for a reprint.
    ''' </summary>
    Private LastReceipt As RacunPrintDoc
    ''' <summary>
    ''' The receipt page's length in hundredths of an inch; what is drawn below it is cut off.
    ''' </summary>
    Private Const ReceiptLength As Integer = 1600
    Public ClientTableUpdated As Boolean = False

    ''' <summary>
    ''' Reads a setting's text as a Boolean ("True"/"1"/"Yes", "False"/"0"/"No"); anything else
    ''' gives the default.
    ''' </summary>
    Public Shared Function CheckIfStringValueIsTrue(value As String, defaultValue As Boolean) As Boolean
        Select Case If(value, "").Trim().ToLowerInvariant()
            Case "true", "1", "yes"
                Return True
            Case "false", "0", "no"
                Return False
        End Select
        Return defaultValue
    End Function

    ''' <summary>
    ''' The fiscal processor's address: V-PFR where the settings say virtual, else L-PFR.
    ''' </summary>
    Public Shared Function PfrLink() As String
        Return If(AppSettings.IsVirtual, AppSettings.VsdcData, AppSettings.EsdcLink)
    End Function

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BtnIzdavanje.Text = Translate("Izdavanje računa")
        BackColor = AppSettings.MainBackgrColor
        ForeColor = AppSettings.MainForeColor
        BtnIzdavanje.BackColor = AppSettings.ButtonBackColor
        BtnIzdavanje.FlatAppearance.MouseOverBackColor = AppSettings.ButtonMouseOverBackColor
    End Sub

    Private Sub BtnIzdavanje_Click(sender As Object, e As EventArgs) Handles BtnIzdavanje.Click
        Dim racun As New ManualniRacun With {
            .Par = Me,
            .IsVirtual = AppSettings.IsVirtual,
            .EsdcLink = AppSettings.EsdcLink,
            .VsdcData = AppSettings.VsdcData,
            .LabelHelper = ActiveLabels(PfrLink())
        }
        racun.AktLabel = String.Concat(racun.LabelHelper.Select(Function(label) label.Split("-"c)(0)))
        If CheckIfStringValueIsTrue(AppSettings.StoreCashierName, True) Then racun.TxtNazivRadnika.Text = AppSettings.CashierName
        racun.Show(Me)
    End Sub

    ''' <summary>
    ''' Signs the invoice window's request at the fiscal processor, keeps it in the journal and
    ''' prints the receipt; with reprint = 1 prints the last signed receipt again. False when the
    ''' processor can't be reached or refuses the request, or there is nothing to reprint.
    ''' </summary>
    Public Function FromManualRac(Req As ReqToFisk) As Boolean
        If Req.reprint = 1 Then
            If LastReceipt Is Nothing Then Return False
            PrintReceipt(LastReceipt)
            Return True
        End If

        Dim request As New RacunModel With {
            .dateAndTimeOfIssue = Req.dateAndTimeOfIssue,
            .cashier = Req.cashier,
            .buyerId = Req.buyerId,
            .buyerCostCenterId = Req.buyerCostCenterId,
            .invoiceType = CType(Req.invoiceType, IT),
            .transactionType = CType(Req.transactionType, TT),
            .referentDocumentNumber = Req.referentDocumentNumber,
            .referentDocumentDT = Req.referentDocumentDT
        }
        For Each art As ReqToFisk.art In Req.item
            request.items.Add(New Item With {.GTIN = art.GTIN, .name = art.name, .quantity = art.quantity,
                              .unitPrice = art.unitPrice, .labels = art.labels, .totalAmount = art.totalAmount})
        Next
        For Each uplata As ReqToFisk.paymentModel In Req.payment
            request.payment.Add(New PaymentModel With {.amount = uplata.amount, .paymentType = uplata.paymentType})
        Next

        Dim requestJson As String = JsonConvert.SerializeObject(request, New JsonSerializerSettings With {.NullValueHandling = NullValueHandling.Ignore})
        Dim answerJson As String
        Try
            Using client As New HttpClient With {.Timeout = TimeSpan.FromSeconds(30)},
                  content As New StringContent(requestJson, Encoding.UTF8, "application/json"),
                  response As HttpResponseMessage = client.PostAsync(New Uri(New Uri(PfrLink()), "api/v3/invoices"), content).Result
                answerJson = response.Content.ReadAsStringAsync().Result
                If Not response.IsSuccessStatusCode Then Return False
            End Using
        Catch ex As Exception
            Return False
        End Try
        ' Dates stay as the processor wrote them, for RacunPrintDoc and the journal.
        Dim answer As OdgovorModel = JsonConvert.DeserializeObject(Of OdgovorModel)(answerJson, New JsonSerializerSettings With {.DateParseHandling = DateParseHandling.None})

        Using connection As SqliteConnection = OpenConnection(),
              command As New SqliteCommand("INSERT INTO Racuni (BrojRacuna, Oznaka, PfrVreme, Iznos, Zahtev, Odgovor) VALUES (@broj, @oznaka, @vreme, @iznos, @zahtev, @odgovor)", connection)
            command.Parameters.AddWithValue("@broj", answer.invoiceNumber)
            command.Parameters.AddWithValue("@oznaka", answer.invoiceCounterExtension)
            command.Parameters.AddWithValue("@vreme", answer.sdcDateTime)
            command.Parameters.AddWithValue("@iznos", answer.totalAmount)
            command.Parameters.AddWithValue("@zahtev", requestJson)
            command.Parameters.AddWithValue("@odgovor", answerJson)
            command.ExecuteNonQuery()
        End Using

        Dim qr As New Bitmap(New MemoryStream(Convert.FromBase64String(answer.verificationQRCode)))
        LastReceipt = New RacunPrintDoc(request, answer, qr, Req.fromAvans, Req.cashBack, CurrentClient)
        If Req.print = 1 Then PrintReceipt(LastReceipt)
        Return True
    End Function

    ''' <summary>
    ''' Prints on the printer named by PrinterName, on paper PaperWidth hundredths of an inch wide.
    ''' </summary>
    Private Sub PrintReceipt(receipt As RacunPrintDoc)
        Dim paper As New PaperSize("Receipt", AppSettings.PaperWidth, ReceiptLength)
        Try
            ' Mono's printer Graphics places text in points but lines and images in hundredths of
            ' an inch, so the receipt is drawn on a page image first and that image is printed.
            Dim preview As New PreviewPrintController()
            receipt.DefaultPageSettings.PaperSize = paper
            receipt.PrintController = preview
            receipt.Print()
            Dim page As Image = preview.GetPreviewPageInfo()(0).Image
            Using printer As New PrintDocument()
                printer.PrinterSettings.PrinterName = AppSettings.PrinterName
                printer.DefaultPageSettings.PaperSize = paper
                AddHandler printer.PrintPage, Sub(sender, e) e.Graphics.DrawImage(page, 0, 0, page.Width, page.Height)
                printer.Print()
            End Using
        Catch ex As Exception
            TransMessageBox.Show("Greška u toku štampanja računa.", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
