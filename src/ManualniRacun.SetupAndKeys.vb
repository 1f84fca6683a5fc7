' Prepares the manual invoice form when it is first shown, applies the theme colors and translated
' texts, and handles the keyboard in its input fields. The Shown handler makes sure the
' saved-invoice folder exists, then calls SetColors and SetLabels, fills in the defaults and
' applies the activation and demo limits before it places the focus. Most KeyPress handlers move
' the focus to a fixed next control when Enter is pressed, so the fields form a keyboard chain
' that ends in SetFocus, the add-article button or the fiscalize button. The numeric fields also
' filter each typed character, and turn '.' or ',' into the shared separator. Pressing Enter in
' the barcode field looks the code up through the table adapter and then calls ShowArt and
' DodajArtikla.
Imports System.IO
Imports System.Text.RegularExpressions
Imports KasaMiddle.RPData
Imports KasaMiddle.LanguageSet
Imports KasaMiddle.IniFile
Imports KasaMiddle.AppSettings
Imports KasaMiddle.ClientData
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Imaging
Imports KasaMiddle.TransMsgBox

Partial Public Class ManualniRacun
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters. SetLabels clears and refills CBIdDoc and CBIdSifra, so it must
    ''' run before SelectedIndex is set to 0. On an empty combo box, setting SelectedIndex to 0
    ''' throws ArgumentOutOfRangeException. Focus is placed last, after any demo message box has
    ''' closed.
    ''' </summary>
    Private Sub ManualniRacun_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The folder is created only when it is missing, so an existing folder and its saved
        ' invoices stay as they are.
        If Not IO.Directory.Exists(SavedInvoicesFolder) Then IO.Directory.CreateDirectory(SavedInvoicesFolder)

        SetColors()

        SetLabels()

        TxtBrRac.Text = BrRac.ToString

        ' The opening total is built with the configured decimal separator. For example, a
        ' separator of "," gives "0,00" and "." gives "0.00".
        TxtUkupNapl.Text = "0" & separator & "00"

        ' Index 0 selects the first entry added by SetLabels, "20: Broj SNPDV", in its translated
        ' form.
        CBIdDoc.SelectedIndex = 0

        ' Index 0 selects the first buyer code, the translated "10: PIB kupca".
        CBIdSifra.SelectedIndex = 0


        ' Guards against an empty LabelHelper, because setting SelectedIndex to 0 on an empty
        ' ListBox would throw. When labels exist, the first one is preselected so the add-label
        ' buttons have a target.
        If LabelHelper.Count > 0 Then
            For Each labela In LabelHelper
                ListLabels.Items.Add(labela)
            Next
            ListLabels.SelectedIndex = 0
        End If

        DatePickerAvailability()

        ' If the client table has not been updated, both client controls are disabled and the text
        ' box shows a placeholder instead of client data.
        If Main.ClientTableUpdated = False Then
            BtnClient.Enabled = False
            ClientTextBox.Enabled = False
            ClientTextBox.Text = " --- Aktivacija potrebna --- "
        End If

        ' Form.Opacity takes a value from 0 to 1, and WinForms clamps anything above 1.0, so 100
        ' makes the form fully opaque.
        Opacity = 100

        ' An unregistered program forces the 'Obuka' invoice type before the message is shown.
        ' IsVirtual only picks which wording (V-PFR or L-PFR) the user sees.
        If IsProgramRegistered = False Then
            RBObuka.Checked = True
            If IsVirtual = False Then
                TransMessageBox.Show("L-PFR funkcioniše u demo verziji Esir-a samo sa tipom računa 'Obuka'.",
                                 "Limitirani L-PFR u demo verziji van sandboksa", MessageBoxButtons.OK,
                                 MessageBoxIcon.Information)
            Else

                TransMessageBox.Show("V-PFR funkcioniše u demo verziji Esir-a samo sa tipom računa 'Obuka'.",
                                 "Limitirani V-PFR u demo verziji van sandboksa", MessageBoxButtons.OK,
                                 MessageBoxIcon.Information)
            End If
        End If

        ' The quantity is reset to 1 every time the form is shown, so a scanned barcode added
        ' through DodajArtikla uses a quantity of 1 unless the user changes it.
        Txtkol.Text = "1"

        ' A missing cashier name takes priority over the configured start field, so the cashier is
        ' entered first. Enter in that field then continues to SetFocus.
        If TxtNazivRadnika.Text = "" Then
            TxtNazivRadnika.Focus()
        Else
            SetFocus()
        End If

    End Sub

    ''' <summary>
    ''' Reads IssueInvoiceStartFocus as a string: "2" focuses the article name, "1" the quantity and
    ''' "0" the barcode. Any other value, including an empty one, falls back to the barcode. For
    ''' "1", SelectAll runs first so the next digit typed replaces the default "1" instead of being
    ''' appended, which would give "15".
    ''' </summary>
    Private Sub SetFocus()
        Dim focusId As String = IssueInvoiceStartFocus

        Select Case focusId
            Case "2"
                TxtNaziv.Focus()
            Case "1"
                Txtkol.SelectAll()
                Txtkol.Focus()
            Case "0"
                TxtBarkod.Focus()
            Case Else
                TxtBarkod.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Applies the shared theme values to the form and its controls. ListLabels uses
    ''' MainBackgrColor as its text color, so it inverts the form's scheme. Every listed button gets
    ''' ButtonBackColor as its normal color and ButtonMouseOverBackColor when hovered.
    ''' </summary>
    Private Sub SetColors()

        BackColor = MainBackgrColor
        ForeColor = MainForeColor

        ListLabels.BackColor = WorkPanelColor
        ListLabels.ForeColor = MainBackgrColor

        ' The total field reuses the button hover color as its background.
        TxtUkupNapl.BackColor = ButtonMouseOverBackColor
        TxtUkupNapl.ForeColor = MainForeColor

        BtnRacuni.BackColor = ButtonBackColor
        BtnRacuni.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnArtikli.BackColor = ButtonBackColor
        BtnArtikli.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnDelArt.BackColor = ButtonBackColor
        BtnDelArt.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddArt.BackColor = ButtonBackColor
        BtnAddArt.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnModifyArt.BackColor = ButtonBackColor
        BtnModifyArt.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnDodajOzn.BackColor = ButtonBackColor
        BtnDodajOzn.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnBrisiOzn.BackColor = ButtonBackColor
        BtnBrisiOzn.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddGot.BackColor = ButtonBackColor
        BtnAddGot.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddVir.BackColor = ButtonBackColor
        BtnAddVir.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddVou.BackColor = ButtonBackColor
        BtnAddVou.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddDrugi.BackColor = ButtonBackColor
        BtnAddDrugi.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddKart.BackColor = ButtonBackColor
        BtnAddKart.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddCek.BackColor = ButtonBackColor
        BtnAddCek.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnAddInst.BackColor = ButtonBackColor
        BtnAddInst.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnNaplati.BackColor = ButtonBackColor
        BtnNaplati.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnClient.BackColor = ButtonBackColor
        BtnClient.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnReset.BackColor = ButtonBackColor
        BtnReset.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnReprint.BackColor = ButtonBackColor
        BtnReprint.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        BtnExit.BackColor = ButtonBackColor
        BtnExit.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor

    End Sub

    ''' <summary>
    ''' Sets every visible text, grid header, combo box item and tooltip through Translate. Each
    ''' string is passed in Serbian, so the Serbian text works as the lookup key.
    ''' </summary>
    Private Sub SetLabels()

        ' ManualniRacun form translate
        Text = Translate("Izdavanje računa")
        AccountNumLabel.Text = Translate("Broj računa:")
        CashierNameLabel.Text = Translate("Blagajnik:")
        CashierNumLabel.Text = Translate("Broj kase:")
        GroupInvType.Text = Translate("Tip računa")
        RBPromet.Text = Translate("Promet")
        RBPred.Text = Translate("Predračun")
        RBKopija.Text = Translate("Kopija")
        RBObuka.Text = Translate("Obuka")
        RBAvans.Text = Translate("Avans")
        AvanceDateLabel.Text = Translate("Datum uplate avansa")
        PFRInvoiceNumLabel.Text = Translate("PFR broj računa:")
        PFRDateLabel.Text = Translate("PFR vreme:")
        GroupTransType.Text = Translate("Tip transakcije")
        RBProdaja.Text = Translate("Prodaja")
        RBRefund.Text = Translate("Refundacija/Storno")
        GroupKupac.Text = Translate("Identifikacija kupca")
        PFRGroupBox.Text = Translate("PFR podaci")
        BuyerIdLabel.Text = Translate("Kupac Id:")
        BuyerOptFieldLabel.Text = Translate("Opc. polje kupca:")
        GroupItem.Text = Translate("Lista artikala pripremljenih za fiskalizaciju")
        TaxTypesLabel.Text = Translate("Poreske oznake proizvoda")
        BarCodeLabel.Text = Translate("Bar-kod:")
        ArticleNameLabel.Text = Translate("Naziv artikla:")
        UnitPriceLabel.Text = Translate("Jedinična cena:")
        UnitNameLabel.Text = Translate("Jedinica mere:")
        QuantityLabel.Text = Translate("Količina:")
        TaxLabel.Text = Translate("Poreske oznake:")
        ' The headers are set by column index 0 to 5, so the grid must keep this column order for
        ' the headings to line up.
        DataArtikla.Columns(0).HeaderText = Translate("Bar-kod")
        DataArtikla.Columns(1).HeaderText = Translate("Naziv")
        DataArtikla.Columns(2).HeaderText = Translate("Jedinična cena")
        DataArtikla.Columns(3).HeaderText = Translate("Količina")
        DataArtikla.Columns(4).HeaderText = Translate("Porez")
        DataArtikla.Columns(5).HeaderText = Translate("Ukupno")
        GroupNaplata.Text = Translate("Naplata")
        CheckGotovina.Text = Translate("Gotovina")
        CheckKartica.Text = Translate("Kartica")
        CheckVirman.Text = Translate("Virman")
        CheckCek.Text = Translate("Ček")
        CheckVoucer.Text = Translate("Vaučer")
        CheckInstant.Text = Translate("Instant")
        CheckAvans.Text = Translate("Od avansa")
        CashBackTextLabel.Text = Translate("Povraćaj:")
        CheckDrugi.Text = Translate("Drugi bezgotovinski")
        BtnArtikli.Text = Translate("Artikli")
        BtnModifyArt.Text = Translate("Modifikuj listu")
        BtnDelArt.Text = Translate("Izbriši artikal")
        BtnAddArt.Text = Translate("Dodaj artikal")
        BtnRacuni.Text = Translate("Izbor računa")
        BtnReset.Text = Translate("Reset")
        BtnReprint.Text = Translate("Štampaj ponovo")
        BtnNaplati.Text = Translate("Fiskalizuj")
        BtnExit.Text = Translate("Odustani")
        LabelClient.Text = Translate("Klijent")
        BtnClient.Text = Translate("Klijent")
        ArticleGroupBox.Text = Translate("Artikal")

        ' Each buyer label is translated with its numeric code prefix, such as "10:", as part of
        ' the key. In the last entry " (TIN)" is appended outside Translate, so it stays
        ' untranslated in every language.
        Dim buyerLabels() As String = {Translate("10: PIB kupca"),
                                       Translate("11: JMBG"),
                                       Translate("12: PIB i JBKJS kupca"),
                                       Translate("13: Penzionerska kartica"),
                                       Translate("14: PIB poljop. gazdinstva"),
                                       Translate("15: JMBG poljop. gazdinstva"),
                                       Translate("16: BPG - broj poljop. gazdinstva"),
                                       Translate("20: Broj lične karte"),
                                       Translate("21: Broj izbegličke legitimacije"),
                                       Translate("22: EBS"),
                                       Translate("23: Broj pasoša (domaće fizičko lice)"),
                                       Translate("30: Broj pasoša (strano fizičko lice)"),
                                       Translate("31: Broj diplomatske legitimacije / LK"),
                                       Translate("32: Broj lične karte Makedonija"),
                                       Translate("33: Broj lične karte Crna Gora"),
                                       Translate("34: Broj lične karte Albanija"),
                                       Translate("35: Broj lične karte Bosna i Hercegovina"),
                                       Translate("36: Broj lične karte po Odluci"),
                                       Translate("40: Poreski ID iz strane države") & " (TIN)"}

        ' These are kept as untranslated literals and passed through Translate one by one when
        ' they are added below, so the result matches the buyerLabels approach.
        Dim detailsLabels() As String = {"20: Broj SNPDV",
                                         "21: Broj LNPDV",
                                         "30: Broj PPO - PDV",
                                         "31: Broj ZPPO - PDV",
                                         "32: Broj MPPO - PDV",
                                         "33: Broj IPPO - PDV",
                                         "50: Broj korporacijske kartice",
                                         "60: Vremenski period storniranja prometa ddmmgggg_ddmmgggg"}

        ' Clearing first means a repeated call to SetLabels replaces the items instead of adding
        ' duplicates.
        CBIdSifra.Items.Clear()

        For Each labela In buyerLabels
            CBIdSifra.Items.Add(labela)
        Next

        CBIdDoc.Items.Clear()

        For Each labela In detailsLabels
            CBIdDoc.Items.Add(Translate(labela))
        Next

        ToolTip.SetToolTip(TxtBrRac, Translate("Broj računa (dodeljuje se automatski)"))
        ToolTip.SetToolTip(TxtNazivRadnika, Translate("Ime ili ID radnika koji radi u blagajni"))
        ToolTip.SetToolTip(TxtBrKasa, Translate("Broj kase"))
        ' The line break is inside the string passed to Translate, so any translation must use the
        ' same key with the embedded vbCrLf.
        ToolTip.SetToolTip(TxtDatAvans, Translate("Ako je avans uplaćen virmanski na dan koji je pre datuma izdavanja" & vbCrLf & " računa, ovde treba upisati datum uplate avansa."))
        ToolTip.SetToolTip(CBIdSifra, Translate("Kod za identifikaciju kupca"))
        ToolTip.SetToolTip(CBIdDoc, Translate("Identifikacija dokumenta"))
        ToolTip.SetToolTip(TxtKupacId, Translate("Broj identifikacije kupca"))
        ToolTip.SetToolTip(TxtKupacDoc, Translate("Broj ili naziv dokumenta " & Environment.NewLine & "Samo za promet prodaje ili kopiju tog računa."))
        ToolTip.SetToolTip(TxtRefDocBr, Translate("Broj računa za koji se vezuje ovaj račun"))
        ToolTip.SetToolTip(DateTimePickerRefDocDt, Translate("Datum izdavanja referentnog računa" & Environment.NewLine & "Format: gggg/MM/dd SS:mm:ss"))
        ToolTip.SetToolTip(RBProdaja, Translate("Prodaja"))
        ToolTip.SetToolTip(RBRefund, Translate("Refundacija/Storniranje računa"))
        ToolTip.SetToolTip(TxtBarkod, Translate("Barkod"))
        ToolTip.SetToolTip(TxtNaziv, Translate("Naziv proizvoda"))
        ToolTip.SetToolTip(TxtJcena, Translate("Cena proizvoda po jedinici mere"))
        ' The whole multi-line unit list is one Translate key, with each line break from
        ' Environment.NewLine included in it.
        ToolTip.SetToolTip(TxtJmere, Translate("Jedinica mere artikla " & Environment.NewLine & "(max. 5 karaktera) " & Environment.NewLine & "kao što su: " & Environment.NewLine & "kom, " & Environment.NewLine &
                                               "kg, " & Environment.NewLine & "lit, " & Environment.NewLine & "m2, " & Environment.NewLine & "m3 " & Environment.NewLine & "itd."))
        ToolTip.SetToolTip(Txtkol, Translate("Količina kupljenog artikla"))
        ToolTip.SetToolTip(TxtLabels, Translate("Poreske oznake za navedeni proizvod"))
        ToolTip.SetToolTip(ListLabels, Translate("Trenutno aktivne labele i njihove vrednosti" & Environment.NewLine & "Dodajte labelu duplim klikom ili klikom na dugme +"))
        ToolTip.SetToolTip(BtnDodajOzn, Translate("Dodaj poresku oznaku"))
        ToolTip.SetToolTip(BtnBrisiOzn, Translate("Izbriši poresku oznaku artikla"))
        ToolTip.SetToolTip(BtnAddGot, Translate("Sve na gotovinu"))
        ToolTip.SetToolTip(BtnAddKart, Translate("Sve na karticu"))
        ToolTip.SetToolTip(BtnAddVir, Translate("Sve na virman"))
        ToolTip.SetToolTip(BtnAddCek, Translate("Sve na ček"))
        ToolTip.SetToolTip(BtnAddVou, Translate("Sve na vaučer"))
        ToolTip.SetToolTip(BtnAddInst, Translate("Sve na instant"))
        ToolTip.SetToolTip(BtnAddDrugi, Translate("Sve na drugi bezgotovinski"))
        ToolTip.SetToolTip(TxtGotovina, Translate("Gotovina"))
        ToolTip.SetToolTip(TxtKartica, Translate("Kartica"))
        ToolTip.SetToolTip(TxtVirman, Translate("Virman"))
        ToolTip.SetToolTip(TxtCek, Translate("Ček"))
        ToolTip.SetToolTip(TxtVoucer, Translate("Vaučer"))
        ToolTip.SetToolTip(TxtInstant, Translate("Instant"))
        ToolTip.SetToolTip(TxtDrugi, Translate("Drugi bezgotovinski"))
        ToolTip.SetToolTip(TxtAvans, Translate("Uplaćen avans"))
        ToolTip.SetToolTip(CheckGotovina, Translate("Izbor plaćanja: gotovina"))
        ToolTip.SetToolTip(CheckKartica, Translate("Izbor plaćanja: kartica"))
        ToolTip.SetToolTip(CheckVirman, Translate("Izbor plaćanja: virman"))
        ToolTip.SetToolTip(CheckCek, Translate("Izbor plaćanja: ček"))
        ToolTip.SetToolTip(CheckVoucer, Translate("Izbor plaćanja: vaučer"))
        ToolTip.SetToolTip(CheckInstant, Translate("Izbor plaćanja: instant"))
        ToolTip.SetToolTip(CheckDrugi, Translate("Izbor plaćanja: drugi"))
        ToolTip.SetToolTip(CheckAvans, Translate("Postoji avansna uplata za navedeni račun"))
        ToolTip.SetToolTip(TxtUkupNapl, Translate("Ukupan iznos"))
        ToolTip.SetToolTip(BtnAddArt, Translate("Dodaj artikal na listu pripremljenu za fiskalizaciju"))
        ToolTip.SetToolTip(BtnModifyArt, Translate("Modifikuj artikal na listi za fiskalizaciju"))
        ToolTip.SetToolTip(BtnDelArt, Translate("Izbriši artikal sa liste za fiskalizaciju"))
        ToolTip.SetToolTip(BtnArtikli, Translate("Izaberi i preuzmi artikal iz šifarnika"))
        ToolTip.SetToolTip(BtnRacuni, Translate("Izbor računa"))
        ToolTip.SetToolTip(BtnNaplati, Translate("Fiskalizuj ovaj račun"))
        ToolTip.SetToolTip(BtnReset, Translate("Pražnjenje svih podataka u poljima obrasca"))
        ToolTip.SetToolTip(BtnClient, Translate("Dodavanje podatke klijenta"))
        ToolTip.SetToolTip(BtnReprint, Translate("Štampanje zadnjeg računa ponovo"))
        ToolTip.SetToolTip(SavePictureBox, Translate("Snimanje računa za kasniju upotrebu"))
        ToolTip.SetToolTip(LoadPictureBox, Translate("Učitavanje ranije snimljenog računa"))
        ToolTip.SetToolTip(BtnExit, Translate("Odustani od fiskalizacije i zatvori prozor"))

    End Sub

    ''' <summary>
    ''' Enter moves to the cashier name field. Code 13 then also fails the digit test below, so it
    ''' is marked handled and never inserted into the text.
    ''' </summary>
    Private Sub TxtBrRac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBrRac.KeyPress

        If Asc(e.KeyChar) = 13 Then TxtNazivRadnika.Focus()

        ' The Regex is built anew on every keystroke. The class [0-9] matches a single ASCII
        ' digit.
        Dim regexBrRac As New Regex("[0-9]")

        ' Backspace (code 8) always passes, so the user can still delete characters.
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            ' Exactly one match means the key is a digit. For example, "7" gives 1 match and is
            ' kept, while "a" gives 0 matches and is discarded through e.Handled.
            If regexBrRac.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter after the cashier name goes to the configured start field, which matches the Shown
    ''' handler's behaviour once a name exists.
    ''' </summary>
    Private Sub TxtNazivRadnika_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNazivRadnika.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Enter skips ahead to the buyer ID field. As with the invoice number, only digits and
    ''' backspace are accepted.
    ''' </summary>
    Private Sub TxtBrKasa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBrKasa.KeyPress

        If Asc(e.KeyChar) = 13 Then TxtKupacId.Focus()

        Dim regexBrKasa As New Regex("[0-9]")

        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexBrKasa.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves through the buyer chain: ID, then document, then reference number, then
    ''' reference date, then the configured start field.
    ''' </summary>
    Private Sub TxtKupacId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtKupacId.KeyPress
        If Asc(e.KeyChar) = 13 Then
            TxtKupacDoc.Focus()
        End If
    End Sub

    Private Sub TxtKupacDoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtKupacDoc.KeyPress
        If Asc(e.KeyChar) = 13 Then
            TxtRefDocBr.Focus()
        End If
    End Sub

    Private Sub TxtRefDocBr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRefDocBr.KeyPress
        If Asc(e.KeyChar) = 13 Then
            DateTimePickerRefDocDt.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the reference date picker ends the header chain and returns to the configured
    ''' article entry field.
    ''' </summary>
    Private Sub DateTimePickerRefDocDt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DateTimePickerRefDocDt.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Enter with a non-empty barcode starts the lookup. An empty barcode does nothing, so Enter
    ''' alone does not add an empty article.
    ''' </summary>
    Private Sub TxtBarkod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBarkod.KeyPress

        If Asc(e.KeyChar) = 13 Then

            If TxtBarkod.Text <> "" Then

                Try
                    ' Fills the Sifar table of the dataset through the adapter's Barkod query,
                    ' using the typed code. Any exception is swallowed, so ShowArt and
                    ' DodajArtikla still run with whatever the table then holds.
                    Me.SifarTableAdapter.Barkod(Me.MidlDatabaseDataSet.Sifar, TxtBarkod.Text)
                Catch ex As Exception
                End Try

                ShowArt()

                DodajArtikla()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter after the article name moves to the unit price. No characters are filtered here, so
    ''' the name accepts any text.
    ''' </summary>
    Private Sub TxtNaziv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNaziv.KeyPress

        If Asc(e.KeyChar) = 13 Then
            TxtJcena.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to the quantity field. The character filter still runs afterwards and rejects
    ''' code 13.
    ''' </summary>
    Private Sub TxtJcena_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtJcena.KeyPress

        If Asc(e.KeyChar) = 13 Then
            Txtkol.Focus()
        End If

        Dim regexPrice As New Regex("[0-9.,]")
        ' Both '.' and ',' are rewritten to the separator before the check. For example, with
        ' separator "," a typed "." becomes "," and passes [0-9.,]. The typed character survives
        ' the check only if the separator is itself '.' or ','.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = separator
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexPrice.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter with no article name returns to the start field. Otherwise the focus goes to the
    ''' add-article button, so a second Enter presses it.
    ''' </summary>
    Private Sub Txtkol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtkol.KeyPress

        If Asc(e.KeyChar) = 13 Then

            If TxtNaziv.Text = "" Then
                SetFocus()
            Else
                BtnAddArt.Focus()
            End If

        End If

        ' Same filter as the unit price: digits, a normalized separator and backspace are
        ' accepted, and anything else is discarded.
        Dim regexKol As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = separator
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexKol.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter in the cash amount jumps straight to the fiscalize button. The amount filter matches
    ''' the price field.
    ''' </summary>
    Private Sub TxtGotovina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtGotovina.KeyPress

        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If

        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = separator
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexPrice.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The transfer amount uses the same Enter-to-fiscalize jump and the same character filter as
    ''' the cash field.
    ''' </summary>
    Private Sub TxtVirman_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtVirman.KeyPress

        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If

        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = separator
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexPrice.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The voucher amount also sends Enter to the fiscalize button and filters its characters the
    ''' same way as the other payment amounts.
    ''' </summary>
    Private Sub TxtVoucer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtVoucer.KeyPress

        If Asc(e.KeyChar) = 13 Then
            BtnNaplati.Focus()
        End If

        Dim regexPrice As New Regex("[0-9.,]")
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = separator
        If Asc(e.KeyChar) = 8 Then
            'skip
        Else
            If regexPrice.Matches(e.KeyChar.ToString).Count <> 1 Then e.Handled = True
        End If
    End Sub

End Class
