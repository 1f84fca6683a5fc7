' Builds and sends a manual fiscal invoice from the form's fields, and prepares the form to refund
' or copy an invoice picked from earlier ones. BtnNaplati_Click validates, then SetReq turns the
' cashier, buyer, type radios, item grid and checked payment boxes into the shared Req object,
' which is handed to Par.FromManualRac; CashBackCalc supplies the change owed. BtnRacuni_Click
' runs the other way, loading a chosen invoice's reference, type, payments and items back into the
' same controls so that a later charge sends it as a refund or copy. The remaining handlers keep
' the payment boxes, tax labels, advance fields and radio choices in step.
Imports KasaMiddle.VatRates
Imports Newtonsoft.Json.Linq

Partial Public Class ManualniRacun
    Inherits Form


    ''' <summary>
    ''' Req is replaced with a new object on each call, so nothing from the previous invoice carries
    ''' over; the grid is read as cell 0 GTIN, 1 name, 2 unit price, 3 quantity, 4 labels, 5 total,
    ''' the same order BtnRacuni_Click writes rows in.
    ''' </summary>
    Public Sub SetReq()

        Req = New ReqToFisk

        Req.cashier = ""

        ' Cashier text is the worker name, the register number, or both joined by " / ", e.g. "R1"
        ' and "2" give "R1 / 2".
        If TxtNazivRadnika.Text <> "" Then Req.cashier += TxtNazivRadnika.Text

        If TxtBrKasa.Text <> "" Then
            If Req.cashier.Length > 0 Then
                Req.cashier += " / " & TxtBrKasa.Text
            Else
                Req.cashier += TxtBrKasa.Text
            End If
        End If

        'Without registration, mark the cashier as demo version
        If AppSettings.IsProgramRegistered = False Then
            ' A space is added and the appended text also starts with one, so a non-empty cashier
            ' gets two spaces before the demo marker.
            If Req.cashier.Length > 0 Then Req.cashier += " "
            Req.cashier += " (Demo verzija)"
        End If

        ' An empty buyer ID is sent as a single space rather than left unset.
        If TxtKupacId.Text = "" Then
            Req.buyerId = " "
        Else
            ' Keeps only the part of the selected combo item before ": " and joins it to the typed
            ' value, e.g. item "10: X" with ID "123" gives "10: 123"; a combo item must be
            ' selected for this to work.
            Dim subs() As String = Split(CBIdSifra.SelectedItem.ToString, ": ")
            Req.buyerId = subs(0) & ": " & TxtKupacId.Text
        End If

        If TxtKupacDoc.Text <> "" Then
            Dim subs() As String = Split(CBIdDoc.SelectedItem.ToString, ": ")
            Req.buyerCostCenterId = subs(0) & ": " & TxtKupacDoc.Text
        End If

        ' With none of these radios checked, invoiceType keeps whatever value a new ReqToFisk
        ' holds.
        If RBPromet.Checked = True Then Req.invoiceType = IT.Normal
        If RBPred.Checked = True Then Req.invoiceType = IT.ProForma
        If RBKopija.Checked = True Then Req.invoiceType = IT.Copy
        If RBObuka.Checked = True Then Req.invoiceType = IT.Training
        If RBAvans.Checked = True Then Req.invoiceType = IT.Advance

        'Without registration, issue the invoice as training
        If AppSettings.IsProgramRegistered = False Then
            Req.invoiceType = 3
        End If

        If RBProdaja.Checked = True Then Req.transactionType = TT.Sale
        If RBRefund.Checked = True Then Req.transactionType = TT.Refund

        If TxtRefDocBr.Text <> "" Then
            Req.referentDocumentNumber = TxtRefDocBr.Text
            ' Invariant culture keeps the "/" and ":" separators fixed regardless of the machine's
            ' regional settings.
            Req.referentDocumentDT = DateTimePickerRefDocDt.Value.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        End If

        If CheckAvans.Checked Then
            ' The text is converted by assignment, then rounded half away from zero to two
            ' decimals, e.g. 10.125 becomes 10.13; the payment amounts below use Math.Round's
            ' default, which rounds halves to even, so 10.125 there becomes 10.12.
            Req.fromAvans = TxtAvans.Text
            Req.fromAvans = Math.Round(Req.fromAvans, 2, MidpointRounding.AwayFromZero)
        Else
            Req.fromAvans = 0
        End If

        ' Date of issue is set only for advance invoices and only when the advance date box has
        ' text.
        If RBAvans.Checked Then
            If TxtDatAvans.Text <> "" Then
                Req.dateAndTimeOfIssue = TxtDatAvans.Text
            End If
        End If
        Req.print = 1
        Req.reprint = 0
        ' Change owed is computed from the same payment boxes that are added to Req below.
        Req.cashBack = CashBackCalc()

        For i As Integer = 0 To (DataArtikla.Rows.Count - 1)

            Dim Item As New ReqToFisk.art

            ' The DBNull check leaves GTIN at its default for rows without a barcode.
            If Not IsDBNull(DataArtikla.Rows(i).Cells(0).Value) Then Item.GTIN = DataArtikla.Rows(i).Cells(0).Value
            Item.name = DataArtikla.Rows(i).Cells(1).Value
            Item.unitPrice = DataArtikla.Rows(i).Cells(2).Value
            Item.quantity = DataArtikla.Rows(i).Cells(3).Value

            ' Each character of the labels cell becomes a separate label, e.g. "AB" gives "A" and
            ' "B"; an empty cell adds none.
            Dim LabelChars() As Char = DataArtikla.Rows(i).Cells(4).Value.ToString().ToCharArray()

            If LabelChars.Count > 0 Then
                For Each c As Char In LabelChars
                    Item.labels.Add(CStr(c))
                Next
            End If

            Item.totalAmount = DataArtikla.Rows(i).Cells(5).Value

            Req.item.Add(Item)
        Next

        ' Each checked payment box adds one entry with a fixed paymentType: CheckGotovina 1,
        ' CheckDrugi 0, CheckKartica 2, CheckCek 3, CheckVirman 4, CheckVoucer 5, CheckInstant 6.
        ' Unchecked boxes add nothing, and a checked box with empty text still adds an entry whose
        ' amount is Nothing.
        If CheckGotovina.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 1
            If TxtGotovina.Text <> "" Then
                Uplata.amount = TxtGotovina.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckDrugi.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 0
            If TxtDrugi.Text <> "" Then
                Uplata.amount = TxtDrugi.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckKartica.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 2
            If TxtKartica.Text <> "" Then
                Uplata.amount = TxtKartica.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckCek.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 3
            If TxtCek.Text <> "" Then
                Uplata.amount = TxtCek.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckVirman.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 4
            If TxtVirman.Text <> "" Then
                Uplata.amount = TxtVirman.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckVoucer.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 5
            If TxtVoucer.Text <> "" Then
                Uplata.amount = TxtVoucer.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

        If CheckInstant.Checked Then
            Dim Uplata As New ReqToFisk.paymentModel
            Uplata.paymentType = 6
            If TxtInstant.Text <> "" Then
                Uplata.amount = TxtInstant.Text
                Uplata.amount = Math.Round(Uplata.amount, 2)
            Else
                Uplata.amount = Nothing
            End If

            Req.payment.Add(Uplata)
        End If

    End Sub

    ''' <summary>
    ''' Accepts a reference number of exactly three dash-separated parts, the first two eight
    ''' characters each and the last a positive integer, e.g. "ABCD1234-EFGH5678-42" passes and
    ''' "ABCD1234-EFGH5678-0" fails; empty text fails without recoloring the box.
    ''' </summary>
    Public Function CheckRefDocBr() As Boolean

        If TxtRefDocBr.Text = "" Then Return False

        Try
            Dim PoljaBroja() As String = TxtRefDocBr.Text.Split("-")

            ' Or does not short-circuit, so every test runs: too few parts throw on the index and
            ' a non-numeric last part throws in CInt, and both reach the Catch, which marks the
            ' box pink like any other failure. The color is only set on failure, never reset here.
            If (PoljaBroja(0).Length <> 8) Or (PoljaBroja(1).Length <> 8) Or (PoljaBroja.Length <> 3) Or (CInt(PoljaBroja(2)) <= 0) Then
                TxtRefDocBr.BackColor = Color.Pink
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            TxtRefDocBr.BackColor = Color.Pink
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Change is the payments' excess over the total: a total of 1000 with 1200 in TxtGotovina
    ''' gives -200, returned as 200, while paying exactly or less returns 0. Only checked boxes that
    ''' hold text are subtracted.
    ''' </summary>
    Public Function CashBackCalc() As Double
        Dim CashBack As Double = 0
        ' The total is written with a comma decimal in RefreshRacun, so this conversion relies on the
        ' current culture reading a comma as the decimal point. A non-numeric total throws.
        Dim Povrati As Double = TxtUkupNapl.Text
        If CheckGotovina.Checked = True Then If TxtGotovina.Text <> "" Then Povrati -= TxtGotovina.Text
        If CheckKartica.Checked = True Then If TxtKartica.Text <> "" Then Povrati -= TxtKartica.Text
        If CheckVirman.Checked = True Then If TxtVirman.Text <> "" Then Povrati -= TxtVirman.Text
        If CheckCek.Checked = True Then If TxtCek.Text <> "" Then Povrati -= TxtCek.Text
        If CheckVoucer.Checked = True Then If TxtVoucer.Text <> "" Then Povrati -= TxtVoucer.Text
        If CheckInstant.Checked = True Then If TxtInstant.Text <> "" Then Povrati -= TxtInstant.Text
        If CheckDrugi.Checked = True Then If TxtDrugi.Text <> "" Then Povrati -= TxtDrugi.Text

        If Povrati < 0 Then
            CashBack = Math.Abs(Povrati)
            CashBack = Math.Round(CashBack, 2)
        End If

        Return CashBack
    End Function

    Private Sub BtnNaplati_Click(sender As Object, e As EventArgs) Handles BtnNaplati.Click
        ' With an advance applied, a visible change label blocks the charge before any validation
        ' runs.
        If CheckAvans.Checked And CashBackValueLabel.Visible = True Then
            TransMessageBox.Show("Uključili ste opciju od avansa. Ne možete imati povraćaj!", "Napomena", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If IsValidRac() Then
                ' Main form's CurrentClient is set before sending; on failure its data is cleared
                ' and the method exits, so the refresh, the counter and
                ' SaveNameIfPermanentlyStored are all skipped.
                My.Forms.Main.CurrentClient = CurrentClient
                SetReq()
                If Not Par.FromManualRac(Req) Then
                    TransMessageBox.Show("Greška u toku slanja računa.", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    My.Forms.Main.CurrentClient.ClearData()

                    Exit Sub
                End If
                ' Only after a successful send does the form refresh and the invoice counter
                ' advance by one.
                RefreshRacun()

                BrRac += 1
                TxtBrRac.Text = BrRac
                SetFocus()
            Else
                TransMessageBox.Show("Račun nije validan. Pregledajte: " & Environment.NewLine & "  - način plaćanja " & Environment.NewLine & "  - iznos kod načina plaćanja " & Environment.NewLine & "  - ili nedostajuće podatke (crvena polja).", "Nevalidan račun", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Runs both after a successful send and after the invalid-invoice message.
            SaveNameIfPermanentlyStored()
        End If
    End Sub
    Private Sub CheckAvans_CheckedChanged(sender As Object, e As EventArgs) Handles CheckAvans.CheckedChanged
        ' Unchecking also empties TxtAvans, which raises TxtAvans_TextChanged and re-runs
        ' IsValidSum when the box held text; DatePickerAvailability runs in both cases.
        If CheckAvans.Checked = True Then
            TxtAvans.ReadOnly = False
            TxtAvans.BackColor = Color.White
            TxtAvans.Focus()
        Else
            TxtAvans.ReadOnly = True
            TxtAvans.Text = ""
            TxtAvans.BackColor = Color.WhiteSmoke
        End If

        DatePickerAvailability()

    End Sub

    ''' <summary>
    ''' Any edit resets the color and rechecks the sum.
    ''' </summary>
    Private Sub TxtAvans_TextChanged(sender As Object, e As EventArgs) Handles TxtAvans.TextChanged
        TxtAvans.BackColor = Color.White
        IsValidSum()
    End Sub

    Private Sub BtnArtikli_Click(sender As Object, e As EventArgs) Handles BtnArtikli.Click
        ' Opens the item picker without blocking, passing this form and LabelHelper, with FromMan
        ' set for the picker's own use.
        Dim NewSifnik As New SifarShow
        NewSifnik.Par = Me

        NewSifnik.Tarifs = LabelHelper

        NewSifnik.FromMan = True

        NewSifnik.Show()
    End Sub

    Private Sub ManualniRacun_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form starts fully transparent; its window is either maximized or sized through
        ' ScreenSetup at 0.75 by 0.75, depending on AppSettings.
        Me.Opacity = 0

        If AppSettings.MaximizedWindows = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            ScreenSetup.Initialize(Me, 0.75D, 0.75D)
        End If
    End Sub

    Private Sub ShowArt()
        ' Copies columns 2 to 5 of the current binding row into the entry fields; a DBNull column
        ' leaves its field holding the previous value, and an empty source changes nothing.
        If SifarBindingSource.Count > 0 Then
            If Not IsDBNull(SifarBindingSource.Current(2)) Then TxtNaziv.Text = SifarBindingSource.Current(2)
            If Not IsDBNull(SifarBindingSource.Current(3)) Then TxtJmere.Text = SifarBindingSource.Current(3)
            If Not IsDBNull(SifarBindingSource.Current(4)) Then TxtJcena.Text = SifarBindingSource.Current(4)
            If Not IsDBNull(SifarBindingSource.Current(5)) Then TxtLabels.Text = SifarBindingSource.Current(5)
        End If
    End Sub

    Public Sub AddArtFromList(ByVal gtin As String, ByVal Naziv As String, ByVal Jmere As String, ByVal Jcena As Double, ByVal Labels As String)
        TxtBarkod.Text = gtin
        TxtNaziv.Text = Naziv
        TxtJmere.Text = Jmere
        ' "n" formats with group separators and two decimals in the current culture, e.g. 1234.5
        ' shows as "1,234.50" under an English culture.
        TxtJcena.Text = Jcena.ToString("n")
        TxtLabels.Text = Labels
    End Sub

    Private Sub BtnBrisiOzn_Click(sender As Object, e As EventArgs) Handles BtnBrisiOzn.Click
        TxtLabels.Clear()
    End Sub

    Private Sub BtnDodajOzn_Click(sender As Object, e As EventArgs) Handles BtnDodajOzn.Click
        AddTaxLabel()
    End Sub

    ''' <summary>
    ''' Double-click replaces the labels with the selected one, whereas the add button appends to
    ''' them.
    ''' </summary>
    Private Sub ListLabels_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListLabels.MouseDoubleClick
        TxtLabels.Text = ""
        AddTaxLabel()
    End Sub

    Private Sub AddTaxLabel()
        ' Label is the text before the first "-" of the list item, e.g. "A-..." gives "A"; it is
        ' appended only if not already contained, so repeated clicks do not duplicate it, and with
        ' no selection nothing happens.
        If (ListLabels.Items.Count > 0) And (ListLabels.SelectedIndex <> -1) Then
            Dim Str As String = ListLabels.SelectedItem.ToString()
            Dim StrSplit() As String = Str.Split("-")

            If Not TxtLabels.Text.Contains(StrSplit(0)) Then
                TxtLabels.Text += StrSplit(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Choosing the advance type fills a preset item name; leaving it clears the name only if it
    ''' still holds that preset.
    ''' </summary>
    Private Sub RBAvans_CheckedChanged(sender As Object, e As EventArgs) Handles RBAvans.CheckedChanged
        If RBAvans.Checked = True Then
            TxtDatAvans.ReadOnly = False
            TxtDatAvans.BackColor = Color.White
            TxtNaziv.Text = "Primljen avans"
            TxtDatAvans.Focus()
        Else
            TxtDatAvans.ReadOnly = True
            TxtDatAvans.BackColor = Color.WhiteSmoke
            If TxtNaziv.Text = "Primljen avans" Then TxtNaziv.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears and unchecks all seven payment boxes, so each one-click button below leaves exactly
    ''' one method holding the full total.
    ''' </summary>
    Private Sub ClearUplataBox()
        TxtGotovina.Clear()
        CheckGotovina.Checked = False
        TxtKartica.Clear()
        CheckKartica.Checked = False
        TxtVirman.Clear()
        CheckVirman.Checked = False
        TxtVoucer.Clear()
        CheckVoucer.Checked = False
        TxtCek.Clear()
        CheckCek.Checked = False
        TxtInstant.Clear()
        CheckInstant.Checked = False
        TxtDrugi.Clear()
        CheckDrugi.Checked = False
    End Sub

    ''' <summary>
    ''' Unlike the other one-click buttons, focus goes to TxtGotovina for editing rather than to
    ''' BtnNaplati; an amount above the total becomes change in CashBackCalc.
    ''' </summary>
    Private Sub BtnAddGot_Click(sender As Object, e As EventArgs) Handles BtnAddGot.Click
        ClearUplataBox()
        CheckGotovina.Checked = True
        TxtGotovina.Text = TxtUkupNapl.Text
        TxtGotovina.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern for each remaining method: clear all boxes, check one, copy the total into it,
    ''' focus the charge button.
    ''' </summary>
    Private Sub BtnAddVir_Click(sender As Object, e As EventArgs) Handles BtnAddVir.Click
        ClearUplataBox()
        CheckVirman.Checked = True
        TxtVirman.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub BtnAddVou_Click(sender As Object, e As EventArgs) Handles BtnAddVou.Click
        ClearUplataBox()
        CheckVoucer.Checked = True
        TxtVoucer.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub BtnAddDrugi_Click(sender As Object, e As EventArgs) Handles BtnAddDrugi.Click
        ClearUplataBox()
        CheckDrugi.Checked = True
        TxtDrugi.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub BtnAddKart_Click(sender As Object, e As EventArgs) Handles BtnAddKart.Click
        ClearUplataBox()
        CheckKartica.Checked = True
        TxtKartica.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub BtnAddCek_Click(sender As Object, e As EventArgs) Handles BtnAddCek.Click
        ClearUplataBox()
        CheckCek.Checked = True
        TxtCek.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub BtnAddInst_Click(sender As Object, e As EventArgs) Handles BtnAddInst.Click
        ClearUplataBox()
        CheckInstant.Checked = True
        TxtInstant.Text = TxtUkupNapl.Text
        BtnNaplati.Focus()
    End Sub

    Private Sub TxtJmere_TextChanged(sender As Object, e As EventArgs) Handles TxtJmere.TextChanged
        TxtJmere.BackColor = Color.Snow
    End Sub

    Private Sub TxtDatAvans_TextChanged(sender As Object, e As EventArgs) Handles TxtDatAvans.TextChanged
        TxtDatAvans.BackColor = Color.Snow
    End Sub

    ''' <summary>
    ''' Loads an invoice chosen in DataForm into this form for refund or copy; nothing changes
    ''' unless the dialog returns Yes.
    ''' </summary>
    Private Sub BtnRacuni_Click(sender As Object, e As EventArgs) Handles BtnRacuni.Click
        Dim FormTransfer As New DataForm

        FormTransfer.AllowTransfer = True
        If FormTransfer.ShowDialog() = DialogResult.Yes Then
            ' InvoiceType is read as two letters, the first picking the invoice kind radio and the
            ' last the sale or refund side, e.g. "АП" gives "А" and "П".
            Dim InvType As String = Strings.Right(FormTransfer.InvoiceType, 1)
            Dim InvTypeKyr As String = Strings.Left(FormTransfer.InvoiceType, 1)

            Dim Copy As Boolean = False
            ' With the training radio on, a source whose first letter is not "О" is refused before
            ' any field is touched.
            If RBObuka.Checked Then
                If InvTypeKyr <> "О" Then
                    TransMessageBox.Show("Kao tip računa označili ste opciju 'Obuka', ali izabrali ste račun koji nije tipa 'Obuka', znači njegova refundacija bi mogao dovesti do problema između postojećih redovnih faktura. " & Environment.NewLine & "Promenite tip računa ili izaberite fiskalni račun tipa Obuka (ОП)", "Obuka izabrana za refundaciju redovnog računa", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            If RBKopija.Checked Then
                ' Answering Yes switches to copy mode; No keeps the refund path.
                If TransMessageBox.Show("Kao tip računa označili ste opciju 'Kopija'. " & Environment.NewLine & "Da li želite napraviti kopiju izabranog računa, ili je refundirati(stornirati)", "Kopija izabrana", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Copy = True
                End If
            End If

            ' Reference number and date are filled in both modes.
            DateTimePickerRefDocDt.Value = FormTransfer.InvoiceIssueDate
            TxtRefDocBr.Text = FormTransfer.InvoiceNumber

            If Not Copy Then
                ' A source whose last letter is "Р" needs an explicit Yes to continue; No or
                ' Cancel exits with only the reference fields changed.
                If InvType = "Р" Then If TransMessageBox.Show("Pokušavate da uradite refundaciju postojeće refundacije. " & Environment.NewLine & "Ukoliko ovo uradite izveštaji sa sajta Poreske Uprave biće neispravni. " & Environment.NewLine & "Ovu operaciju izvršavate na svoju odgovornost. " & Environment.NewLine & Environment.NewLine & "Zaista želite nastaviti?", "Upozorenje", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error) <> DialogResult.Yes Then Exit Sub

                If InvTypeKyr = "П" Then
                    RBPromet.Checked = True
                ElseIf InvTypeKyr = "А" Then
                    RBAvans.Checked = True
                ElseIf InvTypeKyr = "О" Then
                    RBObuka.Checked = True
                ElseIf InvTypeKyr = "К" Then
                    RBKopija.Checked = True
                ElseIf InvTypeKyr = "Р" Then
                    RBPred.Checked = True
                End If
                ' With an advance applied on a sale and a source of type "АП", only the advance
                ' amount is taken and the method returns early, leaving items and payments
                ' untouched; any other combination clears the advance and switches to refund.
                If CheckAvans.Checked And RBProdaja.Checked And FormTransfer.InvoiceType = "АП" Then
                    ' "F" with invariant culture gives two decimals and a point, which is then
                    ' replaced by a comma, e.g. 1234.5 becomes "1234,50", the comma form that
                    ' CashBackCalc's conversion relies on.
                    TxtAvans.Text = FormTransfer.InvoiceSum.ToString("F", System.Globalization.CultureInfo.InvariantCulture).Replace(".", ",")
                    TransMessageBox.Show("PFR broj, PFR vreme i iznos avansnog računa su preuzeti.", "Preuzimanje podataka", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    CheckAvans.Checked = False
                    RBProdaja.Checked = False
                    RBRefund.Checked = True
                End If

            Else

                ' In copy mode the kind radios stay as chosen and only sale or refund follows the
                ' source's last letter; any other letter leaves both as they were.
                If InvType = "П" Then
                    RBRefund.Checked = False
                    RBProdaja.Checked = True
                ElseIf InvType = "Р" Then
                    RBProdaja.Checked = False
                    RBRefund.Checked = True
                End If

            End If

            TxtUkupNapl.Text = FormTransfer.InvoiceSum.ToString("F", System.Globalization.CultureInfo.InvariantCulture).Replace(".", ",")
            Dim Artikli As List(Of Item) = FormTransfer.SentInvoice.items
            Dim UkupCheck As Double = 0
            Dim PromenaNovca As Double = 0

            ' Boxes are cleared before the refill so only the source's payment methods end up
            ' checked.
            ClearUplataBox()

            ' Non-cash amounts go straight into their boxes through ToString in the current
            ' culture; the cash amount is held in PromenaNovca, and every amount is summed to
            ' detect change that was given.
            For Each Plac As PaymentModel In FormTransfer.SentInvoice.payment
                UkupCheck += Plac.amount
                If Plac.paymentType = 1 Then
                    PromenaNovca = Plac.amount
                    CheckGotovina.Checked = True
                ElseIf Plac.paymentType = 2 Then
                    TxtKartica.Text = Plac.amount.ToString
                    CheckKartica.Checked = True
                ElseIf Plac.paymentType = 3 Then
                    TxtCek.Text = Plac.amount.ToString
                    CheckCek.Checked = True
                ElseIf Plac.paymentType = 4 Then
                    TxtVirman.Text = Plac.amount.ToString
                    CheckVirman.Checked = True
                ElseIf Plac.paymentType = 5 Then
                    TxtVoucer.Text = Plac.amount.ToString
                    CheckVoucer.Checked = True
                ElseIf Plac.paymentType = 6 Then
                    TxtInstant.Text = Plac.amount.ToString
                    CheckInstant.Checked = True
                ElseIf Plac.paymentType = 0 Then
                    TxtDrugi.Text = Plac.amount.ToString
                    CheckDrugi.Checked = True
                End If
            Next

            ' If payments exceeded the invoice sum, the excess was change and is taken off the
            ' cash amount: a sum of 1000 paid with 1200 cash gives 1200 - 200 = 1000.
            If FormTransfer.InvoiceSum < UkupCheck Then
                PromenaNovca -= (UkupCheck - FormTransfer.InvoiceSum)
            End If

            If CheckGotovina.Checked Then
                TxtGotovina.Text = PromenaNovca.ToString()
            End If

            ' Rows are rebuilt in the column order SetReq reads; labels are joined into one
            ' string, e.g. "A" and "B" give "AB", which SetReq splits back into characters.
            DataArtikla.Rows.Clear()
            For cnt As Integer = 0 To (Artikli.Count - 1)
                Dim Labels As String = ""
                For Each Oznaka As String In Artikli(cnt).labels
                    Labels += Oznaka
                Next
                ' A missing GTIN becomes an empty string so the cell gets text rather than
                ' Nothing.
                If Artikli(cnt).GTIN = Nothing Then Artikli(cnt).GTIN = ""
                DataArtikla.Rows.Add(Artikli(cnt).GTIN, Artikli(cnt).name, Artikli(cnt).unitPrice, Artikli(cnt).quantity, Labels, Artikli(cnt).totalAmount)
            Next
            DataArtikla.ClearSelection()

            If Not Copy Then
                TransMessageBox.Show("Račun pripremljen za refundaciju (storniranje)." & Environment.NewLine & Environment.NewLine & "Molimo pregledajte pažljivo sve podatke pre refundacije. Ako je sve u redu, pritisnite dugme 'Fiskalizuj'.", "Storno", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                TransMessageBox.Show("Kopija računa pripremljena." & Environment.NewLine & Environment.NewLine & "Molimo pregledajte pažljivo sve podatke pre kreiranja kopije. Ako je sve u redu, za kreiranja kopije pritisnite dugme 'Fiskalizuj'.", "Kopija računa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub TxtNazivRadnika_TextChanged(sender As Object, e As EventArgs) Handles TxtNazivRadnika.TextChanged
        ' Box turns pink while the name contains characters that
        ' TextConversion.ContainsCyrillicOrSerbian flags; the Leave handler warns about the same
        ' condition without stopping focus from moving.
        If Not TextConversion.ContainsCyrillicOrSerbian(TxtNazivRadnika.Text) Then
            TxtNazivRadnika.BackColor = Color.White
        Else
            TxtNazivRadnika.BackColor = Color.Pink
        End If
    End Sub

    Private Sub TxtNazivRadnika_Leave(sender As Object, e As EventArgs) Handles TxtNazivRadnika.Leave
        If TextConversion.ContainsCyrillicOrSerbian(TxtNazivRadnika.Text) Then
            MessageBox.Show($"{TextConversion.Translate("Molimo unesite ime blagajnika alfanumeričkim znakovima ili latiničnim slovima engleskog alfabeta, bez srpskih simbola kao što su 'č', 'ć', 'š', 'đ' i 'ž', jer generator")} QR {TextConversion.Translate("koda samo tako može da ga obradi.")}", TextConversion.Translate("Latinična slova za ime blagajnika"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Each type and transaction radio refreshes DatePickerAvailability; CheckedChanged fires for
    ''' the radio turned off as well as the one turned on, so a switch runs it twice.
    ''' </summary>
    Private Sub RBProdaja_CheckedChanged(sender As Object, e As EventArgs) Handles RBProdaja.CheckedChanged
        DatePickerAvailability()

        ' Only the newly checked sale radio rechecks the sum.
        If RBProdaja.Checked Then
            IsValidSum()
        End If

    End Sub

    Private Sub RBRefund_CheckedChanged(sender As Object, e As EventArgs) Handles RBRefund.CheckedChanged
        DatePickerAvailability()

        ' HideCashBack runs whenever the refund radio changes, whether it is turned on or off.
        HideCashBack()

    End Sub

    Private Sub RBPromet_CheckedChanged(sender As Object, e As EventArgs) Handles RBPromet.CheckedChanged
        DatePickerAvailability()

    End Sub

    Private Sub RBPred_CheckedChanged(sender As Object, e As EventArgs) Handles RBPred.CheckedChanged
        DatePickerAvailability()

    End Sub

    Private Sub RBKopija_CheckedChanged(sender As Object, e As EventArgs) Handles RBKopija.CheckedChanged
        DatePickerAvailability()

    End Sub

    Private Sub RBObuka_CheckedChanged(sender As Object, e As EventArgs) Handles RBObuka.CheckedChanged
        DatePickerAvailability()

    End Sub

End Class
