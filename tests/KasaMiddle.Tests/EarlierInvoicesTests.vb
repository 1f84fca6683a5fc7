Imports System.Globalization
Imports Mono.Data.Sqlite
Imports Newtonsoft.Json

''' <summary>
''' "Izbor računa" in the invoice window: an invoice chosen from the journal becomes a refund, a
''' copy, or the advance of a sale.
''' </summary>
Public Class EarlierInvoicesTests

    ''' <summary>
    ''' Caption of the first modal window after the invoice window opens; OpenInvoiceWindow answers
    ''' it with OK, so every Seen list in these tests starts with it.
    ''' </summary>
    Private Const DemoNotice As String = "Limitirani L-PFR u demo verziji van sandboksa"
    ''' <summary>
    ''' A fixed local time that Journal stores as each inserted row's PfrVreme; the tests compare it
    ''' only to the whole second through Seconds.
    ''' </summary>
    Private Shared ReadOnly PfrTime As New DateTime(2026, 3, 5, 14, 7, 9, 123, DateTimeKind.Local)

    ''' <summary>
    ''' Puts a signed invoice into the journal as the program keeps one and returns its PFR number.
    ''' </summary>
    Private Shared Function Journal(extension As String, total As Double, request As RacunModel) As String
        ' The count grows by one with each insert, so each call gets a number no earlier row has,
        ' provided rows are only added; the prefix also differs from the numbers the signing
        ' process hands out.
        Dim number As String = "EARLIER1-JOURNAL1-" & (FiscalizeTests.JournalCount() + 1000)
        ' Each insert opens and disposes its own connection, so the row is in the database before
        ' the window reads the journal.
        Using connection As SqliteConnection = Database.OpenConnection(),
              command As New SqliteCommand("INSERT INTO Racuni (BrojRacuna, Oznaka, PfrVreme, Iznos, Zahtev, Odgovor) VALUES (@broj, @oznaka, @vreme, @iznos, @zahtev, '{}')", connection)
            command.Parameters.AddWithValue("@broj", number)
            command.Parameters.AddWithValue("@oznaka", extension)
            ' Round-trip style with an offset ("zzz"), taken from the machine's time zone because
            ' PfrTime is Local; it is the same text shape the tests parse back from signed rows.
            command.Parameters.AddWithValue("@vreme", PfrTime.ToString("yyyy-MM-dd'T'HH:mm:ss.fffzzz", CultureInfo.InvariantCulture))
            command.Parameters.AddWithValue("@iznos", total)
            ' Only the request is stored; the answer column gets an empty JSON object, so these
            ' rows carry no signature data.
            command.Parameters.AddWithValue("@zahtev", JsonConvert.SerializeObject(request))
            command.ExecuteNonQuery()
        End Using
        ' Choose finds the grid row by this exact text in its first column.
        Return number
    End Function

    ''' <summary>
    ''' Two articles for 355,50, paid 100 by card and 300 in cash.
    ''' </summary>
    Private Shared Function Invoice() As RacunModel
        ' A training invoice; ObukaRefusesAnInvoiceOfAnotherType files this same training request
        ' under another extension to show that the window goes by the row and not by the request.
        Dim sent As New RacunModel With {.invoiceType = IT.Training}
        ' 150 × 2 = 300, and with the 55,5 article below the total is 355,5, the amount the tests
        ' pass to Journal.
        sent.items.Add(New Item With {.GTIN = "86000077", .name = "Sok/kom", .unitPrice = 150, .quantity = 2, .labels = New List(Of String) From {"Ђ"}, .totalAmount = 300})
        sent.items.Add(New Item With {.name = "Keks/kom", .unitPrice = 55.5, .quantity = 1, .labels = New List(Of String) From {"Е"}, .totalAmount = 55.5})
        ' Card 100 plus cash 300 makes 400, which is 44,5 over the total.
        sent.payment.Add(New PaymentModel With {.paymentType = 2, .amount = 100})
        sent.payment.Add(New PaymentModel With {.paymentType = 1, .amount = 300})
        Return sent
    End Function

    ''' <summary>
    ''' Answers the journal window: chooses the invoice with this number and takes it over.
    ''' </summary>
    Private Shared Sub Choose(number As String)
        ' The handler is queued like any answer, so the next modal window the click opens must be
        ' the journal picker, or the cast fails; Choose therefore goes before the Answer calls for
        ' the windows that follow.
        Answer(Sub(form)
                   Dim picker As DataForm = DirectCast(form, DataForm)
                   ' First throws when no row has that number; making one of its cells current
                   ' selects the row the take-over button reads.
                   picker.GridRacuni.CurrentCell = picker.GridRacuni.Rows.Cast(Of DataGridViewRow)().First(Function(row) CStr(row.Cells(0).Value) = number).Cells(0)
                   picker.BtnPreuzmi.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' Flattens each article row to its cell texts joined by "|"; an empty cell gives an empty
    ''' part, e.g. the article without a barcode reads "|Keks/kom|55,5|1|Е|55,5".
    ''' </summary>
    Private Shared Function Rows(racun As ManualniRacun) As IEnumerable(Of String)
        Return racun.DataArtikla.Rows.Cast(Of DataGridViewRow)().Select(Function(row) String.Join("|", row.Cells.Cast(Of DataGridViewCell)().Select(Function(cell) Convert.ToString(cell.Value))))
    End Function

    ''' <summary>
    ''' Whole seconds, so a time parsed from the journal text and one held by the date picker
    ''' compare equal whatever their milliseconds or kind.
    ''' </summary>
    Private Shared Function Seconds(time As DateTime) As String
        Return time.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub RefundsAnEarlierTrainingInvoice()
        Run(Sub()
                ' A paper width of this test's own tells its receipts from others in the printer's folder.
                AppSettings.PaperWidth = 302
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                racun.TxtNazivRadnika.Text = "Marko"
                FiscalizeTests.AddArticle(racun, "86000077", "Sok", "150", "2", "Ђ")
                FiscalizeTests.AddArticle(racun, "", "Keks", "55,5", "1", "Е")
                racun.CheckKartica.Checked = True
                racun.TxtKartica.Text = "100"
                racun.CheckGotovina.Checked = True
                racun.TxtGotovina.Text = "300"
                ' Snapshot of the printer folder, so NewReceipt can find the one file this sale
                ' adds, with this test's 302 width.
                Dim printed As HashSet(Of String) = ReceiptTests.Receipts()
                racun.BtnNaplati.PerformClick()
                ReceiptTests.NewReceipt(printed, 302)
                Dim sale As FiscalizeTests.JournalRow = FiscalizeTests.LastJournalRow()
                Assert.Equal("ОП", sale.Extension)
                ' RoundtripKind honours the stored offset, giving the local time the date picker
                ' is expected to show.
                Dim saleTime As String = Seconds(DateTime.Parse(sale.Time, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind))

                ' Queue order follows the windows the click opens: the picker first, then OK for
                ' the "Storno" confirmation.
                Choose(sale.Number)
                Answer(DialogResult.OK)
                racun.BtnRacuni.PerformClick()

                Assert.Equal({DemoNotice, "Izbor računa", "Storno"}, Seen)
                Assert.True(racun.RBRefund.Checked)
                Assert.True(racun.RBObuka.Checked)
                ' The articles come over exactly as the sale had them, including the missing
                ' barcode.
                Assert.Equal({"86000077|Sok/kom|150|2|Ђ|300", "|Keks/kom|55,5|1|Е|55,5"}, Rows(racun))
                Assert.Equal("355,50", racun.TxtUkupNapl.Text)
                Assert.True(racun.CheckKartica.Checked)
                Assert.Equal("100", racun.TxtKartica.Text)
                ' What was paid over the total (the change) comes off the cash.
                Assert.True(racun.CheckGotovina.Checked)
                ' Paid 400 against 355,50 leaves 44,50 change; 300 − 44,50 = 255,5 in cash, while
                ' the card keeps its 100.
                Assert.Equal("255,5", racun.TxtGotovina.Text)
                Assert.Equal(sale.Number, racun.TxtRefDocBr.Text)
                Assert.Equal(saleTime, Seconds(racun.DateTimePickerRefDocDt.Value))

                ' A refund names its buyer.
                racun.TxtKupacId.Text = "101234567"
                printed = ReceiptTests.Receipts()
                ' The second click signs the refund; nothing is queued, and Seen is unchanged
                ' afterwards, so no new window opened.
                racun.BtnNaplati.PerformClick()

                Assert.Equal({DemoNotice, "Izbor računa", "Storno"}, Seen)
                Dim refund As FiscalizeTests.JournalRow = FiscalizeTests.LastJournalRow()
                Assert.Equal("ОР", refund.Extension)
                ' The journal keeps the refund total positive; only the printed receipt shows it
                ' with a minus sign.
                Assert.Equal(355.5, refund.Total)
                Assert.Equal(TT.Refund, refund.Request.transactionType)
                Assert.Equal(sale.Number, refund.Request.referentDocumentNumber)
                Assert.Equal(saleTime, refund.Request.referentDocumentDT)
                Dim article As Func(Of Item, String) = Function(item) $"{item.name}|{item.unitPrice}|{item.quantity}|{String.Concat(item.labels)}|{item.totalAmount}"
                ' Compares each article's name, price, quantity, labels and total, so the refund
                ' repeats the sale line by line.
                Assert.Equal(sale.Request.items.Select(article), refund.Request.items.Select(article))
                Assert.Equal({"1:255,5", "2:100"}, refund.Request.payment.Select(Function(p) p.paymentType & ":" & p.amount))
                ReceiptTests.NewReceipt(printed, 302)

                ' The refund from the journal, drawn with text.
                Dim page As String = ReceiptTests.Tool("pdftotext", "-layout", ReceiptTests.PrintWithText(New RacunPrintDoc(refund.Request, refund.Signed, New Bitmap(40, 40)), 800, refund.Number), "-")
                Assert.Contains("ОБУКА РЕФУНДАЦИЈА", page)
                Assert.Matches("Укупна рефундација:\s+-355,50", page)
                ' −255,50 in cash and −100,00 by card add up to the −355,50 shown as the refund
                ' total.
                Assert.Matches("Готовина\s+-255,50", page)
                Assert.Matches("Картица\s+-100,00", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub ACopyKeepsTheTransactionDirection()
        Run(Sub()
                ' Both rows carry the same request and total and differ in extension, so the
                ' direction the window picks for a copy can't come from the request.
                Dim sale As String = Journal("ОП", 355.5, Invoice())
                Dim refund As String = Journal("ОР", 355.5, Invoice())
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                racun.RBKopija.Checked = True

                ' The copy of a refund is a refund, though the window was on sale.
                Assert.True(racun.RBProdaja.Checked)
                Choose(refund)
                ' Yes answers "Kopija izabrana" and OK answers "Kopija računa", the order Seen
                ' records at the end.
                Answer(DialogResult.Yes, DialogResult.OK)
                racun.BtnRacuni.PerformClick()
                Assert.True(racun.RBRefund.Checked)
                Assert.True(racun.RBKopija.Checked)
                Assert.Equal(refund, racun.TxtRefDocBr.Text)
                Assert.Equal(2, racun.DataArtikla.Rows.Count)

                ' The copy of a sale is a sale, though the window was on refund.
                Choose(sale)
                Answer(DialogResult.Yes, DialogResult.OK)
                racun.BtnRacuni.PerformClick()
                Assert.True(racun.RBProdaja.Checked)
                Assert.False(racun.RBRefund.Checked)
                Assert.True(racun.RBKopija.Checked)
                Assert.Equal(sale, racun.TxtRefDocBr.Text)

                Assert.Equal({DemoNotice, "Izbor računa", "Kopija izabrana", "Kopija računa", "Izbor računa", "Kopija izabrana", "Kopija računa"}, Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub ObukaRefusesAnInvoiceOfAnotherType()
        Run(Sub()
                ' A training request filed under the extension "ПП"; the window refuses it while
                ' Obuka is selected.
                Dim regular As String = Journal("ПП", 355.5, Invoice())
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                Assert.True(racun.RBObuka.Checked)

                Choose(regular)
                ' One answer only: OK to the refusal message; nothing else may open.
                Answer(DialogResult.OK)
                racun.BtnRacuni.PerformClick()

                Assert.Equal({DemoNotice, "Izbor računa", "Obuka izabrana za refundaciju redovnog računa"}, Seen)
                Assert.True(racun.RBProdaja.Checked)
                ' On refusal nothing is taken over: no articles, no reference number, and a zero
                ' total.
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
                Assert.Equal("", racun.TxtRefDocBr.Text)
                Assert.Equal("0,00", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ARefundOfARefundAsksFirst()
        Run(Sub()
                Dim refund As String = Journal("ОР", 355.5, Invoice())
                Dim racun As ManualniRacun = OpenInvoiceWindow()

                Choose(refund)
                ' No to the warning stops the take-over; the window stays on sale and empty.
                Answer(DialogResult.No)
                racun.BtnRacuni.PerformClick()
                Assert.True(racun.RBProdaja.Checked)
                Assert.Equal(0, racun.DataArtikla.Rows.Count)

                Choose(refund)
                ' Yes to the warning, then OK to "Storno" (see Seen below).
                Answer(DialogResult.Yes, DialogResult.OK)
                racun.BtnRacuni.PerformClick()
                Assert.True(racun.RBRefund.Checked)
                Assert.Equal(2, racun.DataArtikla.Rows.Count)

                Assert.Equal({DemoNotice, "Izbor računa", "Upozorenje", "Izbor računa", "Upozorenje", "Storno"}, Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAdvanceGivesASaleOnlyItsAmountNumberAndTime()
        Run(Sub()
                Dim received As New RacunModel With {.invoiceType = IT.Advance}
                received.items.Add(New Item With {.name = "Primljen avans/kom", .unitPrice = 1500.5, .quantity = 1, .labels = New List(Of String) From {"Ђ"}, .totalAmount = 1500.5})
                ' The advance invoice's payment of 1500,5 uses payment type 4, and its single
                ' article carries the same amount.
                received.payment.Add(New PaymentModel With {.paymentType = 4, .amount = 1500.5})
                ' The 1500,5 written as the journal total is what TxtAvans must show as "1500,50".
                Dim advance As String = Journal("АП", 1500.5, received)
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                ' "Obuka" takes training invoices only.
                racun.RBPromet.Checked = True
                FiscalizeTests.AddArticle(racun, "", "Televizor", "2000", "1", "Ђ")
                racun.CheckKartica.Checked = True
                ' The card 499,5 plus the advance 1500,5 make exactly the 2000 of the article.
                racun.TxtKartica.Text = "499,5"
                racun.CheckAvans.Checked = True

                Choose(advance)
                Answer(DialogResult.OK)
                racun.BtnRacuni.PerformClick()

                Assert.Equal({DemoNotice, "Izbor računa", "Preuzimanje podataka"}, Seen)
                Assert.Equal("1500,50", racun.TxtAvans.Text)
                Assert.Equal(advance, racun.TxtRefDocBr.Text)
                ' The reference time is the PfrTime that Journal stored, to the second.
                Assert.Equal(Seconds(PfrTime), Seconds(racun.DateTimePickerRefDocDt.Value))
                ' Articles, payments and direction stay as they were.
                Assert.Equal({"|Televizor/kom|2000|1|Ђ|2000"}, Rows(racun))
                ' The total keeps its 2000, formatted with a thousands dot and two decimals.
                Assert.Equal("2.000,00", racun.TxtUkupNapl.Text)
                Assert.True(racun.CheckKartica.Checked)
                Assert.Equal("499,5", racun.TxtKartica.Text)
                Assert.True(racun.RBProdaja.Checked)
                Assert.True(racun.CheckAvans.Checked)
            End Sub)
    End Sub

End Class
