Imports System.IO
Imports Mono.Data.Sqlite
Imports Newtonsoft.Json

''' <summary>
''' "Fiskalizuj" and "Štampaj ponovo" in the invoice window: the fiscal processor stand-in signs,
''' the journal Racuni keeps request and answer, the receipt printer stand-in prints.
''' </summary>
Public Class FiscalizeTests

    ''' <summary>
    ''' First window caption of every test; a successful fiscalization adds nothing to Seen after
    ''' it.
    ''' </summary>
    Private Const DemoNotice As String = "Limitirani L-PFR u demo verziji van sandboksa"

    ''' <summary>
    ''' A row of the journal, its request and answer read back as the program stored them.
    ''' </summary>
    Friend Class JournalRow
        Public Number As String
        Public Extension As String
        ''' <summary>
        ''' The PfrVreme text exactly as stored, left unparsed.
        ''' </summary>
        Public Time As String
        Public Total As Double
        Public Request As RacunModel
        ''' <summary>
        ''' The processor's answer as stored; tests compare its number and time with the row's own
        ''' columns.
        ''' </summary>
        Public Signed As OdgovorModel
    End Class

    Friend Shared Function JournalCount() As Long
        Using connection As SqliteConnection = Database.OpenConnection(),
              command As New SqliteCommand("SELECT COUNT(*) FROM Racuni", connection)
            ' COUNT(*) comes back as an Object; CLng turns it into the Long the tests compare
            ' against before and after a click.
            Return CLng(command.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' The row with the highest Id, i.e. the last one inserted; the assertion fails on an empty
    ''' journal.
    ''' </summary>
    Friend Shared Function LastJournalRow() As JournalRow
        Using connection As SqliteConnection = Database.OpenConnection(),
              command As New SqliteCommand("SELECT BrojRacuna, Oznaka, PfrVreme, Iznos, Zahtev, Odgovor FROM Racuni ORDER BY Id DESC LIMIT 1", connection),
              reader As SqliteDataReader = command.ExecuteReader()
            Assert.True(reader.Read())
            Return New JournalRow With {
                .Number = reader.GetString(0), .Extension = reader.GetString(1), .Time = reader.GetString(2), .Total = reader.GetDouble(3),
                .Request = JsonConvert.DeserializeObject(Of RacunModel)(reader.GetString(4)),
                .Signed = JsonConvert.DeserializeObject(Of OdgovorModel)(reader.GetString(5), New JsonSerializerSettings With {.DateParseHandling = DateParseHandling.None})}
        End Using
    End Function

    ''' <summary>
    ''' Fills the article fields as a user would and adds the row; the unit is always "kom", which
    ''' the window appends to the name, e.g. "Hleb" becomes "Hleb/kom".
    ''' </summary>
    Friend Shared Sub AddArticle(racun As ManualniRacun, barkod As String, naziv As String, jcena As String, kol As String, labels As String)
        racun.TxtBarkod.Text = barkod
        racun.TxtNaziv.Text = naziv
        racun.TxtJmere.Text = "kom"
        racun.TxtJcena.Text = jcena
        racun.Txtkol.Text = kol
        racun.TxtLabels.Text = labels
        racun.BtnAddArt.PerformClick()
    End Sub

    ''' <summary>
    ''' The page image of a receipt PDF the program printed.
    ''' </summary>
    Private Shared Function PageImage(pdf As String) As Byte()
        ' A fresh prefix in the temp folder keeps this extraction apart from earlier ones;
        ' pdfimages numbers its output from "-000", so the first image is read and then deleted.
        Dim prefix As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ReceiptTests.Tool("pdfimages", "-png", pdf, prefix)
        Dim image As String = prefix & "-000.png"
        Dim bytes As Byte() = File.ReadAllBytes(image)
        File.Delete(image)
        Return bytes
    End Function

    <Fact>
    Public Sub FiscalizeSignsKeepsPrintsAndStartsTheNextInvoice()
        Run(Sub()
                ' A paper width of this test's own tells its receipt from others in the printer's folder.
                AppSettings.PaperWidth = 290
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                racun.TxtNazivRadnika.Text = "Marko"
                ' 120 × 2 = 240 plus 110 × 1 = 110 gives the 350 asserted as the journal total.
                AddArticle(racun, "86000001", "Hleb", "120", "2", "Ђ")
                AddArticle(racun, "", "Mleko", "110", "1", "Е")
                racun.CheckKartica.Checked = True
                racun.TxtKartica.Text = "200"
                racun.CheckGotovina.Checked = True
                racun.TxtGotovina.Text = "200"
                ' Counts taken before the click, so the test can check that exactly one row and
                ' one receipt were added.
                Dim rows As Long = JournalCount()
                Dim before As HashSet(Of String) = ReceiptTests.Receipts()

                racun.BtnNaplati.PerformClick()

                Assert.Equal({DemoNotice}, Seen)
                Assert.Equal(rows + 1, JournalCount())
                Dim row As JournalRow = LastJournalRow()
                Assert.Equal("ОП", row.Extension)
                ' The number comes from the processor and is stored unchanged, equal to the
                ' answer's invoiceNumber.
                Assert.Matches("^REQSTUB1-SIGNSTB1-\d+$", row.Number)
                Assert.Equal(row.Signed.invoiceNumber, row.Number)
                Assert.Equal(row.Signed.sdcDateTime, row.Time)
                Assert.Equal(350.0, row.Total)
                Assert.Equal(IT.Training, row.Request.invoiceType)
                Assert.Equal(TT.Sale, row.Request.transactionType)
                Assert.StartsWith("Marko", row.Request.cashier)
                Assert.Equal({"86000001", Nothing}, row.Request.items.Select(Function(item) item.GTIN))
                Assert.Equal({"Hleb/kom", "Mleko/kom"}, row.Request.items.Select(Function(item) item.name))
                Assert.Equal({2.0, 1.0}, row.Request.items.Select(Function(item) item.quantity))
                Assert.Equal({240.0, 110.0}, row.Request.items.Select(Function(item) item.totalAmount))
                Assert.Equal({"Ђ", "Е"}, row.Request.items.Select(Function(item) String.Concat(item.labels)))
                ' Cash comes first, as the window adds the payments.
                Assert.Equal({"1:200", "2:200"}, row.Request.payment.Select(Function(p) p.paymentType & ":" & p.amount))
                ' One tax item per label in article order, rounded to two decimals before
                ' comparison.
                Assert.Equal({"Ђ:40", "Е:10"}, row.Signed.taxItems.Select(Function(tax) tax.label & ":" & Math.Round(tax.amount, 2)))

                Dim pdf As String = ReceiptTests.NewReceipt(before, 290)
                ' The receipt is one page image as wide as the paper.
                Assert.Matches("\simage\s+290\s+1600\s", ReceiptTests.Tool("pdfimages", "-list", pdf))

                ' The window is ready for the next invoice.
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
                Assert.Equal("0,00", racun.TxtUkupNapl.Text)
                Assert.False(racun.CheckKartica.Checked)
                Assert.False(racun.CheckGotovina.Checked)
                ' The invoice counter moves from 1 to 2 only after a signed invoice.
                Assert.Equal(2, racun.BrRac)
                Assert.Equal("2", racun.TxtBrRac.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RefusedOrUnreachableProcessorKeepsTheInvoice()
        Run(Sub()
                ' Its one receipt, at the end, is not any other test's.
                AppSettings.PaperWidth = 294
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                racun.TxtNazivRadnika.Text = "Marko"
                ' A label the window takes but the stand-in does not know: it refuses the request.
                racun.AktLabel &= "Ж"
                AddArticle(racun, "", "Sir", "500", "1", "Ж")
                ' Pays the whole total in cash; the kept check expects the cash box ticked with
                ' 500,00.
                racun.BtnAddGot.PerformClick()
                Dim rows As Long = JournalCount()
                ' Checks that a failed click left the invoice, the counter at 1 and the journal as
                ' they were.
                Dim kept As Action =
                    Sub()
                        Assert.Equal(1, racun.DataArtikla.Rows.Count)
                        Assert.Equal("500,00", racun.TxtUkupNapl.Text)
                        Assert.True(racun.CheckGotovina.Checked)
                        Assert.Equal("500,00", racun.TxtGotovina.Text)
                        Assert.Equal(1, racun.BrRac)
                        Assert.Equal("1", racun.TxtBrRac.Text)
                        Assert.Equal(rows, JournalCount())
                    End Sub

                ' OK answers the "Greška" message each failure shows.
                Answer(DialogResult.OK)
                racun.BtnNaplati.PerformClick()
                kept()

                ' The same invoice with a known label, while no processor listens at the address.
                racun.DataArtikla.Rows(0).Cells(4).Value = "Ђ"
                ' Binding port 0 makes the system pick a free port; stopping the listener at once
                ' leaves a port where nothing accepts connections.
                Dim closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                closed.Start()
                AppSettings.EsdcLink = "http://127.0.0.1:" & CType(closed.LocalEndpoint, Net.IPEndPoint).Port & "/"
                closed.Stop()
                Answer(DialogResult.OK)
                racun.BtnNaplati.PerformClick()
                kept()
                Assert.Equal({DemoNotice, "Greška", "Greška"}, Seen)

                ' Once the processor answers again, the kept invoice goes through.
                AppSettings.EsdcLink = PfrAddress
                ' No answer is queued: success must open no window, or Run fails on the unexpected
                ' one.
                racun.BtnNaplati.PerformClick()
                Assert.Equal(2, racun.BrRac)
                Assert.Equal(rows + 1, JournalCount())
                Assert.Equal("Sir/kom", LastJournalRow().Request.items.Single().name)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReprintPrintsTheLastReceiptAgain()
        Run(Sub()
                AppSettings.PaperWidth = 298
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                ' With nothing signed yet, a reprint request returns False.
                Assert.False(racun.Par.FromManualRac(New ReqToFisk With {.reprint = 1}), "nothing signed yet, nothing to reprint")
                racun.TxtNazivRadnika.Text = "Marko"
                ' Fiscalizes one article of 100 paid by card and returns the path of the receipt
                ' that signing printed.
                Dim fiscalize As Func(Of String, String) =
                    Function(naziv)
                        AddArticle(racun, "", naziv, "100", "1", "Ђ")
                        racun.BtnAddKart.PerformClick()
                        Dim printed As HashSet(Of String) = ReceiptTests.Receipts()
                        racun.BtnNaplati.PerformClick()
                        Return ReceiptTests.NewReceipt(printed, 298)
                    End Function
                Dim first As String = fiscalize("Hleb")
                Dim last As String = fiscalize("Mleko")
                Dim rows As Long = JournalCount()
                Dim before As HashSet(Of String) = ReceiptTests.Receipts()

                ' Reprint must print again without signing, so the journal count stays the same.
                racun.BtnReprint.PerformClick()

                Dim again As String = ReceiptTests.NewReceipt(before, 298)
                ' Compares the extracted page images, not the PDF files: the new receipt equals
                ' the last one and differs from the first.
                Assert.Equal(PageImage(last), PageImage(again))
                Assert.NotEqual(PageImage(first), PageImage(again))
                Assert.Equal(rows, JournalCount())
                Assert.Equal({DemoNotice}, Seen)
            End Sub)
    End Sub

End Class
