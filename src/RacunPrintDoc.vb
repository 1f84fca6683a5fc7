' Renders one receipt page by drawing straight onto the print Graphics. The request model supplies
' cashier, buyer, item, payment and reference data, and the response model supplies the header
' identity, tax breakdown, timestamps, counters and the two-letter type code. The constructor only
' stores its arguments, and all drawing happens in OnPrintPage when the print system calls it, so
' every input must be ready before Print starts. Layout is one top-down pass: a running Y value
' grows by a line height after each row, and four x positions derived from the paper width place
' left labels, centred columns and right-aligned values. HasMorePages is never set, so the output
' is always one page.
Imports System.Drawing.Printing

''' <summary>
''' Deriving from PrintDocument lets callers hand this object to the standard Print call or a
''' preview dialog, which then invokes OnPrintPage.
''' </summary>
Public Class RacunPrintDoc
    Inherits PrintDocument
    ''' <summary>
    ''' Request side of the receipt; its cashier, buyerId, buyerCostCenterId, invoiceNumber,
    ''' invoiceType, transactionType, reference fields, items and payment are read during drawing.
    ''' </summary>
    Private Racun As RacunModel
    ''' <summary>
    ''' Response side; its invoiceCounterExtension chooses the banners and refund sign, and its
    ''' taxItems, sdcDateTime, invoiceNumber and invoiceCounter fill the lower half.
    ''' </summary>
    Private ORacun As OdgovorModel
    ''' <summary>
    ''' Drawn at its own pixel size. Its Width is used to place it horizontally and its Height to
    ''' move Y below it, so it must not be Nothing.
    ''' </summary>
    Private QRCode As Bitmap
    ''' <summary>
    ''' Amount shown as a separate advance line, printed only when greater than zero.
    ''' </summary>
    Private FromAvans As Double
    ''' <summary>
    ''' Change amount, whose block is printed only when greater than zero.
    ''' </summary>
    Private CashBack As Double
    ''' <summary>
    ''' Optional client whose details close the receipt, printed only when it is present and has
    ''' both a name and a Pib.
    ''' </summary>
    Private _client As Klijent
    ''' <summary>
    ''' Stores references only, with no copying or checks. The defaults of 0 and Nothing suppress
    ''' the advance, change and client blocks.
    ''' </summary>
    Public Sub New(ByVal Req As RacunModel, ByVal ORac As OdgovorModel, ByVal QR As Bitmap, Optional ByVal FromAv As Double = 0, Optional ByVal CashB As Double = 0, Optional ByVal Client As Klijent = Nothing)
        Me.Racun = Req
        Me.ORacun = ORac
        Me.QRCode = QR
        Me.FromAvans = FromAv
        Me.CashBack = CashB
        Me._client = Client
    End Sub

    ''' <summary>
    ''' Draws the whole receipt in fixed order: header, identity rows, items, totals, payments,
    ''' taxes, timestamps and counters, QR code, closing banner and client block.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        ' Calling the base first raises the PrintPage event, so any attached handlers run before
        ' this drawing.
        MyBase.OnPrintPage(e)
        Dim mFont8 As New Font("Arial", 8, FontStyle.Regular)
        Dim mFont10 As New Font("Arial", 10, FontStyle.Regular)
        Dim StartX As Integer = 0
        ' Default layout, for example width 280: Column = 280/2-15 = 125 (centre of text and the
        ' price column), ColumnAlign = 245 (right edge for values), ColumnTotal = 125+(245-125)/2
        ' = 185 (quantity column).
        Dim Column As Integer = CInt(DefaultPageSettings.PaperSize.Width / 2 - 15)
        Dim ColumnAlign As Integer = DefaultPageSettings.PaperSize.Width - 35
        Dim ColumnTotal As Integer = CInt(Column + (ColumnAlign - Column) / 2)
        Dim mFontHeight As Integer = mFont10.Height
        Dim CurrentY As Integer = 10
        ' Narrow paper switches to 7/8 pt fonts and tighter columns, for example width 200: Column
        ' = 95, ColumnAlign = 200, ColumnTotal = CInt(95+52.5-5) = 142, because CInt rounds the
        ' half to even. The old fonts are disposed before they are replaced, so no handle is left
        ' open.
        If DefaultPageSettings.PaperSize.Width < 240 Then
            mFont8.Dispose()
            mFont10.Dispose()
            mFont8 = New Font("Arial", 7, FontStyle.Regular)
            mFont10 = New Font("Arial", 8, FontStyle.Regular)
            Column = CInt(DefaultPageSettings.PaperSize.Width / 2 - 5)
            ColumnAlign = DefaultPageSettings.PaperSize.Width
            ColumnTotal = CInt(Column + (ColumnAlign - Column) / 2 - 5)
            mFontHeight = mFont10.Height
        End If
        ' Wide paper keeps the fonts but indents both margins by 250, for example width 850:
        ' StartX = 250, Column = 425, ColumnAlign = 600, ColumnTotal = CInt(425+87.5-10) = 502.
        If DefaultPageSettings.PaperSize.Width > 400 Then
            StartX = 250
            Column = CInt(DefaultPageSettings.PaperSize.Width / 2)
            ColumnAlign = DefaultPageSettings.PaperSize.Width - 250
            ColumnTotal = CInt(Column + (ColumnAlign - Column) / 2 - 10)
            mFontHeight = mFont10.Height
        End If
        ' These defaults apply when the code characters match none of the cases below, giving a
        ' fiscal banner, the first type label and the sale label.
        Dim FiskLabel As String = "======= ФИСКАЛНИ РАЧУН ======="
        Dim FiskLabelInvType As String = "ПРОМЕТ"
        Dim FiskLabelTransType As String = "ПРОДАЈА"
        Dim FiskLabelEnd As String = "==== КРАЈ ФИСКАЛНОГ РАЧУНА ===="
        Dim FiskalnaLabel As Boolean = True
        Dim Chars() As Char
        Dim IsRefund As Boolean = False
        ' The first character of the extension selects the type label and whether the receipt
        ' counts as fiscal. The last three cases set FiskalnaLabel False, which later adds a
        ' repeated warning and changes the closing banner.
        Chars = ORacun.invoiceCounterExtension.ToCharArray
        If Chars(0) = "П" Then
            FiskLabel = "======= ФИСКАЛНИ РАЧУН ======="
            FiskLabelInvType = "ПРОМЕТ"
            FiskalnaLabel = True
        End If
        If Chars(0) = "А" Then
            FiskLabel = "======= ФИСКАЛНИ РАЧУН ======="
            FiskLabelInvType = "АВАНС"
            FiskalnaLabel = True
        End If
        If Chars(0) = "О" Then
            FiskLabel = "=== ОВО НИЈЕ ФИСКАЛНИ РАЧУН ==="
            FiskLabelInvType = "ОБУКА"
            FiskalnaLabel = False
        End If
        If Chars(0) = "К" Then
            FiskLabel = "=== ОВО НИЈЕ ФИСКАЛНИ РАЧУН ==="
            FiskLabelInvType = "КОПИЈА"
            FiskalnaLabel = False
        End If
        If Chars(0) = "Р" Then
            FiskLabel = "=== ОВО НИЈЕ ФИСКАЛНИ РАЧУН ==="
            FiskLabelInvType = "ПРЕДРАЧУН"
            FiskalnaLabel = False
        End If
        ' The second character selects the transaction label. Only the refund case sets IsRefund,
        ' which later prefixes totals, payments and tax amounts with a minus sign.
        If Chars(1) = "П" Then
            FiskLabelTransType = "ПРОДАЈА"
        End If
        If Chars(1) = "Р" Then
            FiskLabelTransType = "РЕФУНДАЦИЈА"
            IsRefund = True
        End If
        ' Far alignment makes text end at the given x, and Center centres it on x. So
        ' right-aligned values all end at ColumnAlign, and centred text sits on Column.
        Dim RightStr As New StringFormat()
        Dim CenterStr As New StringFormat()
        RightStr.Alignment = StringAlignment.Far
        CenterStr.Alignment = StringAlignment.Center
        e.Graphics.DrawString(FiskLabel, mFont10, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        CurrentY += mFontHeight
        e.Graphics.DrawString(ORacun.tin, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        ' Long names are cut into chunks of 39 characters from offsets 0, 39, 78 and 117. For
        ' example, length 50 gives lines of 39 and 11 characters, length 100 gives 39, 39 and 22,
        ' and length 130 gives 39, 39, 39 and 13. Lengths of 40 or less, or 160 and more, print as
        ' one line.
        If ORacun.businessName.Length > 40 And ORacun.businessName.Length < 80 Then
            Dim F40 As String = ORacun.businessName.Substring(0, 39)
            Dim R40 As String = ORacun.businessName.Substring(39)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        ElseIf ORacun.businessName.Length > 79 And ORacun.businessName.Length < 120 Then
            Dim F40 As String = ORacun.businessName.Substring(0, 39)
            Dim R40 As String = ORacun.businessName.Substring(39, 39)
            Dim Z40 As String = ORacun.businessName.Substring(78)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(Z40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        ElseIf ORacun.businessName.Length > 119 And ORacun.businessName.Length < 160 Then
            Dim F40 As String = ORacun.businessName.Substring(0, 39)
            Dim R40 As String = ORacun.businessName.Substring(39, 39)
            Dim Z40 As String = ORacun.businessName.Substring(78, 39)
            Dim P40 As String = ORacun.businessName.Substring(117)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(Z40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(P40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        Else
            e.Graphics.DrawString(ORacun.businessName, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        End If

        ' The location name follows the same chunking rule as the business name above.
        If ORacun.locationName.Length > 40 And ORacun.locationName.Length < 80 Then
            Dim F40 As String = ORacun.locationName.Substring(0, 39)
            Dim R40 As String = ORacun.locationName.Substring(39)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        ElseIf ORacun.locationName.Length > 79 And ORacun.locationName.Length < 120 Then
            Dim F40 As String = ORacun.locationName.Substring(0, 39)
            Dim R40 As String = ORacun.locationName.Substring(39, 39)
            Dim Z40 As String = ORacun.locationName.Substring(78)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(Z40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        ElseIf ORacun.locationName.Length > 119 And ORacun.locationName.Length < 160 Then
            Dim F40 As String = ORacun.locationName.Substring(0, 39)
            Dim R40 As String = ORacun.locationName.Substring(39, 39)
            Dim Z40 As String = ORacun.locationName.Substring(78, 39)
            Dim P40 As String = ORacun.locationName.Substring(117)
            e.Graphics.DrawString(F40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(R40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(Z40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            e.Graphics.DrawString(P40, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        Else
            e.Graphics.DrawString(ORacun.locationName, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        End If
        e.Graphics.DrawString(ORacun.address, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        ' Y is not advanced after the district. Each later row advances before it draws, so
        ' optional rows leave no gaps when they are skipped.
        e.Graphics.DrawString(ORacun.district, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        If Not String.IsNullOrEmpty(Racun.cashier) Then
            CurrentY += mFontHeight
            e.Graphics.DrawString("Касир:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(Racun.cashier, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        End If
        If Not String.IsNullOrEmpty(Racun.buyerId) Then
            ' A buyerId holding a single space is treated as absent, just like null or empty.
            If Racun.buyerId <> " " Then
                CurrentY += mFontHeight
                e.Graphics.DrawString("ИД купца:", mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(Racun.buyerId, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If

        End If
        ' The buyer optional field appears only for the IT.Normal and IT.Copy invoice types.
        If Racun.invoiceType = IT.Normal Or Racun.invoiceType = IT.Copy Then
            If Not String.IsNullOrEmpty(Racun.buyerCostCenterId) Then
                CurrentY += mFontHeight
                e.Graphics.DrawString("Опционо поље купца:", mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(Racun.buyerCostCenterId, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If
        End If

        If Not String.IsNullOrEmpty(Racun.invoiceNumber) Then
            CurrentY += mFontHeight
            e.Graphics.DrawString("ЕСИР број:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(Racun.invoiceNumber, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        End If
        ' The issue time is printed only for IT.Advance with TT.Sale. CType parses the string with
        ' the current culture and throws if it cannot, and the value is then reformatted as
        ' day/month/year.
        If Racun.invoiceType = IT.Advance And Racun.transactionType = TT.Sale Then
            If Not String.IsNullOrEmpty(Racun.dateAndTimeOfIssue) Then
                CurrentY += mFontHeight
                Dim Datum As DateTime = CType(Racun.dateAndTimeOfIssue, DateTime)
                Dim DatumZam As String = Datum.ToString("dd/MM/yyyy HH:mm:ss")
                e.Graphics.DrawString("ЕСИР време:", mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(DatumZam, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If
        End If
        ' A reference number always brings its date on the next row. referentDocumentDT goes
        ' through the same CType conversion, so it must be parseable whenever the number is set.
        If Not String.IsNullOrEmpty(Racun.referentDocumentNumber) Then
            If Racun.referentDocumentNumber <> "" Then
                CurrentY += mFontHeight
                e.Graphics.DrawString("Реф. број :", mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(Racun.referentDocumentNumber, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
                CurrentY += mFontHeight
                Dim datumRef As DateTime = CType(Racun.referentDocumentDT, DateTime)
                Dim DatumVrijemeRef As String = datumRef.ToString("dd/MM/yyyy HH:mm:ss")
                e.Graphics.DrawString("Реф. ДТ:", mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(DatumVrijemeRef, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If
        End If

        ' The two advances leave one blank line before the section banner, which combines the type
        ' and transaction labels.
        CurrentY += mFontHeight
        CurrentY += mFontHeight
        e.Graphics.DrawString("------------ " & FiskLabelInvType & " " & FiskLabelTransType & " ------------", mFont10, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        e.Graphics.DrawString("АРТИКЛИ", mFont8, Brushes.Black, StartX, CurrentY)
        CurrentY += mFontHeight
        e.Graphics.DrawString("======================================", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        e.Graphics.DrawString("НАЗИВ", mFont8, Brushes.Black, StartX, CurrentY)
        e.Graphics.DrawString("ЦЕНА", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        e.Graphics.DrawString("КОЛ", mFont8, Brushes.Black, ColumnTotal, CurrentY, CenterStr)
        e.Graphics.DrawString("УКУПНО", mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        ' The printed total is the sum of item totalAmount values as they are drawn, not a value
        ' taken from the response.
        Dim TotalTrans As Double = 0
        For i1 = 0 To Racun.items.Count - 1
            CurrentY += mFontHeight
            Dim ItemText As String = Racun.items(i1).name & " ("
            For Each ItemLabel In Racun.items(i1).labels
                ItemText += " " & ItemLabel
            Next
            ItemText += " )"
            ' First width: the space left of the price column, for example 125-0-5 = 120 on 280
            ' paper. Second width: the full width available for wrapping, 245 there.
            Dim MiddleColumnWidth As Single = Column - StartX - 5
            Dim MiddleColumnWidth2 As Single = ColumnAlign - StartX
            Dim StringWidth As SizeF = e.Graphics.MeasureString(ItemText, mFont8)
            ' A name with its labels stays on the same row as the numbers if it measures within
            ' the first width or has 17 characters or fewer. Short text is therefore never
            ' wrapped, even if it overlaps the price.
            If StringWidth.Width <= MiddleColumnWidth OrElse ItemText.Length <= 17 Then
                e.Graphics.DrawString(ItemText, mFont8, Brushes.Black, StartX, CurrentY)
                e.Graphics.DrawString(Racun.items(i1).unitPrice.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
                e.Graphics.DrawString(Racun.items(i1).quantity.ToString("n"), mFont8, Brushes.Black, ColumnTotal, CurrentY, CenterStr)
                e.Graphics.DrawString(Racun.items(i1).totalAmount.ToString("n"), mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            Else
                ' A longer name is word-wrapped inside a rectangle as wide as the text area and up
                ' to 1000 tall. Y then moves down by the measured wrapped height, truncated to
                ' Integer, so the numbers print on the row just below the name.
                Dim ProductRect As New RectangleF(StartX, CurrentY, MiddleColumnWidth2, 1000)
                e.Graphics.DrawString(ItemText, mFont8, Brushes.Black, ProductRect)
                Dim StrCount As SizeF = e.Graphics.MeasureString(ItemText, mFont8, ProductRect.Size)
                CurrentY = CType(CurrentY + StrCount.Height, Integer)
                e.Graphics.DrawString(Racun.items(i1).unitPrice.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
                e.Graphics.DrawString(Racun.items(i1).quantity.ToString("n"), mFont8, Brushes.Black, ColumnTotal, CurrentY, CenterStr)
                e.Graphics.DrawString(Racun.items(i1).totalAmount.ToString("n"), mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If
            TotalTrans += Racun.items(i1).totalAmount
        Next
        CurrentY += mFontHeight
        e.Graphics.DrawString("----------------------------------------", mFont8, Brushes.Black, StartX, CurrentY)
        CurrentY += mFontHeight
        ' Refunds only get a "-" prepended as text, and TotalTrans itself stays as summed. The
        ' same pattern is used for payments and taxes below.
        If IsRefund = True Then
            e.Graphics.DrawString("Укупна рефундација:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString("-" & TotalTrans.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        Else
            e.Graphics.DrawString("Укупан износ:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(TotalTrans.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        End If
        ' The advance row sits between the total and the payment rows.
        If FromAvans > 0 Then
            CurrentY += mFontHeight
            e.Graphics.DrawString("Уплаћен аванс:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(FromAvans.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        End If
        ' One row per payment. The paymentType values 0 to 6 each map to a label, and any other
        ' value keeps the initial cash label.
        For i1 = 0 To Racun.payment.Count - 1
            CurrentY += mFontHeight
            Dim Nacin As String = "Готовина"
            If Racun.payment(i1).paymentType = 1 Then Nacin = "Готовина"
            If Racun.payment(i1).paymentType = 2 Then Nacin = "Картица"
            If Racun.payment(i1).paymentType = 3 Then Nacin = "Чек"
            If Racun.payment(i1).paymentType = 4 Then Nacin = "Пренос на рачун"
            If Racun.payment(i1).paymentType = 5 Then Nacin = "Ваучер"
            If Racun.payment(i1).paymentType = 6 Then Nacin = "Инстант плаћ."
            If Racun.payment(i1).paymentType = 0 Then Nacin = "Други безгот."
            e.Graphics.DrawString(Nacin, mFont8, Brushes.Black, StartX, CurrentY)
            If IsRefund = True Then
                e.Graphics.DrawString("-" & Racun.payment(i1).amount.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            Else
                e.Graphics.DrawString(Racun.payment(i1).amount.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            End If
        Next
        CurrentY += mFontHeight
        ' The change block adds its own separator and one extra line advance only when CashBack is
        ' positive. Otherwise the closing rule below is drawn at the current Y.
        If CashBack > 0 Then
            e.Graphics.DrawString("----------------------------------------", mFont8, Brushes.Black, StartX, CurrentY)
            CurrentY += mFontHeight
            e.Graphics.DrawString("Повраћај:", mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(CashBack.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
        End If
        e.Graphics.DrawString("======================================", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        ' Non-fiscal types repeat the warning in the larger font, framed by blank lines and a
        ' rule.
        If FiskalnaLabel = False Then
            CurrentY += mFontHeight
            CurrentY += mFontHeight
            e.Graphics.DrawString("ОВО НИЈЕ ФИСКАЛНИ РАЧУН", mFont10, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFontHeight
            CurrentY += mFontHeight
            e.Graphics.DrawString("======================================", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        End If
        CurrentY += mFontHeight
        e.Graphics.DrawString("Ознака", mFont8, Brushes.Black, StartX, CurrentY)
        e.Graphics.DrawString("Име", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        e.Graphics.DrawString("Стопа", mFont8, Brushes.Black, ColumnTotal, CurrentY, CenterStr)
        e.Graphics.DrawString("Порез", mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        ' Tax rows and their total come entirely from the response. The rate is shown with "n"
        ' formatting plus a percent sign.
        Dim TotalTaxItems As Double = 0
        For i1 = 0 To ORacun.taxItems.Count - 1
            CurrentY += mFontHeight
            e.Graphics.DrawString(ORacun.taxItems(i1).label, mFont8, Brushes.Black, StartX, CurrentY)
            e.Graphics.DrawString(ORacun.taxItems(i1).categoryName, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            e.Graphics.DrawString(ORacun.taxItems(i1).rate.ToString("n") & "%", mFont8, Brushes.Black, ColumnTotal, CurrentY, CenterStr)
            If IsRefund = True Then
                e.Graphics.DrawString("-" & ORacun.taxItems(i1).amount.ToString("n"), mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            Else
                e.Graphics.DrawString(ORacun.taxItems(i1).amount.ToString("n"), mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
            End If
            TotalTaxItems += ORacun.taxItems(i1).amount
        Next
        CurrentY += mFontHeight
        e.Graphics.DrawString("----------------------------------------", mFont8, Brushes.Black, StartX, CurrentY)
        CurrentY += mFontHeight
        e.Graphics.DrawString("Укупан порез:", mFont8, Brushes.Black, StartX, CurrentY)
        If IsRefund = True Then
            e.Graphics.DrawString("-" & TotalTaxItems.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        Else
            e.Graphics.DrawString(TotalTaxItems.ToString("n"), mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        End If
        CurrentY += mFontHeight
        e.Graphics.DrawString("======================================", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        e.Graphics.DrawString("ПФР време:", mFont8, Brushes.Black, StartX, CurrentY)
        ' The response timestamp is converted with CType, so it must be parseable in the current
        ' culture. Otherwise this throws before the counters print.
        Dim tempDateTime As DateTime = CType(ORacun.sdcDateTime, DateTime)
        Dim DTT As String = tempDateTime.ToString("dd/MM/yyyy HH:mm:ss")
        e.Graphics.DrawString(DTT, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        CurrentY += mFontHeight
        e.Graphics.DrawString("ПФР бр. рачуна:", mFont8, Brushes.Black, StartX, CurrentY)
        e.Graphics.DrawString(ORacun.invoiceNumber, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)
        CurrentY += mFontHeight
        e.Graphics.DrawString("Бројач рачуна:", mFont8, Brushes.Black, StartX, CurrentY)
        e.Graphics.DrawString(ORacun.invoiceCounter, mFont8, Brushes.Black, ColumnAlign, CurrentY, RightStr)

        CurrentY += mFontHeight
        e.Graphics.DrawString("======================================", mFont8, Brushes.Black, Column, CurrentY, CenterStr)
        CurrentY += mFontHeight
        ' QR x: on narrow paper it is pulled 8 units left. On wide paper it is centred in
        ' 0..ColumnAlign and shifted right by 110. Otherwise it is centred, for example
        ' (245-165)/2 = 40 for a 165-wide image on 280 paper.
        Dim QRx As Integer = 0
        If DefaultPageSettings.PaperSize.Width < 240 Then
            QRx = -8
        Else
            If DefaultPageSettings.PaperSize.Width > 400 Then
                QRx = CType(((ColumnAlign - QRCode.Width) / 2 + 110), Integer)
            Else
                QRx = CType(((ColumnAlign - QRCode.Width) / 2), Integer)
            End If
        End If
        e.Graphics.DrawImage(QRCode, QRx, CurrentY)
        ' Y is advanced past the image height plus one line, so the following text starts below
        ' the QR code.
        CurrentY += QRCode.Height + mFontHeight
        ' Only a copy of a refund gets a signature line, with four blank lines above it for
        ' writing space.
        If Racun.invoiceType = IT.Copy And IsRefund = True Then
            CurrentY += mFontHeight
            CurrentY += mFontHeight
            CurrentY += mFontHeight
            CurrentY += mFontHeight
            e.Graphics.DrawString("Потпис купца:_____________________", mFont10, Brushes.Black, StartX, CurrentY)
            CurrentY += mFontHeight
            CurrentY += mFontHeight
        End If
        ' Fiscal receipts close with the end banner, and non-fiscal ones repeat their opening
        ' warning banner.
        If FiskalnaLabel = True Then
            e.Graphics.DrawString(FiskLabelEnd, mFont10, Brushes.Black, Column, CurrentY, CenterStr)
        Else
            e.Graphics.DrawString(FiskLabel, mFont10, Brushes.Black, Column, CurrentY, CenterStr)
        End If
        CurrentY += mFontHeight
        CurrentY += mFontHeight
        e.Graphics.DrawString("-------------------------------------------------------", mFont10, Brushes.Black, Column, CurrentY, CenterStr)
        ' The client block needs a non-Nothing client with both Naziv and Pib non-blank. Its
        ' spacing uses the 10 pt height plus 2 even though the text uses the smaller font, and
        ' Adresa and Mbr rows appear only when those values are non-blank.
        If _client IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_client.Naziv) AndAlso Not String.IsNullOrWhiteSpace(_client.Pib) Then
            CurrentY += mFont10.Height + 2 ' Manji razmak za odvajanje
            e.Graphics.DrawString("===ПОДАЦИ КЛИЈЕНТА===", mFont10, Brushes.Black, Column, CurrentY, CenterStr) ' Podatak o klijentu
            CurrentY += mFont10.Height + 2
            e.Graphics.DrawString("Назив: " & _client.Naziv, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
            CurrentY += mFont10.Height + 2
            If Not String.IsNullOrWhiteSpace(_client.Adresa) Then
                e.Graphics.DrawString("Адреса: " & _client.Adresa, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
                CurrentY += mFont10.Height + 2
            End If
            If Not String.IsNullOrWhiteSpace(_client.Pib) Then
                e.Graphics.DrawString("ПИБ/ЈМБГ: " & _client.Pib, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
                CurrentY += mFont10.Height + 2
            End If
            If Not String.IsNullOrWhiteSpace(_client.Mbr) Then
                e.Graphics.DrawString("Матични број (МБР): " & _client.Mbr, mFont8, Brushes.Black, Column, CurrentY, CenterStr)
                CurrentY += mFont10.Height + 2
            End If
        End If
        ' The fonts and string formats created in this method are released here. Brushes.Black is
        ' a shared stock brush and is not disposed.
        mFont8.Dispose()
        mFont10.Dispose()
        RightStr.Dispose()
        CenterStr.Dispose()
    End Sub
End Class
