' Drives the manual receipt form: it filters keystrokes in the payment amount boxes, turns each
' payment method's amount box on or off, and builds the article grid DataArtikla. Each grid row
' holds barcode or DBNull, name/unit, unit price, quantity, labels and a rounded line total, in
' that column order. CalcTotal sums column 5 into TxtUkupNapl. IsValidSum parses that total back
' and compares it with the payment amounts. IsValidRac gathers every field check plus IsValidSum,
' turning failing fields pink, and the TextChanged handlers reset those colours once the user
' edits a field.
Imports System.Text.RegularExpressions

Partial Public Class ManualniRacun
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to BtnNaplati. Because character 13 then fails the pattern, it is
    ''' swallowed rather than typed. A dot or comma is replaced by separator before the check, so
    ''' either key enters the same decimal character.
    ''' </summary>
    Private Sub TxtDrugi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDrugi.KeyPress
        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If
        ' The pattern is tested against a one-character string, so a match count of 1 means the
        ' key is a digit, dot or comma; anything else sets Handled and is dropped.
        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = separator
        End If
        ' Backspace (character 8) is exempt from the pattern so the user can still delete.
        If Not Asc(e.KeyChar) = 8 Then
            If Not regexPrice.Matches(e.KeyChar.ToString).Count = 1 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter as TxtDrugi_KeyPress, applied to the card amount.
    ''' </summary>
    Private Sub TxtKartica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtKartica.KeyPress
        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If
        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = separator
        End If
        If Not Asc(e.KeyChar) = 8 Then
            If Not regexPrice.Matches(e.KeyChar.ToString).Count = 1 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter, applied to the cheque amount.
    ''' </summary>
    Private Sub TxtCek_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCek.KeyPress
        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If
        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = separator
        End If
        If Not Asc(e.KeyChar) = 8 Then
            If Not regexPrice.Matches(e.KeyChar.ToString).Count = 1 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the advance and the instant payment boxes with the same filter.
    ''' </summary>
    Private Sub TxtInstant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAvans.KeyPress, TxtInstant.KeyPress
        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If
        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = separator
        End If
        If Not Asc(e.KeyChar) = 8 Then
            If Not regexPrice.Matches(e.KeyChar.ToString).Count = 1 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking cash also calls IsValidSum so the change labels reflect the current amounts.
    ''' Unchecking empties the box first, which drops cash out of the sum, and then hides the change
    ''' labels.
    ''' </summary>
    Private Sub CheckGotovina_CheckedChanged(sender As Object, e As EventArgs) Handles CheckGotovina.CheckedChanged
        If CheckGotovina.Checked Then
            TxtGotovina.ReadOnly = False
            TxtGotovina.BackColor = Color.White
            IsValidSum()
            TxtGotovina.Focus()
        Else
            TxtGotovina.ReadOnly = True
            TxtGotovina.Text = ""
            TxtGotovina.BackColor = Color.WhiteSmoke
            HideCashBack()
        End If
    End Sub

    ''' <summary>
    ''' The other payment checkboxes follow one pattern. Checking makes the box editable and white.
    ''' Unchecking clears the amount, so IsValidSum no longer counts it, and greys the box.
    ''' </summary>
    Private Sub CheckKartica_CheckedChanged(sender As Object, e As EventArgs) Handles CheckKartica.CheckedChanged
        If CheckKartica.Checked Then
            TxtKartica.ReadOnly = False
            TxtKartica.BackColor = Color.White
            TxtKartica.Focus()
        Else
            TxtKartica.ReadOnly = True
            TxtKartica.Text = ""
            TxtKartica.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub CheckVirman_CheckedChanged(sender As Object, e As EventArgs) Handles CheckVirman.CheckedChanged
        If CheckVirman.Checked Then
            TxtVirman.ReadOnly = False
            TxtVirman.BackColor = Color.White
            TxtVirman.Focus()
        Else
            TxtVirman.ReadOnly = True
            TxtVirman.Text = ""
            TxtVirman.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub CheckCek_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCek.CheckedChanged
        If CheckCek.Checked Then
            TxtCek.ReadOnly = False
            TxtCek.BackColor = Color.White
            TxtCek.Focus()
        Else
            TxtCek.ReadOnly = True
            TxtCek.Text = ""
            TxtCek.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub CheckVoucer_CheckedChanged(sender As Object, e As EventArgs) Handles CheckVoucer.CheckedChanged
        If CheckVoucer.Checked Then
            TxtVoucer.ReadOnly = False
            TxtVoucer.BackColor = Color.White
            TxtVoucer.Focus()
        Else
            TxtVoucer.ReadOnly = True
            TxtVoucer.Text = ""
            TxtVoucer.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub CheckInstant_CheckedChanged(sender As Object, e As EventArgs) Handles CheckInstant.CheckedChanged
        If CheckInstant.Checked Then
            TxtInstant.ReadOnly = False
            TxtInstant.BackColor = Color.White
            TxtInstant.Focus()
        Else
            TxtInstant.ReadOnly = True
            TxtInstant.Text = ""
            TxtInstant.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub CheckDrugi_CheckedChanged(sender As Object, e As EventArgs) Handles CheckDrugi.CheckedChanged
        If CheckDrugi.Checked Then
            TxtDrugi.ReadOnly = False
            TxtDrugi.BackColor = Color.White
            TxtDrugi.Focus()
        Else
            TxtDrugi.ReadOnly = True
            TxtDrugi.Text = ""
            TxtDrugi.BackColor = Color.WhiteSmoke
        End If
    End Sub
    ''' <summary>
    ''' These TextChanged handlers undo the pink set by CheckArt and IsValidRac as soon as the field
    ''' is edited; some fields go back to Snow, others to White.
    ''' </summary>
    Private Sub TxtBrRac_TextChanged(sender As Object, e As EventArgs) Handles TxtBrRac.TextChanged
        TxtBrRac.BackColor = Color.Snow
    End Sub
    Private Sub TxtKupacId_TextChanged(sender As Object, e As EventArgs) Handles TxtKupacId.TextChanged
        TxtKupacId.BackColor = Color.White
    End Sub
    Private Sub TxtRefDocBr_TextChanged(sender As Object, e As EventArgs) Handles TxtRefDocBr.TextChanged
        TxtRefDocBr.BackColor = Color.White
    End Sub
    Private Sub TxtKupacDoc_TextChanged(sender As Object, e As EventArgs) Handles TxtKupacDoc.TextChanged
        TxtKupacDoc.BackColor = Color.White
    End Sub
    Private Sub TxtBarkod_TextChanged(sender As Object, e As EventArgs) Handles TxtBarkod.TextChanged
        TxtBarkod.BackColor = Color.White
    End Sub
    Private Sub TxtNaziv_TextChanged(sender As Object, e As EventArgs) Handles TxtNaziv.TextChanged
        TxtNaziv.BackColor = Color.Snow
    End Sub
    Private Sub TxtJcena_TextChanged(sender As Object, e As EventArgs) Handles TxtJcena.TextChanged
        TxtJcena.BackColor = Color.White
    End Sub
    Private Sub Txtkol_TextChanged(sender As Object, e As EventArgs) Handles Txtkol.TextChanged
        Txtkol.BackColor = Color.Snow
    End Sub
    Private Sub TxtLabels_TextChanged(sender As Object, e As EventArgs) Handles TxtLabels.TextChanged
        TxtLabels.BackColor = Color.Snow
    End Sub
    ''' <summary>
    ''' Clearing the grid selection after adding means modify and delete need an explicit click on a
    ''' row.
    ''' </summary>
    Private Sub BtnAddArt_Click(sender As Object, e As EventArgs) Handles BtnAddArt.Click
        DodajArtikla()
        DataArtikla.ClearSelection()
    End Sub
    ''' <summary>
    ''' Adds a grid row only when CheckArt passes, then resets the article fields and recomputes the
    ''' total. The line total is price times quantity rounded half away from zero to two decimals;
    ''' for example 4,99 × 3 gives 14,97, and 2,5 × 0,333 = 0,8325 gives 0,83.
    ''' </summary>
    Private Sub DodajArtikla()
        If CheckArt() Then
            ' CType converts the text with the current culture's number rules, the same rules
            ' CheckArt's IsNumeric applied.
            Dim lSum As Double = Math.Round(CType(TxtJcena.Text, Double) * CType(Txtkol.Text, Double), 2, MidpointRounding.AwayFromZero)
            Dim barcode As String = TxtBarkod.Text
            ' Name and unit of measure are stored together in column 1, joined by a slash.
            Dim nazivArtikla As String = TxtNaziv.Text & "/" & TxtJmere.Text
            If String.IsNullOrEmpty(barcode) Then
                DataArtikla.Rows.Add(DBNull.Value, nazivArtikla, TxtJcena.Text, Txtkol.Text, TxtLabels.Text.ToUpper, lSum)
            Else
                ' Only barcodes longer than seven characters are kept. Shorter ones are stored as
                ' DBNull, exactly like an empty barcode.
                If barcode.Length > 7 Then
                    DataArtikla.Rows.Add(TxtBarkod.Text, nazivArtikla, TxtJcena.Text, Txtkol.Text, TxtLabels.Text.ToUpper, lSum)
                Else
                    DataArtikla.Rows.Add(DBNull.Value, nazivArtikla, TxtJcena.Text, Txtkol.Text, TxtLabels.Text.ToUpper, lSum)
                End If
            End If
            TxtBarkod.Clear()
            TxtNaziv.Clear()
            TxtJcena.Clear()
            Txtkol.Clear()
            ' Quantity defaults back to 1 for the next article.
            Txtkol.Text = "1"
            TxtJmere.Clear()
            TxtLabels.Clear()
            SetFocus()
            CalcTotal()
        End If
        ' Runs whether or not the article was added, so the change display always reflects the
        ' current total.
        IsValidSum()
    End Sub
    ''' <summary>
    ''' Checks every field instead of stopping at the first failure, so all bad fields turn pink at
    ''' once. Only an exact zero or unreadable price or quantity is rejected here.
    ''' </summary>
    Public Function CheckArt() As Boolean
        Dim vrati As Boolean = True
        If TxtNaziv.Text = "" Then
            TxtNaziv.BackColor = Color.Pink
            vrati = False
        End If
        If TxtJmere.Text = "" Then
            TxtJmere.BackColor = Color.Pink
            vrati = False
        End If
        If TxtJcena.Text = "" Then
            TxtJcena.BackColor = Color.Pink
            vrati = False
        End If
        If TxtJcena.Text <> "" Then
            If Not IsNumeric(TxtJcena.Text) OrElse CType(TxtJcena.Text, Double) = 0 Then
                TxtJcena.BackColor = Color.Pink
                vrati = False
            End If
        End If
        If Txtkol.Text = "" Then
            Txtkol.BackColor = Color.Pink
            vrati = False
        End If
        If Txtkol.Text <> "" Then
            If Not IsNumeric(Txtkol.Text) OrElse CType(Txtkol.Text, Double) = 0 Then
                Txtkol.BackColor = Color.Pink
                vrati = False
            End If
        End If
        If TxtLabels.Text = "" Then
            TxtLabels.BackColor = Color.Pink
            vrati = False
        Else
            ' Each character of the uppercased label text must appear in AktLabel. For example
            ' "AB" fails if B is not in AktLabel, while a repeated letter such as "AA" passes when
            ' A is allowed.
            Dim stopasArt As Char() = TxtLabels.Text.ToUpper.ToCharArray()
            If stopasArt.Length > 0 Then
                For Each chr As Char In stopasArt
                    If Not AktLabel.Contains(chr) Then
                        TxtLabels.BackColor = Color.Pink
                        vrati = False
                    End If
                Next
            End If
        End If
        Return vrati
    End Function
    ''' <summary>
    ''' Returns False and tells the user when the grid has no rows, so modify and delete stop before
    ''' touching SelectedRows.
    ''' </summary>
    Private Function CheckDataArticleTable() As Boolean
        If DataArtikla.Rows.Count < 1 Then
            MessageBox.Show(TextConversion.Translate("Još ne postoji proizvod u tabeli"), TextConversion.Translate("Prazna tabela"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Copies the first selected row into an ArtMod dialog and writes the dialog's values back only
    ''' on OK. Price and quantity are read with CType to Double, whether the cells hold text typed
    ''' in DodajArtikla or numbers written by an earlier edit.
    ''' </summary>
    Private Sub BtnModifyArt_Click(sender As Object, e As EventArgs) Handles BtnModifyArt.Click
        If Not CheckDataArticleTable() Then
            Return
        End If
        If DataArtikla.SelectedRows.Count = 0 Then
            MessageBox.Show(TextConversion.Translate("Za modifikaciju proizvoda kliknite na proizvod u tabeli"), TextConversion.Translate("Modifikacija unetog proizvoda"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Using mod_Art As New ArtMod
                ' A DBNull barcode cell leaves the dialog's Barcode unset, since a DBNull cannot
                ' be converted to String.
                If Not DataArtikla.SelectedRows(0).Cells(0).Value Is DBNull.Value Then
                    mod_Art.Barcode = CType(DataArtikla.SelectedRows(0).Cells(0).Value, String)
                End If
                mod_Art.Naziv = CType(DataArtikla.SelectedRows(0).Cells(1).Value, String)
                mod_Art.Jcena = CType(DataArtikla.SelectedRows(0).Cells(2).Value, Double)
                mod_Art.Quantity = CType(DataArtikla.SelectedRows(0).Cells(3).Value, Double)
                mod_Art.Labels = CType(DataArtikla.SelectedRows(0).Cells(4).Value, String)
                mod_Art.Tarifs = LabelHelper
                If mod_Art.ShowDialog = DialogResult.OK Then
                    DataArtikla.SelectedRows(0).Cells(0).Value = mod_Art.Barcode
                    DataArtikla.SelectedRows(0).Cells(1).Value = mod_Art.Naziv
                    DataArtikla.SelectedRows(0).Cells(2).Value = mod_Art.Jcena
                    DataArtikla.SelectedRows(0).Cells(3).Value = mod_Art.Quantity
                    DataArtikla.SelectedRows(0).Cells(4).Value = mod_Art.Labels
                    ' The line total is recomputed from the dialog's price and quantity, rounded as
                    ' DodajArtikla rounds it, before the receipt is totalled again.
                    DataArtikla.SelectedRows(0).Cells(5).Value = Math.Round(mod_Art.Jcena * mod_Art.Quantity, 2, MidpointRounding.AwayFromZero)
                    CalcTotal()
                End If
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Deletes after a Yes confirmation and then recomputes the total. With no selected row it only
    ''' shows a message.
    ''' </summary>
    Private Sub BtnDelArt_Click(sender As Object, e As EventArgs) Handles BtnDelArt.Click
        If Not CheckDataArticleTable() Then
            Return
        End If
        If DataArtikla.SelectedRows.Count = 0 Then
            MessageBox.Show(TextConversion.Translate("Za brisanje artikla kliknite na proizvod u tabeli"), TextConversion.Translate("Modifikacija unetog proizvoda"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Dim dr As DialogResult = MessageBox.Show(TextConversion.Translate("Da li ste sigurni da želite izbrisati izabranu stavku sa liste?"), TextConversion.Translate("Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = DialogResult.Yes Then
                ' The row removed is CurrentRow, the row that holds the current cell, which is
                ' first marked selected; this need not be the same row as SelectedRows(0).
                Dim SelIndex As Integer = Me.DataArtikla.CurrentCell.RowIndex
                Me.DataArtikla.Rows(SelIndex).Selected = True
                Me.DataArtikla.Rows.Remove(Me.DataArtikla.CurrentRow)
                CalcTotal()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The picker is opened with FromMan set, and only a Yes result with a non-null SelectedClient
    ''' changes anything.
    ''' </summary>
    Private Sub BtnClient_Click(sender As Object, e As EventArgs) Handles BtnClient.Click
        Using clientPicker As New ClientsShow With {
            .FromMan = True
        }
            If clientPicker.ShowDialog() = DialogResult.Yes Then
                ' The display text joins name, address, PIB and MBR with commas. Blank address or
                ' MBR become Nothing and are filtered out by Where, so no empty segments appear,
                ' while the PIB part is always present with its translated prefix.
                If clientPicker.SelectedClient IsNot Nothing Then

                    ' Save user choice.
                    CurrentClient = clientPicker.SelectedClient

                    ' Autofill transaction window data TextBoxes.
                    ClientTextBox.Text = String.Join(", ",
                                    New List(Of String) From {
                                        CurrentClient.Naziv,
                                        If(String.IsNullOrWhiteSpace(CurrentClient.Adresa), Nothing, CurrentClient.Adresa),
                                        TextConversion.Translate("PIB/JMBG: ") + CurrentClient.Pib,
                                        If(String.IsNullOrWhiteSpace(CurrentClient.Mbr), Nothing, TextConversion.Translate("MBR: ") + CurrentClient.Mbr)
                                    }.Where(Function(x) Not String.IsNullOrWhiteSpace(x)))

                    ' The PIB is copied as the buyer id. The id type is left to the user, which is
                    ' why the message follows and the CBIdSifra list is dropped open and selected.
                    TxtKupacId.Text = CurrentClient.Pib

                    MessageBox.Show(TextConversion.Translate("Molim vas odredite tip identifikacije (PIB ili JMBG) kupca, odnosno klijenta."),
                                    TextConversion.Translate("Izbor tipa identifikacije klijenta"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    CBIdSifra.DroppedDown = True
                    CBIdSifra.Select()
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Clears the shared client on Main before saving and closing, so a later receipt does not
    ''' inherit it.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Reset the client data in the global object.
        Main.CurrentClient.ClearData()
        SaveNameIfPermanentlyStored()
        Close()
    End Sub

    ''' <summary>
    ''' Returns the form to an empty receipt. Setting each payment checkbox to False fires its
    ''' CheckedChanged handler, which makes the box read-only and grey again. The total text is
    ''' written directly here, while CalcTotal builds its zero text from separator.
    ''' </summary>
    Public Sub RefreshRacun()
        TxtKupacDoc.Clear()
        TxtKupacId.Clear()
        TxtRefDocBr.Clear()
        DateTimePickerRefDocDt.Value = DateTime.Now
        TxtBarkod.Clear()
        TxtNaziv.Clear()
        TxtJcena.Clear()
        Txtkol.Clear()
        Txtkol.Text = "1"
        TxtJmere.Clear()
        TxtLabels.Clear()
        DataArtikla.Rows.Clear()
        TxtGotovina.Clear()
        TxtKartica.Clear()
        TxtVirman.Clear()
        TxtCek.Clear()
        TxtDatAvans.Clear()
        TxtVoucer.Clear()
        TxtInstant.Clear()
        TxtDrugi.Clear()
        TxtUkupNapl.Text = "0,00"
        TxtAvans.Clear()
        CheckAvans.Checked = False
        CheckGotovina.Checked = False
        CheckKartica.Checked = False
        CheckVirman.Checked = False
        CheckVoucer.Checked = False
        CheckCek.Checked = False
        CheckInstant.Checked = False
        CheckDrugi.Checked = False
        SetFocus()
        ' The client display text is cleared only when Main.ClientTableUpdated is set; otherwise
        ' it stays visible even though both client objects are cleared below.
        If Main.ClientTableUpdated Then
            ClientTextBox.Clear()
        End If
        CurrentClient.ClearData()
        Main.CurrentClient.ClearData()
    End Sub
    ''' <summary>
    ''' Clears the form only after the user confirms with Yes.
    ''' </summary>
    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        If TransMessageBox.Show("Da li želite da ispraznite sva polja obrasca?", "Reset", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RefreshRacun()
        End If

    End Sub
    Private Sub BtnReprint_Click(sender As Object, e As EventArgs) Handles BtnReprint.Click
        Reprint()
    End Sub
    ''' <summary>
    ''' Sums column 5 of every row and formats it with "n", giving two decimals plus the current
    ''' culture's group and decimal separators; IsValidSum later reads this text back with CType.
    ''' With no rows, the text is zero built with separator.
    ''' </summary>
    Public Sub CalcTotal()
        If DataArtikla.Rows.Count > 0 Then
            Dim lTot As Double = 0
            For k = 0 To DataArtikla.Rows.Count - 1
                lTot = lTot + CType(DataArtikla.Rows(k).Cells(5).Value, Double)
            Next
            TxtUkupNapl.Text = lTot.ToString("n")
        Else
            TxtUkupNapl.Text = "0" & separator & "00"
        End If
    End Sub
    ''' <summary>
    ''' Sends Req on for a reprint, with reprint set to 1, only when cashier holds more than one
    ''' character.
    ''' </summary>
    Public Sub Reprint()
        ' In Visual Basic a string compared with = Nothing is also equal when empty, so an empty
        ' cashier returns here as well.
        If Req.cashier = Nothing Then
            Return
        End If
        Dim isValid As Boolean
        Try
            ' For example "A" is rejected and "AB" is accepted; any exception while reading Length
            ' also counts as invalid.
            If Req.cashier.Length > 1 Then
                isValid = True
            Else
                isValid = False
            End If
        Catch ex As Exception
            isValid = False
        End Try
        If isValid = True Then
            Req.reprint = 1
            Par.FromManualRac(Req)
        End If
    End Sub
    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so all offending fields turn pink
    ''' together, and returns False if any check fails.
    ''' </summary>
    Public Function IsValidRac() As Boolean
        Dim RezIsValid As Boolean = True

        ' The worker name is required and must not contain text that
        ' TextConversion.ContainsCyrillicOrSerbian flags.
        If TxtNazivRadnika.Text = "" Or TextConversion.ContainsCyrillicOrSerbian(TxtNazivRadnika.Text) Then
            TxtNazivRadnika.BackColor = Color.Pink
            RezIsValid = False
        End If

        ' A buyer id is required whenever a buyer document is entered.
        If TxtKupacId.Text = "" And Not Me.TxtKupacDoc.Text = "" Then
            TxtKupacId.BackColor = Color.Pink
            RezIsValid = False
        End If

        ' An empty grid marks all article input fields pink.
        If DataArtikla.Rows.Count <= 0 Then
            TxtNaziv.BackColor = Color.Pink
            TxtJcena.BackColor = Color.Pink
            Txtkol.BackColor = Color.Pink
            TxtJmere.BackColor = Color.Pink
            TxtLabels.BackColor = Color.Pink
            RezIsValid = False
        End If
        ' At least one of the seven payment methods must be checked. The advance checkbox does not
        ' count toward this.
        If Not CheckGotovina.Checked And Not CheckKartica.Checked And Not CheckVirman.Checked And Not CheckCek.Checked And Not CheckVoucer.Checked And Not CheckInstant.Checked And Not CheckDrugi.Checked Then
            RezIsValid = False
        End If
        ' An advance that is checked but has no amount is silently unchecked, so the advance
        ' checks below are skipped.
        If CheckAvans.Checked Then
            If TxtAvans.Text = "" Then
                CheckAvans.Checked = False
            End If
        End If
        ' An advance needs a reference document number, a readable nonzero amount and a passing
        ' CheckRefDocBr.
        If CheckAvans.Checked And Not TxtAvans.Text = "" Then
            If TxtRefDocBr.Text = "" Then
                TxtRefDocBr.BackColor = Color.Pink
                RezIsValid = False
            End If
            If Not IsNumeric(TxtAvans.Text) OrElse CType(TxtAvans.Text, Double) = 0 Then
                TxtAvans.BackColor = Color.Pink
                RezIsValid = False
            End If
            If Not CheckRefDocBr() Then
                RezIsValid = False
            End If
        End If
        ' A refund requires a buyer id and a reference document number that CheckRefDocBr accepts.
        If RBRefund.Checked Then
            If TxtKupacId.Text = "" Then
                TxtKupacId.BackColor = Color.Pink
                RezIsValid = False
            End If
            If TxtRefDocBr.Text = "" Then
                TxtRefDocBr.BackColor = Color.Pink
                RezIsValid = False
            End If
            If Not CheckRefDocBr() Then
                RezIsValid = False
            End If
        End If
        ' A copy requires a reference document number that CheckRefDocBr accepts.
        If RBKopija.Checked Then
            If TxtRefDocBr.Text = "" Then
                TxtRefDocBr.BackColor = Color.Pink
                RezIsValid = False
            End If
            If Not CheckRefDocBr() Then
                RezIsValid = False
            End If
        End If
        ' The payment sum is validated last; IsValidSum may also show or hide the change labels.
        If Not IsValidSum() Then
            RezIsValid = False
        End If
        Return RezIsValid
    End Function
    ''' <summary>
    ''' Each amount box is parsed on its own, and empty or unreadable text leaves that value at 0.
    ''' For example, a card box holding "abc" counts as no card payment instead of raising an error.
    ''' </summary>
    Public Function IsValidSum() As Boolean
        Dim RezIsValid As Boolean = True
        Dim PaymentSum As Double
        Dim ValueUkupNapl As Double = 0
        Dim ValueGotovina As Double = 0
        Dim ValueKartica As Double = 0
        Dim ValueVirman As Double = 0
        Dim ValueVoucer As Double = 0
        Dim ValueInstant As Double = 0
        Dim ValueDrugi As Double = 0
        Dim ValueCek As Double = 0
        Dim ValueAvans As Double = 0
        Try
            If Not TxtUkupNapl.Text = "" Then
                ValueUkupNapl = CType(TxtUkupNapl.Text, Double)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not TxtGotovina.Text = "" Then
                ValueGotovina = CType(TxtGotovina.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtKartica.Text = "" Then
                ValueKartica = CType(Me.TxtKartica.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtVirman.Text = "" Then
                ValueVirman = CType(TxtVirman.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtVoucer.Text = "" Then
                ValueVoucer = CType(TxtVoucer.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtInstant.Text = "" Then
                ValueInstant = CType(TxtInstant.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtDrugi.Text = "" Then
                ValueDrugi = CType(TxtDrugi.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtCek.Text = "" Then
                ValueCek = CType(TxtCek.Text, Double)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not TxtAvans.Text = "" Then
                ValueAvans = CType(TxtAvans.Text, Double)
            End If
        Catch ex As Exception

        End Try
        ' The advance counts toward payment like any other method. The sum is rounded to two
        ' decimals, as the total is, so that 10,10 + 20,20 equals 30,30 exactly.
        PaymentSum = Math.Round(ValueGotovina + ValueKartica + ValueVirman + ValueVoucer + ValueInstant + ValueDrugi + ValueCek + ValueAvans, 2)
        ' Paying less than the total is invalid in every mode.
        If PaymentSum < ValueUkupNapl Then
            RezIsValid = False
        End If
        ' A refund must be paid back exactly, so the change labels are hidden.
        If RBRefund.Checked Then
            CashBackTextLabel.Visible = False
            CashBackValueLabel.Visible = False
            If Not PaymentSum = ValueUkupNapl Then
                RezIsValid = False
            End If
        ElseIf RBProdaja.Checked Then
            If ValueGotovina > 0.0 Then
                If PaymentSum > ValueUkupNapl Then
                    ' The change is formatted with the invariant culture and the dot is then
                    ' replaced, so it always shows a comma decimal whatever the machine's culture.
                    CashBackValueLabel.Text = Math.Round(PaymentSum - ValueUkupNapl,
                        2).ToString("F", System.Globalization.CultureInfo.InvariantCulture).Replace(".", ",") & " RSD"
                    CashBackTextLabel.Visible = True
                    CashBackValueLabel.Visible = True
                Else
                    HideCashBack()
                End If
            Else
                HideCashBack()
                If Not PaymentSum = ValueUkupNapl Then
                    RezIsValid = False
                End If
            End If
        End If
        Return RezIsValid
    End Function
    ''' <summary>
    ''' Hides both change labels; it is used when cash is unchecked and whenever no change is due.
    ''' </summary>
    Public Sub HideCashBack()
        CashBackTextLabel.Visible = False
        CashBackValueLabel.Visible = False
    End Sub

End Class
