''' <summary>
''' "Modifikuj listu" and "Izbriši artikal" on the invoice window's article list, with the
''' ArtMod dialog filled in as a user would.
''' </summary>
Public Class ModifyArticleTests

    ''' <summary>
    ''' Adds one article with unit "kom" and label "Ђ", so every row name ends in "/kom".
    ''' </summary>
    Private Shared Sub AddArticle(racun As ManualniRacun, naziv As String, jcena As String, kol As String)
        racun.TxtNaziv.Text = naziv
        racun.TxtJmere.Text = "kom"
        racun.TxtJcena.Text = jcena
        racun.Txtkol.Text = kol
        racun.TxtLabels.Text = "Ђ"
        racun.BtnAddArt.PerformClick()
    End Sub

    ''' <summary>
    ''' Clears other selections and moves the current cell into the row before selecting it. The row
    ''' is then both current and the only selected row, whichever of the two the buttons read.
    ''' </summary>
    Private Shared Sub SelectRow(racun As ManualniRacun, index As Integer)
        Dim row As DataGridViewRow = racun.DataArtikla.Rows(index)
        racun.DataArtikla.ClearSelection()
        racun.DataArtikla.CurrentCell = row.Cells(0)
        row.Selected = True
    End Sub

    ''' <summary>
    ''' Each row as "name|price|quantity|labels|line total", the values as numbers where they are.
    ''' </summary>
    Private Shared Function Rows(racun As ManualniRacun) As String()
        ' CDbl turns the stored cell values into numbers, and interpolation prints them in the
        ' current culture. So 99,9 × 3 appears as "299,7" and 100 as "100".
        Return racun.DataArtikla.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) $"{r.Cells(1).Value}|{CDbl(r.Cells(2).Value)}|{CDbl(r.Cells(3).Value)}|{r.Cells(4).Value}|{CDbl(r.Cells(5).Value)}").ToArray()
    End Function

    <Fact>
    Public Sub ModifyingPriceAndQuantityTotalsTheRowAndTheReceiptAgain()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                AddArticle(racun, "Hleb", "12,5", "3")
                AddArticle(racun, "Mleko", "100", "1")
                SelectRow(racun, 0)
                Dim shown As String() = Nothing
                ' The queued handler runs while the dialog is shown. It records the prefilled
                ' fields, then changes price and quantity and confirms.
                Answer(Sub(f)
                           Dim dialog = DirectCast(f, ArtMod)
                           shown = {dialog.TxtNaziv.Text, dialog.TxtJcena.Text, dialog.TxtKol.Text, dialog.TxtLabels.Text}
                           dialog.TxtJcena.Text = "99,9"
                           dialog.TxtKol.Text = "3"
                           dialog.BtnOK.PerformClick()
                       End Sub)
                racun.BtnModifyArt.PerformClick()

                Assert.Equal({"Modifikacija unetog proizvoda"}, Seen)
                ' The dialog opens with the row's values, the name already joined with its unit.
                Assert.Equal({"Hleb/kom", "12,5", "3", "Ђ"}, shown)
                ' Only the selected first row changes: 99,9 × 3 = 299,7. With the second row's
                ' 100, the receipt total becomes 399,70.
                Assert.Equal({"Hleb/kom|99,9|3|Ђ|299,7", "Mleko/kom|100|1|Ђ|100"}, Rows(racun))
                Assert.Equal(299.7, CDbl(racun.DataArtikla.Rows(0).Cells(5).Value))
                Assert.Equal("399,70", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelLeavesTheRowAndTotalAsTheyWere()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                AddArticle(racun, "Sir", "450", "2")
                SelectRow(racun, 0)
                Answer(Sub(f)
                           Dim dialog = DirectCast(f, ArtMod)
                           ' Name, price and quantity are all changed before Cancel, so any of
                           ' them leaking through would show in the row.
                           dialog.TxtNaziv.Text = "Kajmak"
                           dialog.TxtJcena.Text = "1"
                           dialog.TxtKol.Text = "1"
                           dialog.BtnCancel.PerformClick()
                       End Sub)
                racun.BtnModifyArt.PerformClick()

                Assert.Equal({"Modifikacija unetog proizvoda"}, Seen)
                Assert.Equal({"Sir/kom|450|2|Ђ|900"}, Rows(racun))
                Assert.Equal("900,00", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub OkWithAnEmptyInvalidOrZeroPriceOrQuantityKeepsTheDialogOpen()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                AddArticle(racun, "Jaja", "15", "10")
                SelectRow(racun, 0)
                Dim stayedOpen As New List(Of String)
                Answer(Sub(f)
                           Dim dialog = DirectCast(f, ArtMod)
                           ' There are five bad attempts: an empty, a non-numeric and a zero
                           ' price, then a non-numeric and a zero quantity. Each is paired with a
                           ' valid value in the other field.
                           For Each attempt As String() In {({"", "1"}), ({"abc", "1"}), ({"0", "1"}), ({"1", "x"}), ({"1", "0"})}
                               dialog.TxtJcena.Text = attempt(0)
                               dialog.TxtKol.Text = attempt(1)
                               dialog.BtnOK.PerformClick()
                               ' DialogResult stays None after a refused OK, which keeps the modal
                               ' dialog open. Only the field at fault is pink.
                               stayedOpen.Add($"{attempt(0)};{attempt(1)}:{dialog.DialogResult}:{dialog.TxtJcena.BackColor = Color.Pink}:{dialog.TxtKol.BackColor = Color.Pink}")
                           Next
                           dialog.TxtJcena.Text = "16"
                           dialog.TxtKol.Text = "10"
                           ' Typing new values clears both pink marks before OK is pressed.
                           stayedOpen.Add($"typed:{dialog.TxtJcena.BackColor = Color.Pink}:{dialog.TxtKol.BackColor = Color.Pink}")
                           dialog.BtnOK.PerformClick()
                       End Sub)
                racun.BtnModifyArt.PerformClick()

                Assert.Equal({";1:None:True:False", "abc;1:None:True:False", "0;1:None:True:False",
                              "1;x:None:False:True", "1;0:None:False:True", "typed:False:False"}, stayedOpen)
                ' 16 × 10 = 160 replaces the old 15 × 10.
                Assert.Equal({"Jaja/kom|16|10|Ђ|160"}, Rows(racun))
                Assert.Equal("160,00", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ModifyAndDeleteWithAnEmptyTableOrNoSelectedRowShowTheirMessagesAndChangeNothing()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                Dim shown As New List(Of String)
                ' Four answers are queued for the four expected messages. Each records the form
                ' type and closes the form with OK, so an ArtMod opening would be recorded too.
                For i As Integer = 1 To 4
                    Answer(Sub(f)
                               shown.Add(f.GetType().Name)
                               f.DialogResult = DialogResult.OK
                           End Sub)
                Next
                racun.BtnModifyArt.PerformClick()
                racun.BtnDelArt.PerformClick()
                ' With no rows, both buttons only show a message and the total stays 0,00.
                Assert.Equal(0, racun.DataArtikla.Rows.Count)
                Assert.Equal("0,00", racun.TxtUkupNapl.Text)

                AddArticle(racun, "Kafa", "300", "1")
                AddArticle(racun, "Šećer", "120", "2")
                ' Rows exist but none is selected, so both buttons show the selection message
                ' instead of acting.
                racun.DataArtikla.ClearSelection()
                racun.BtnModifyArt.PerformClick()
                racun.BtnDelArt.PerformClick()

                ' The message for a missing selection has the same caption for modify and delete.
                Assert.Equal({"Prazna tabela", "Prazna tabela", "Modifikacija unetog proizvoda", "Modifikacija unetog proizvoda"}, Seen)
                Assert.DoesNotContain(NameOf(ArtMod), shown)
                Assert.Equal({"Kafa/kom|300|1|Ђ|300", "Šećer/kom|120|2|Ђ|240"}, Rows(racun))
                Assert.Equal("540,00", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheSelectedRowAfterYesRemovesItAndTotalsAgain()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindowPastNotice()
                AddArticle(racun, "Čaj", "80", "1")
                AddArticle(racun, "Med", "700", "1")
                AddArticle(racun, "Limun", "25", "4")
                SelectRow(racun, 1)
                ' No on the first confirmation keeps all three rows and the total of 80 + 700 +
                ' 100 = 880.
                Answer(DialogResult.No, DialogResult.Yes)
                racun.BtnDelArt.PerformClick()
                Assert.Equal(3, racun.DataArtikla.Rows.Count)
                Assert.Equal("880,00", racun.TxtUkupNapl.Text)

                racun.BtnDelArt.PerformClick()

                Assert.Equal({"Brisanje stavke", "Brisanje stavke"}, Seen)
                ' Yes removes the selected middle row, leaving 80 + 100 = 180.
                Assert.Equal({"Čaj/kom|80|1|Ђ|80", "Limun/kom|25|4|Ђ|100"}, Rows(racun))
                Assert.Equal("180,00", racun.TxtUkupNapl.Text)
            End Sub)
    End Sub

End Class
