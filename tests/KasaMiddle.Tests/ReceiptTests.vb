Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The receipt page RacunPrintDoc, printed with text on the receipt printer stand-in and read back
''' from its PDF. Mono puts the text at the page's numbers (hundredths of an inch) taken as points.
''' </summary>
Public Class ReceiptTests

    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' The PDFs in the printer stand-in's folder now.
    ''' </summary>
    Friend Shared Function Receipts() As HashSet(Of String)
        Return New HashSet(Of String)(Directory.GetFiles(PdfFolder, "*.pdf"))
    End Function

    ''' <summary>
    ''' Waits for a complete PDF that is not among those listed before and for which isMine holds
    ''' (others print into the same folder). A PDF is complete once its job (job_N in its name)
    ''' has left the printer's queue.
    ''' </summary>
    Friend Shared Function NewReceipt(before As HashSet(Of String), isMine As Func(Of String, Boolean)) As String
        Dim others As New HashSet(Of String)(before)
        For i As Integer = 1 To 300
            Dim printing As String = Tool("lpstat", "-o", "Receipt")
            For Each file As String In Directory.GetFiles(PdfFolder, "*.pdf")
                If others.Contains(file) Then Continue For
                Dim job As String = Regex.Match(Path.GetFileName(file), "^job_(\d+)-").Groups(1).Value
                If Regex.IsMatch(printing, "^Receipt-" & job & "\s", RegexOptions.Multiline) Then Continue For
                If isMine(file) Then Return file
                others.Add(file)
            Next
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("No receipt PDF was printed.")
    End Function

    ''' <summary>
    ''' A receipt printed by the program on paper of this width (hundredths of an inch).
    ''' </summary>
    Friend Shared Function NewReceipt(before As HashSet(Of String), paperWidth As Integer) As String
        Return NewReceipt(before, Function(file) Math.Abs(PageWidth(file) - paperWidth * 0.72) <= 1)
    End Function

    Friend Shared Function PageWidth(file As String) As Double
        Return Double.Parse(Regex.Match(Tool("pdfinfo", file), "Page size:\s+([\d.]+) x").Groups(1).Value, CultureInfo.InvariantCulture)
    End Function

    Friend Shared Function Tool(name As String, ParamArray args() As String) As String
        Dim info As New ProcessStartInfo(name, String.Join(" ", args.Select(Function(arg) """" & arg & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .StandardOutputEncoding = Text.Encoding.UTF8}
        Using process As Process = Process.Start(info)
            process.StandardError.ReadToEndAsync()
            Dim output As String = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>
    ''' Prints the page with text on paper of this width and returns its PDF; marker is a text of
    ''' the page that tells it from other people's.
    ''' </summary>
    Friend Shared Function PrintWithText(receipt As RacunPrintDoc, paperWidth As Integer, marker As String) As String
        Dim before As HashSet(Of String) = Receipts()
        receipt.PrintController = New StandardPrintController()
        receipt.PrinterSettings.PrinterName = "Receipt"
        receipt.DefaultPageSettings.PaperSize = New PaperSize("R", paperWidth, 1600)
        receipt.Print()
        Return NewReceipt(before, Function(file) Tool("pdftotext", file, "-").Contains(marker))
    End Function

    Private Shared Function Invoice(invoiceType As IT, transactionType As TT, ParamArray payments() As PaymentModel) As RacunModel
        Dim built As New RacunModel With {.invoiceType = invoiceType, .transactionType = transactionType, .cashier = "Kasir", .buyerId = " "}
        built.items.Add(New Item With {.GTIN = "86000001", .name = "Hleb/kom", .unitPrice = 120, .quantity = 2, .labels = New List(Of String) From {"Ђ"}, .totalAmount = 240})
        built.items.Add(New Item With {.name = "Mleko/l", .unitPrice = 110, .quantity = 1, .labels = New List(Of String) From {"Е"}, .totalAmount = 110})
        built.payment.AddRange(payments)
        Return built
    End Function

    Private Shared Function Payment(paymentType As Integer, amount As Double) As PaymentModel
        Return New PaymentModel With {.paymentType = paymentType, .amount = amount}
    End Function

    ''' <summary>
    ''' The processor's answer for the request above; businessName is the page's marker.
    ''' </summary>
    Private Shared Function Signed(extension As String, businessName As String) As OdgovorModel
        Dim answer As New OdgovorModel With {
            .requestedBy = "REQSTUB1", .signedBy = "SIGNSTB1", .sdcDateTime = "2026-03-05T14:07:09",
            .invoiceCounter = "7/40 " & extension, .invoiceCounterExtension = extension,
            .invoiceNumber = "REQSTUB1-SIGNSTB1-40", .totalAmount = 350,
            .businessName = businessName, .tin = "123456789", .locationName = "Prodavnica 1",
            .address = "Bulevar 1", .district = "Novi Sad"}
        answer.taxItems.Add(New TaxItemModel With {.label = "Ђ", .categoryName = "ECAL", .rate = 20, .amount = 40})
        answer.taxItems.Add(New TaxItemModel With {.label = "Е", .categoryName = "ECAL", .rate = 10, .amount = 10})
        Return answer
    End Function

    ''' <summary>
    ''' A business name of this page only, in digits: letter pairs like "ff" print as ligatures.
    ''' </summary>
    Private Shared Function Marker() As String
        Return "Radnja" & (Guid.NewGuid().GetHashCode() And &H7FFFFFFF)
    End Function

    ''' <summary>
    ''' The words of the PDF page with their boxes (points).
    ''' </summary>
    Private Shared Function Words(file As String) As List(Of (Text As String, XMin As Double, YMin As Double, XMax As Double, YMax As Double))
        Dim found As New List(Of (Text As String, XMin As Double, YMin As Double, XMax As Double, YMax As Double))
        For Each m As Match In Regex.Matches(Tool("pdftotext", "-bbox", file, "-"), "<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)</word>")
            Dim n As Func(Of Integer, Double) = Function(g) Double.Parse(m.Groups(g).Value, CultureInfo.InvariantCulture)
            found.Add((m.Groups(5).Value, n(1), n(2), n(3), n(4)))
        Next
        Return found
    End Function

    <Fact>
    Public Sub NarrowNormalAndWidePaperGetTheirColumnsAndFonts()
        Run(Sub()
                ' width, left edge, centre column, right column (only wide paper has it on the
                ' page in points), small and large font size
                Dim papers = {(Width:=239, Left:=0, Centre:=114, Right:=CType(Nothing, Integer?), Small:=7, Large:=8),
                              (Width:=240, Left:=0, Centre:=105, Right:=CType(Nothing, Integer?), Small:=8, Large:=10),
                              (Width:=400, Left:=0, Centre:=185, Right:=CType(Nothing, Integer?), Small:=8, Large:=10),
                              (Width:=800, Left:=250, Centre:=400, Right:=CType(550, Integer?), Small:=8, Large:=10)}
                ' A word's box is higher than its font size by a factor of the font; the same
                ' factor must hold for every font on every page.
                Dim heightPerPoint As Double = 0
                For Each paper In papers
                    Dim name As String = Marker()
                    Dim receipt As New RacunPrintDoc(Invoice(IT.Training, TT.Sale, Payment(1, 350)), Signed("ОП", name), New Bitmap(40, 40))
                    Dim page = Words(PrintWithText(receipt, paper.Width, name))
                    Dim word = Function(text As String) page.Single(Function(w) w.Text = text)
                    Dim centre = Function(text As String) (word(text).XMin + word(text).XMax) / 2
                    Dim perPoint = Function(text As String, size As Integer) (word(text).YMax - word(text).YMin) / size

                    Assert.InRange(word("АРТИКЛИ").XMin, paper.Left - 0.1, paper.Left + 1.5)
                    Assert.InRange(centre("ЦЕНА"), paper.Centre - 1.5, paper.Centre + 1.5)
                    Assert.InRange(centre(name), paper.Centre - 1.5, paper.Centre + 1.5)
                    If paper.Right.HasValue Then Assert.InRange(word("УКУПНО").XMax, paper.Right.Value - 1.5, paper.Right.Value + 1.5)
                    If heightPerPoint = 0 Then heightPerPoint = perPoint("АРТИКЛИ", paper.Small)
                    Assert.InRange(perPoint("АРТИКЛИ", paper.Small), heightPerPoint * 0.97, heightPerPoint * 1.03)
                    Assert.InRange(perPoint("ОБУКА", paper.Large), heightPerPoint * 0.97, heightPerPoint * 1.03)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TrainingRefundChangeAdvanceAndClientBranchesShowOnTheReceipt()
        Run(Sub()
                Dim client As New Klijent With {.Naziv = "Kupac DOO", .Adresa = "Ulica 5", .Pib = "101234567", .Mbr = "07654321"}

                ' A training sale paid in cash with change, for a client.
                Dim name As String = Marker()
                Dim training As String = Tool("pdftotext", "-layout", PrintWithText(New RacunPrintDoc(Invoice(IT.Training, TT.Sale, Payment(1, 400)), Signed("ОП", name), New Bitmap(40, 40), 0, 50, client), 800, name), "-")
                Assert.Equal(3, Regex.Matches(training, "ОВО НИЈЕ ФИСКАЛНИ РАЧУН").Count)
                Assert.Contains("ОБУКА ПРОДАЈА", training)
                Assert.DoesNotContain("КРАЈ ФИСКАЛНОГ РАЧУНА", training)
                Assert.Matches("Укупан износ:\s+350,00", training)
                Assert.Matches("Готовина\s+400,00", training)
                Assert.Matches("Повраћај:\s+50,00", training)
                Assert.Matches("Ђ\s+ECAL\s+20,00%\s+40,00", training)
                Assert.Matches("Укупан порез:\s+50,00", training)
                Assert.DoesNotMatch("\s-\d", training)
                Assert.DoesNotContain("Уплаћен аванс", training)
                Assert.Contains("ПОДАЦИ КЛИЈЕНТА", training)
                Assert.Contains("Назив: Kupac DOO", training)
                Assert.Contains("Адреса: Ulica 5", training)
                Assert.Contains("ПИБ/ЈМБГ: 101234567", training)
                Assert.Contains("Матични број (МБР): 07654321", training)

                ' A fiscal refund by card and cash, with its reference, without change or client.
                name = Marker()
                Dim request As RacunModel = Invoice(IT.Normal, TT.Refund, Payment(2, 200), Payment(1, 150))
                request.referentDocumentNumber = "REQSTUB1-SIGNSTB1-39"
                request.referentDocumentDT = "2026/03/04 10:11:12"
                Dim refund As String = Tool("pdftotext", "-layout", PrintWithText(New RacunPrintDoc(request, Signed("ПР", name), New Bitmap(40, 40)), 800, name), "-")
                Assert.Contains("ФИСКАЛНИ РАЧУН", refund)
                Assert.Contains("КРАЈ ФИСКАЛНОГ РАЧУНА", refund)
                Assert.DoesNotContain("ОВО НИЈЕ", refund)
                Assert.Contains("ПРОМЕТ РЕФУНДАЦИЈА", refund)
                Assert.Matches("Реф. број :\s+REQSTUB1-SIGNSTB1-39", refund)
                Assert.Matches("Укупна рефундација:\s+-350,00", refund)
                Assert.Matches("Картица\s+-200,00", refund)
                Assert.Matches("Готовина\s+-150,00", refund)
                Assert.Matches("Ђ\s+ECAL\s+20,00%\s+-40,00", refund)
                Assert.Matches("Е\s+ECAL\s+10,00%\s+-10,00", refund)
                Assert.Matches("Укупан порез:\s+-50,00", refund)
                Assert.DoesNotContain("Повраћај", refund)
                Assert.DoesNotContain("ПОДАЦИ КЛИЈЕНТА", refund)

                ' A sale that uses an advance; a client without PIB gets no client block.
                name = Marker()
                Dim advance As String = Tool("pdftotext", "-layout", PrintWithText(New RacunPrintDoc(Invoice(IT.Normal, TT.Sale, Payment(2, 50)), Signed("ПП", name), New Bitmap(40, 40), 300, 0, New Klijent With {.Naziv = "Kupac DOO"}), 800, name), "-")
                Assert.Contains("ПРОМЕТ ПРОДАЈА", advance)
                Assert.Matches("Укупан износ:\s+350,00", advance)
                Assert.Matches("Уплаћен аванс:\s+300,00", advance)
                Assert.Matches("Картица\s+50,00", advance)
                Assert.DoesNotContain("Повраћај", advance)
                Assert.DoesNotContain("ПОДАЦИ КЛИЈЕНТА", advance)

                ' A business name of 130 characters prints on four lines and a location name of
                ' 100 on three, with no character lost between the lines.
                name = Marker()
                Dim longName As String = (name & String.Concat(Enumerable.Range(100, 60))).Substring(0, 130)
                Dim answer As OdgovorModel = Signed("ОП", longName)
                answer.locationName = String.Concat(Enumerable.Range(500, 40)).Substring(0, 100)
                Dim page As List(Of String) = Tool("pdftotext", PrintWithText(New RacunPrintDoc(Invoice(IT.Training, TT.Sale, Payment(1, 350)), answer, New Bitmap(40, 40)), 800, name), "-").Split(ChrW(10)).Where(Function(line) line <> "").ToList()
                Dim first As Integer = page.IndexOf(longName.Substring(0, 39))
                Assert.Equal(longName, String.Concat(page.Skip(first).Take(4)))
                Assert.Equal(answer.locationName, String.Concat(page.Skip(first + 4).Take(3)))
            End Sub)
    End Sub

End Class
