Imports System.IO
Imports System.Reflection

''' <summary>
''' The invoice window opened from the main window, with the stand-in's tax labels.
''' </summary>
Public Class InvoiceWindowTests

    ''' <summary>
    ''' Fills the five article inputs at once. Every value is text as typed, so prices use the comma
    ''' decimal separator the window reads, and one label string can hold several labels.
    ''' </summary>
    Private Shared Sub EnterArticle(racun As ManualniRacun, naziv As String, jmere As String, jcena As String, kol As String, labels As String)
        racun.TxtNaziv.Text = naziv
        racun.TxtJmere.Text = jmere
        racun.TxtJcena.Text = jcena
        racun.Txtkol.Text = kol
        racun.TxtLabels.Text = labels
    End Sub

    ''' <summary>
    ''' Opens the window and adds a single article with quantity 1. The given unit price is then
    ''' also the receipt total that the payment tests check against, e.g. "950" gives 950,00.
    ''' </summary>
    Private Shared Function WindowWithArticle(total As String) As ManualniRacun
        Dim racun As ManualniRacun = OpenInvoiceWindow()
        EnterArticle(racun, "Sok", "kom", total, "1", "Ђ")
        racun.BtnAddArt.PerformClick()
        Return racun
    End Function

    Private Shared Sub ClickPicture(box As PictureBox)
        ' PictureBox has no PerformClick, so the protected OnClick of Control is called through
        ' reflection. This raises Click on the box as a mouse click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Answers a file dialog by typing the path as its file name and pressing Save or Open.
    ''' </summary>
    Private Shared Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The editable file-name box is the dialog's ComboBox with DropDown style.
                   ' Single throws if the dialog holds none or several such boxes, and the exact
                   ' type test leaves subclasses out.
                   dialog.Controls.Cast(Of Control).Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   ' AcceptButton is Save or Open depending on the dialog, so one answer serves
                   ' both saving and loading.
                   DirectCast(dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AddsAnArticleByHandAndTotalsTheReceipt()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                ' The list shows each tax label with its rate, in this order. The label test picks
                ' entries from it by these indexes.
                Assert.Equal({"Ђ-20%", "Е-10%", "Г-0%", "А-0%"}, racun.ListLabels.Items.Cast(Of String)())

                ' 12,5 × 3 gives the row total 37,5, and the second article adds 99,99 × 1. The
                ' receipt total is therefore 137,49, written with a comma.
                EnterArticle(racun, "Hleb", "kom", "12,5", "3", "Ђ")
                racun.BtnAddArt.PerformClick()
                ' The label is typed in lower case and stored in upper case, as the assert on cell
                ' 4 of the second row shows.
                EnterArticle(racun, "Mleko", "l", "99,99", "1", "е")
                racun.BtnAddArt.PerformClick()

                Assert.Equal(2, racun.DataArtikla.Rows.Count)
                Dim row As DataGridViewRow = racun.DataArtikla.Rows(0)
                Assert.Equal("Hleb/kom", row.Cells(1).Value)
                Assert.Equal(37.5, CDbl(row.Cells(5).Value))
                Assert.Equal("Е", racun.DataArtikla.Rows(1).Cells(4).Value)
                Assert.Equal("137,49", racun.TxtUkupNapl.Text)
                ' After a successful add, the name box is emptied and the quantity goes back to 1
                ' for the next article.
                Assert.Equal("", racun.TxtNaziv.Text)
                Assert.Equal("1", racun.Txtkol.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RejectsAnArticleWithMissingFieldsOrAnInactiveLabel()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                ' With every field empty, each of the five boxes is marked pink and nothing is
                ' added.
                EnterArticle(racun, "", "", "", "", "")
                racun.BtnAddArt.PerformClick()
                For Each field As TextBox In {racun.TxtNaziv, racun.TxtJmere, racun.TxtJcena, racun.Txtkol, racun.TxtLabels}
                    Assert.Equal(Color.Pink, field.BackColor)
                Next

                ' Typing into a box resets its colour to Snow before any click, so after the next
                ' add only the fields still wrong are pink.
                EnterArticle(racun, "Sok", "kom", "0", "2", "ЂX")
                Assert.Equal(Color.Snow, racun.TxtNaziv.BackColor)
                racun.BtnAddArt.PerformClick()
                ' A zero price and a label string with a character outside the list are both
                ' refused, while quantity 2 passes. One bad field is enough to keep the table
                ' empty.
                Assert.Equal(Color.Pink, racun.TxtJcena.BackColor)
                Assert.Equal(Color.Pink, racun.TxtLabels.BackColor)
                Assert.Equal(Color.Snow, racun.Txtkol.BackColor)
                Assert.Equal(0, racun.DataArtikla.Rows.Count)

                ' The key filter lets repeated separators through; such a price is marked, not read.
                EnterArticle(racun, "Sok", "kom", "1,,2", "2", "Ђ")
                racun.BtnAddArt.PerformClick()
                Assert.Equal(Color.Pink, racun.TxtJcena.BackColor)
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub TaxLabelButtonsAppendReplaceAndClear()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                ' Index 1 appends "Е", then index 0 is appended twice, yet the text ends as "ЕЂ".
                ' The add button does not repeat a label already present.
                racun.ListLabels.SelectedIndex = 1
                racun.BtnDodajOzn.PerformClick()
                racun.ListLabels.SelectedIndex = 0
                racun.BtnDodajOzn.PerformClick()
                racun.BtnDodajOzn.PerformClick()
                Assert.Equal("ЕЂ", racun.TxtLabels.Text)

                racun.ListLabels.SelectedIndex = 2
                ' A double click replaces the whole label text with the selected label instead of
                ' appending it.
                DoubleClick(racun.ListLabels)
                Assert.Equal("Г", racun.TxtLabels.Text)

                racun.BtnBrisiOzn.PerformClick()
                Assert.Equal("", racun.TxtLabels.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PaymentBoxesQuickPayAndChange()
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("950")
                ' The card box is read only until its check box is ticked. Unticking makes it read
                ' only again and empties it, so a hidden amount cannot stay in the sum.
                Assert.True(racun.TxtKartica.ReadOnly)
                racun.CheckKartica.Checked = True
                Assert.False(racun.TxtKartica.ReadOnly)
                racun.TxtKartica.Text = "100"
                racun.CheckKartica.Checked = False
                Assert.True(racun.TxtKartica.ReadOnly)
                Assert.Equal("", racun.TxtKartica.Text)

                ' The quick-pay buttons put the whole total into one box. Pressing card after
                ' transfer unticks and empties the transfer box and writes 950,00 into the card
                ' box.
                racun.BtnAddVir.PerformClick()
                racun.BtnAddKart.PerformClick()
                Assert.False(racun.CheckVirman.Checked)
                Assert.Equal("", racun.TxtVirman.Text)
                Assert.True(racun.CheckKartica.Checked)
                Assert.Equal("950,00", racun.TxtKartica.Text)

                racun.BtnAddGot.PerformClick()
                ' The change label stays hidden until cash is typed above the total. 1000 − 950
                ' gives 50, shown as "50,00 RSD", so the earlier card amount no longer counts
                ' after the cash button.
                Assert.False(racun.CashBackValueLabel.Visible)
                racun.TxtGotovina.Text = "1000"
                Assert.True(racun.CashBackValueLabel.Visible)
                Assert.Equal("50,00 RSD", racun.CashBackValueLabel.Text)
                Assert.Equal(50, racun.CashBackCalc())
                racun.CheckGotovina.Checked = False
                Assert.False(racun.CashBackValueLabel.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub SumRules()
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("950")
                racun.CheckKartica.Checked = True
                racun.TxtKartica.Text = "900"
                ' A non-cash amount must equal the total: 900 is short and 1000 is over, and only
                ' 950 passes.
                Assert.False(racun.IsValidSum())
                racun.TxtKartica.Text = "1000"
                Assert.False(racun.IsValidSum())
                racun.TxtKartica.Text = "950"
                Assert.True(racun.IsValidSum())

                racun.BtnAddGot.PerformClick()
                racun.TxtGotovina.Text = "1000"
                ' In a sale, cash may exceed the total and the excess is change. In refund mode
                ' the sum must match exactly, so 1000 fails, the change label hides and 950
                ' passes.
                Assert.True(racun.IsValidSum())
                racun.RBRefund.Checked = True
                Assert.False(racun.IsValidSum())
                Assert.False(racun.CashBackValueLabel.Visible)
                racun.TxtGotovina.Text = "950"
                Assert.True(racun.IsValidSum())

                ' 10,10 + 20,20 is 30,299999999999997 as a Double, yet it pays 30,30 exactly.
                Dim split As ManualniRacun = WindowWithArticle("30,30")
                split.CheckKartica.Checked = True
                split.TxtKartica.Text = "10,10"
                split.CheckVoucer.Checked = True
                split.TxtVoucer.Text = "20,20"
                ' The check allows for binary rounding of the two parts, in sale and refund mode
                ' alike.
                Assert.True(split.IsValidSum())
                split.RBRefund.Checked = True
                Assert.True(split.IsValidSum())
            End Sub)
    End Sub

    <Fact>
    Public Sub InvoiceRulesNeedCashierPaymentAndReferences()
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("100")
                racun.TxtNazivRadnika.Text = "Ana"
                ' A cashier name alone is not enough. Once a payment is added, the invoice passes.
                Assert.False(racun.IsValidRac())

                racun.BtnAddKart.PerformClick()
                Assert.True(racun.IsValidRac())

                racun.TxtNazivRadnika.Text = "Ćira"
                ' The second name is refused and its box turned pink, so the check looks at the
                ' name's text, not only at whether it is filled in.
                Assert.False(racun.IsValidRac())
                Assert.Equal(Color.Pink, racun.TxtNazivRadnika.BackColor)
                racun.TxtNazivRadnika.Text = "Ana"

                racun.CheckAvans.Checked = True
                racun.TxtAvans.Text = "20"
                racun.TxtKartica.Text = "80"
                ' With an advance, 20 + 80 still pays the total of 100. Even so, a reference
                ' document number becomes required, and its box turns pink while empty.
                Assert.False(racun.IsValidRac())
                Assert.Equal(Color.Pink, racun.TxtRefDocBr.BackColor)
                racun.TxtRefDocBr.Text = "AAAAAAAA-BBBBBBBB-7"
                ' The reference is given as three dash-separated parts. A middle part of 8
                ' characters passes and one of 4 fails.
                Assert.True(racun.IsValidRac())
                racun.TxtRefDocBr.Text = "AAAAAAAA-BBBB-7"
                Assert.False(racun.IsValidRac())

                ' The key filter lets repeated separators through; such an advance is marked.
                racun.TxtRefDocBr.Text = "AAAAAAAA-BBBBBBBB-7"
                racun.TxtAvans.Text = "2,,0"
                ' This fails even though the reference is valid, so the advance amount is checked
                ' on its own.
                Assert.False(racun.IsValidRac())
                Assert.Equal(Color.Pink, racun.TxtAvans.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub SetReqBuildsTheDemoRequest()
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("1000")
                racun.TxtNazivRadnika.Text = "Ana"
                racun.TxtBrKasa.Text = "2"
                racun.CBIdSifra.SelectedIndex = 1
                racun.TxtKupacId.Text = "0101990710000"
                racun.RBPromet.Checked = True
                racun.BtnAddGot.PerformClick()
                racun.TxtGotovina.Text = "700"
                racun.CheckKartica.Checked = True
                racun.TxtKartica.Text = "500"

                ' SetReq fills the window's Req field, which is read here by name through the
                ' Field helper.
                racun.SetReq()
                Dim req As ReqToFisk = Field(Of ReqToFisk)(racun, "Req")
                ' The buyer id gets the code of the chosen id type as a prefix: index 1 of the
                ' combo gives "11: ".
                Assert.Equal("11: 0101990710000", req.buyerId)
                ' The cashier text joins the name and the register number with " / ", followed by
                ' two spaces and the demo suffix.
                Assert.Equal("Ana / 2  (Demo verzija)", req.cashier)
                Assert.Equal(3, req.invoiceType)
                Assert.Equal(0, req.transactionType)
                ' Cash is payment type 1 and card type 2. 700 + 500 = 1200 against a total of 1000
                ' leaves a cashBack of 200.
                Assert.Equal({1, 2}, req.payment.Select(Function(p) p.paymentType))
                Assert.Equal({700.0, 500.0}, req.payment.Select(Function(p) p.amount))
                Assert.Equal(200, req.cashBack)
                Assert.Equal({"Ђ"}, req.item.Single().labels)
                Assert.Equal(1000, req.item.Single().totalAmount)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetEmptiesTheFormOnlyAfterYes()
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("10")
                racun.BtnAddGot.PerformClick()
                ' Two answers are queued for the two confirmation prompts. No leaves the single
                ' row; Yes empties the table, unticks cash and sets the total back to 0,00.
                Answer(DialogResult.No, DialogResult.Yes)
                racun.BtnReset.PerformClick()
                Assert.Equal(1, racun.DataArtikla.Rows.Count)
                racun.BtnReset.PerformClick()
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
                Assert.False(racun.CheckGotovina.Checked)
                Assert.Equal("0,00", racun.TxtUkupNapl.Text)
                ' Both prompts carry the caption "Reset". The first recorded caption comes from
                ' before the resets and is skipped.
                Assert.Equal({"Reset", "Reset"}, Seen.Skip(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub SavesAndLoadsAnInvoiceFile()
        ' A fresh file name in the temp folder keeps runs apart. The file is deleted after Run
        ' returns.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".inv")
        Run(Sub()
                Dim racun As ManualniRacun = WindowWithArticle("42,5")
                racun.TxtKupacId.Text = "123456789"
                racun.CheckKartica.Checked = True
                ' Saving shows a confirmation, then the file dialog, then a closing message, and
                ' the answers are queued in that order.
                Answer(DialogResult.Yes)
                Answer(ChooseFile(file))
                Answer(DialogResult.OK)
                ClickPicture(racun.SavePictureBox)
                Assert.True(IO.File.Exists(file))

                ' The reset is confirmed first, so the load has to bring back the article, buyer
                ' id and card tick from the file alone.
                Answer(DialogResult.Yes)
                racun.BtnReset.PerformClick()
                Answer(DialogResult.Yes)
                Answer(ChooseFile(file))
                Answer(DialogResult.OK)
                ClickPicture(racun.LoadPictureBox)

                Assert.Equal("Sok/kom", racun.DataArtikla.Rows(0).Cells(1).Value)
                Assert.Equal("123456789", racun.TxtKupacId.Text)
                Assert.True(racun.CheckKartica.Checked)
                ' The last recorded message is the successful-load notice.
                Assert.Equal("Uspešno učitavanje", Seen.Last())
            End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ExitStoresTheCashierNameForTheNextWindow()
        ' The stored cashier name is kept and written back in Finally, so the settings are
        ' restored even when an assert fails.
        Dim stored As String = AppSettings.CashierName
        Try
            Run(Sub()
                    Dim racun As ManualniRacun = OpenInvoiceWindow()
                    racun.TxtNazivRadnika.Text = "Marko"
                    racun.BtnExit.PerformClick()
                    ' A second window opened after Exit starts with the name typed in the first.
                    Assert.Equal("Marko", OpenInvoiceWindow().TxtNazivRadnika.Text)
                End Sub)
            ' Reloading the settings shows the name was written to storage, not only kept in
            ' memory.
            AppSettings.LoadSettings()
            Assert.Equal("Marko", AppSettings.CashierName)
        Finally
            AppSettings.SetStringAppSetting("CashierName", stored)
        End Try
    End Sub

    <Fact>
    Public Sub ShowsTheWindowInEnglish()
        Run(Sub()
                ' The language is set before the window is created, so its texts come out in
                ' English.
                AppSettings.Language = "en"
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                Assert.Equal("Issue invoice", racun.Text)
                Assert.Equal("Fiscalize", racun.BtnNaplati.Text)
                ' The id-type entries keep their numeric code prefix while their text is
                ' translated.
                Assert.StartsWith("10: ", racun.CBIdSifra.Items(0).ToString())
                Assert.NotEqual("10: PIB kupca", racun.CBIdSifra.Items(0).ToString())
            End Sub)
    End Sub

End Class
