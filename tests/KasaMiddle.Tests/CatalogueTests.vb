''' <summary>
''' The article catalogue ("Artikli"), the barcode lookup of the invoice window and the client
''' picker ("Klijent"), all over the test run's database.
''' </summary>
Public Class CatalogueTests

    ''' <summary>
    ''' Shared across every test in the run, so each call of NewBarcode gets a different last three
    ''' digits even when two calls land on the same clock tick.
    ''' </summary>
    Private Shared Counter As Integer

    ''' <summary>
    ''' A 13-digit barcode that no other test uses.
    ''' </summary>
    Private Shared Function NewBarcode() As String
        ' Example: with Ticks Mod 10000000 = 1234567 and the counter now 5, the barcode is "863" &
        ' "1234567" & "005" = "8631234567005", 13 digits in all.
        Counter += 1
        Return "863" & (DateTime.Now.Ticks Mod 10000000L).ToString("0000000") & Counter.ToString("000")
    End Function

    ''' <summary>
    ''' Clicks "Artikli" in the invoice window and returns the catalogue it opens.
    ''' </summary>
    Private Shared Function OpenCatalogue(racun As ManualniRacun) As SifarShow
        racun.BtnArtikli.PerformClick()
        ' Pump lets the click's work finish, so the catalogue it opens is already listed in
        ' OpenForms.
        Pump()
        ' Last takes the most recently opened catalogue, since forms are listed in the order they
        ' opened.
        Return Application.OpenForms.OfType(Of SifarShow).Last()
    End Function

    ''' <summary>
    ''' Fills the catalogue's entry fields; the labels are double-clicked in its list of tax rates.
    ''' </summary>
    Private Shared Sub FillArticle(catalogue As SifarShow, barkod As String, naziv As String, jmere As String, jcena As String, ParamArray labelIndexes() As Integer)
        catalogue.TxtBarkod.Text = barkod
        catalogue.TxtNaziv.Text = naziv
        catalogue.TxtJmere.Text = jmere
        catalogue.TxtJcena.Text = jcena
        ' Clears the labels field first, so it holds only the labels picked below and none left
        ' from a previous article.
        catalogue.BtnBrisiOzn.PerformClick()
        For Each index As Integer In labelIndexes
            ' In this test run's tax list, index 0 is Ђ, 1 is Е, 2 is Г and 3 is А, as the
            ' assertions below expect; each double-click appends the part before "-".
            catalogue.ListLabels.SelectedIndex = index
            DoubleClick(catalogue.ListLabels)
        Next
    End Sub

    ''' <summary>
    ''' The grid rows of the catalogue that show this barcode.
    ''' </summary>
    Private Shared Function RowsOf(catalogue As SifarShow, barkod As String) As List(Of DataGridViewRow)
        ' Cell 0 is the barcode column, because the grid shows only the designer's columns and the
        ' barcode comes first.
        Return catalogue.GridSifar.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = barkod).ToList()
    End Function

    ''' <summary>
    ''' The articles with this barcode in the database.
    ''' </summary>
    Private Shared Function Stored(barkod As String) As DataRow()
        ' A fresh table and adapter read the database itself, so the result doesn't depend on what
        ' any open form has loaded or kept unsaved.
        Dim table As New MidlDatabaseDataSet.SifarDataTable()
        Dim adapter As New MidlDatabaseDataSetTableAdapters.SifarTableAdapter()
        adapter.Barkod(table, barkod)
        Return table.Select()
    End Function

    Private Shared Sub EnterBarcode(racun As ManualniRacun, barkod As String)
        racun.TxtBarkod.Text = barkod
        ' The Enter key (character 13) in the barcode field starts the lookup in the invoice
        ' window.
        Press(racun.TxtBarkod, ChrW(13))
    End Sub

    <Fact>
    Public Sub BarcodeEnterFillsTheCatalogueArticleAndAddsTheRow()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim barkod As String = NewBarcode()
                Dim catalogue As SifarShow = OpenCatalogue(racun)
                ' Labels 1 then 0 give "ЕЂ", in the order they were double-clicked.
                FillArticle(catalogue, barkod, "Jogurt", "kom", "89,9", 1, 0)
                catalogue.BtnDodaj.PerformClick()
                catalogue.BtnZatvori.PerformClick()

                EnterBarcode(racun, barkod)

                Assert.Equal(1, racun.DataArtikla.Rows.Count)
                Dim row As DataGridViewRow = racun.DataArtikla.Rows(0)
                Assert.Equal(barkod, row.Cells(0).Value)
                Assert.Equal("Jogurt/kom", row.Cells(1).Value)
                ' "89,9" was saved as 89.9, because ReadFields turns the comma into a point before
                ' parsing.
                Assert.Equal(89.9, CDbl(row.Cells(2).Value))
                Assert.Equal("1", row.Cells(3).Value)
                Assert.Equal("ЕЂ", row.Cells(4).Value)
                Assert.Equal(89.9, CDbl(row.Cells(5).Value))
                ' The invoice total is shown with a comma and two decimals, so 89.9 appears as
                ' "89,90".
                Assert.Equal("89,90", racun.TxtUkupNapl.Text)
                Assert.Equal("", racun.TxtBarkod.Text)
                ' Seen holds the captions of the message boxes and dialogs that opened, so empty
                ' means none appeared.
                Assert.Empty(Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnknownBarcodeAddsNoRow()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim known As String = NewBarcode()
                Dim catalogue As SifarShow = OpenCatalogue(racun)
                FillArticle(catalogue, known, "Sok", "l", "120", 0)
                catalogue.BtnDodaj.PerformClick()
                catalogue.BtnZatvori.PerformClick()
                ' The first lookup fills one row, so the next one can show whether an unknown
                ' barcode reuses the article found before.
                EnterBarcode(racun, known)

                ' The article found before must not be taken for the unknown barcode.
                Dim unknown As String = NewBarcode()
                EnterBarcode(racun, unknown)

                ' Still one row: the unknown barcode stays in its field and adds nothing.
                Assert.Equal(1, racun.DataArtikla.Rows.Count)
                Assert.Equal(unknown, racun.TxtBarkod.Text)
                Assert.Equal("", racun.TxtNaziv.Text)
                ' The name field is left empty and turns pink to show that no article matched.
                Assert.Equal(Color.Pink, racun.TxtNaziv.BackColor)
                Assert.Empty(Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub PickInCatalogueFillsTheEntryFields()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim picked As String = NewBarcode()
                Dim catalogue As SifarShow = OpenCatalogue(racun)
                FillArticle(catalogue, picked, "Kafa mlevena", "kg", "1234,5", 2)
                catalogue.BtnDodaj.PerformClick()
                ' A second article, so the pick has to follow the selected row and can't succeed
                ' just by taking the only or the newest article.
                FillArticle(catalogue, NewBarcode(), "Čaj", "kom", "99", 0)
                catalogue.BtnDodaj.PerformClick()

                ' The user clicks the coffee's row, then "Preuzmi".
                catalogue.GridSifar.CurrentCell = RowsOf(catalogue, picked).Single().Cells(0)
                catalogue.BtnPreuzmi.PerformClick()
                Pump()

                Assert.Equal(picked, racun.TxtBarkod.Text)
                Assert.Equal("Kafa mlevena", racun.TxtNaziv.Text)
                Assert.Equal("kg", racun.TxtJmere.Text)
                ' The invoice window shows the price with a thousands point and a decimal comma;
                ' 1234.5 becomes "1.234,50".
                Assert.Equal("1.234,50", racun.TxtJcena.Text)
                Assert.Equal("Г", racun.TxtLabels.Text)
                ' Picking only fills the entry fields; no invoice row is added until the user
                ' confirms it.
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
                ' PickArticle closes the catalogue after handing over the article.
                Assert.Empty(Application.OpenForms.OfType(Of SifarShow))
                Assert.Empty(Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub ArticleSavedInCatalogueIsFoundByBarcodeAfterReopening()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim barkod As String = NewBarcode()
                Dim catalogue As SifarShow = OpenCatalogue(racun)
                FillArticle(catalogue, barkod, "Brašno", "kg", "75,5", 1)
                catalogue.BtnDodaj.PerformClick()
                catalogue.BtnZatvori.PerformClick()

                ' Reopening loads the catalogue again from the database, so the check below sees
                ' what was stored and not what the closed form kept.
                catalogue = OpenCatalogue(racun)
                catalogue.GridSifar.CurrentCell = RowsOf(catalogue, barkod).Single().Cells(0)
                ' ShowCurrent formats the price with two decimals in the current culture, so 75.5
                ' reads "75,50".
                Assert.Equal({barkod, "Brašno", "kg", "75,50", "Е"},
                             {catalogue.TxtBarkod.Text, catalogue.TxtNaziv.Text, catalogue.TxtJmere.Text, catalogue.TxtJcena.Text, catalogue.TxtLabels.Text})

                ' Changed and saved, the same article is listed with the new values after reopening.
                FillArticle(catalogue, barkod, "Brašno T-500", "kg", "80", 1, 3)
                catalogue.BtnIzmeni.PerformClick()
                catalogue.BtnZatvori.PerformClick()
                catalogue = OpenCatalogue(racun)
                Dim row As DataGridViewRow = RowsOf(catalogue, barkod).Single()
                ' The grid gives the price as the stored number 80.0, not as text.
                Assert.Equal({barkod, "Brašno T-500", "kg", 80.0, "ЕА"}, row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
                ' One stored row for the barcode: saving a change updated the existing article and
                ' didn't add a second one.
                Assert.Single(Stored(barkod))
                Assert.Empty(Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub CatalogueSavesOnlyAnArticleWithNameAndPrice()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim barkod As String = NewBarcode()
                Dim catalogue As SifarShow = OpenCatalogue(racun)

                ' Queues one OK for each of the three warnings expected next, so no message box
                ' waits for a click.
                Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
                ' A name of spaces is empty after Trim, so it is refused like a missing name.
                FillArticle(catalogue, barkod, "  ", "kom", "10", 0)
                catalogue.BtnDodaj.PerformClick()
                FillArticle(catalogue, barkod, "Šećer", "kg", "", 0)
                catalogue.BtnDodaj.PerformClick()
                ' "deset" fails the number parse just as the empty price does, so it gets the same
                ' warning.
                FillArticle(catalogue, barkod, "Šećer", "kg", "deset", 0)
                catalogue.BtnDodaj.PerformClick()
                Assert.Equal({"Artikli", "Artikli", "Artikli"}, Seen)
                ' None of the three refused attempts reached the database or the grid.
                Assert.Empty(Stored(barkod))
                Assert.Empty(RowsOf(catalogue, barkod))

                ' A point is taken as the decimal separator too; a label double-clicked twice is kept once.
                FillArticle(catalogue, barkod, "Šećer", "kg", "99.95", 0, 0)
                catalogue.BtnDodaj.PerformClick()
                Dim article As DataRow = Stored(barkod).Single()
                Assert.Equal(99.95, CDbl(article("Jcena")))
                Assert.Equal("Ђ", article("Oznake"))

                ' A change without a name is refused and leaves the stored article as it was.
                Answer(DialogResult.OK)
                ' The article just added is still selected, because saving a new article selects
                ' the one with the highest Id.
                catalogue.TxtNaziv.Text = ""
                ' ReadFields warns and returns False before it writes any field, so the stored row
                ' keeps its name.
                catalogue.BtnIzmeni.PerformClick()
                Assert.Equal({"Artikli", "Artikli", "Artikli", "Artikli"}, Seen)
                Assert.Equal("Šećer", Stored(barkod).Single()("Naziv"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChosenClientFillsClientBoxAndBuyerIdAndCanBeCleared()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                ' Dropping the first four digits leaves a nine-digit number that no other test
                ' uses.
                Dim pib As String = NewBarcode().Substring(4)
                Dim naziv As String = "Kupac " & pib
                ' This handler runs when the client picker opens: it adds a client, selects that
                ' client's row and chooses it.
                Answer(Sub(form)
                           Dim picker = DirectCast(form, ClientsShow)
                           picker.TxtNaziv.Text = naziv
                           picker.TxtAdresa.Text = "Glavna 1, Novi Sad"
                           picker.TxtPib.Text = pib
                           picker.TxtMbr.Text = "08765432"
                           picker.BtnDodaj.PerformClick()
                           picker.GridClients.CurrentCell = picker.GridClients.Rows.Cast(Of DataGridViewRow).
                               Single(Function(r) CStr(r.Cells("Pib").Value) = pib).Cells(0)
                           picker.BtnIzaberi.PerformClick()
                       End Sub)
                ' The OK answers the identification-type dialog that opens after a client is
                ' chosen.
                Answer(DialogResult.OK)
                racun.BtnClient.PerformClick()
                Pump()

                Assert.Equal({"Klijenti", "Izbor tipa identifikacije klijenta"}, Seen)
                ' Name, address, ID and MBR are joined with commas; the ID also goes into the
                ' buyer-ID field.
                Assert.Equal($"{naziv}, Glavna 1, Novi Sad, PIB/JMBG: {pib}, MBR: 08765432", racun.ClientTextBox.Text)
                Assert.Equal(pib, racun.TxtKupacId.Text)

                ' Entering the client box asks whether to clear it: No keeps the client, Yes clears it.
                Answer(DialogResult.No)
                ' Entering the client box asks whether to clear it; the queued No keeps the
                ' client.
                racun.ClientTextBox.Select()
                Pump()
                Assert.Equal(pib, racun.TxtKupacId.Text)
                Assert.NotEqual("", racun.ClientTextBox.Text)
                ' Focus moves away first, so selecting the client box again enters it once more
                ' and asks again.
                racun.TxtNaziv.Select()
                Answer(DialogResult.Yes)
                racun.ClientTextBox.Select()
                Pump()
                ' Each of the two entries into the client box showed one "Confirmation" box.
                Assert.Equal({"Klijenti", "Izbor tipa identifikacije klijenta", "Confirmation", "Confirmation"}, Seen)
                Assert.Equal("", racun.ClientTextBox.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClientPickerAddsOnlyWithNameAndPibAndChoosesTheAddedClient()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim pib As String = NewBarcode().Substring(4)
                ' The warning opens from the picker's own message loop, not from this handler.
                Answer(Sub(form)
                           Dim picker = DirectCast(form, ClientsShow)
                           ' BeginInvoke delays the clicks until the picker's own message loop
                           ' runs, so the warning opens inside that loop, as the comment above
                           ' says it must.
                           picker.BeginInvoke(Sub()
                                                  picker.TxtNaziv.Text = "Bez PIB-a " & pib
                                                  picker.BtnDodaj.PerformClick()
                                                  picker.BtnZatvori.PerformClick()
                                              End Sub)
                       End Sub)
                Answer(DialogResult.OK)
                racun.BtnClient.PerformClick()
                Pump()
                ' The second "Klijenti" is the caption of the warning about the missing PIB.
                Assert.Equal({"Klijenti", "Klijenti"}, Seen)
                ' The client without a PIB was not stored.
                Assert.DoesNotContain(ClientData.ReadClients(), Function(c) c.Naziv.EndsWith(pib))
                ' Closing the picker without choosing leaves the client box and the buyer ID
                ' empty.
                Assert.Equal("", racun.ClientTextBox.Text)
                Assert.Equal("", racun.TxtKupacId.Text)

                ' Of two clients added, the last one is selected and chosen; empty parts are left out.
                Answer(Sub(form)
                           Dim picker = DirectCast(form, ClientsShow)
                           picker.TxtNaziv.Text = "A kupac " & pib
                           picker.TxtPib.Text = "1" & pib
                           picker.BtnDodaj.PerformClick()
                           picker.TxtNaziv.Text = "B kupac " & pib
                           picker.TxtPib.Text = "2" & pib
                           ' After the second add, the newly added client is the one selected, so
                           ' Izaberi chooses it without the row being clicked.
                           picker.BtnDodaj.PerformClick()
                           picker.BtnIzaberi.PerformClick()
                       End Sub)
                Answer(DialogResult.OK)
                racun.BtnClient.PerformClick()
                Pump()
                ' The empty address and MBR are left out of the client box, not shown as blank
                ' parts.
                Assert.Equal($"B kupac {pib}, PIB/JMBG: 2{pib}", racun.ClientTextBox.Text)
                Assert.Equal("2" & pib, racun.TxtKupacId.Text)
            End Sub)
    End Sub

End Class
