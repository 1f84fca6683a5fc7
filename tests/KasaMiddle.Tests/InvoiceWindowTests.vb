''' <summary>
''' The invoice window opened from the main window, with the stand-in's tax labels.
''' </summary>
Public Class InvoiceWindowTests

    Private Shared Sub EnterArticle(racun As ManualniRacun, naziv As String, jmere As String, jcena As String, kol As String, labels As String)
        racun.TxtNaziv.Text = naziv
        racun.TxtJmere.Text = jmere
        racun.TxtJcena.Text = jcena
        racun.Txtkol.Text = kol
        racun.TxtLabels.Text = labels
    End Sub

    <Fact>
    Public Sub AddsAnArticleByHandAndTotalsTheReceipt()
        Run(Sub()
                Dim racun As ManualniRacun = OpenInvoiceWindow()
                Assert.Equal({"Ђ-20%", "Е-10%", "Г-0%", "А-0%"}, racun.ListLabels.Items.Cast(Of String)())

                EnterArticle(racun, "Hleb", "kom", "12,5", "3", "Ђ")
                racun.BtnAddArt.PerformClick()
                EnterArticle(racun, "Mleko", "l", "99,99", "1", "е")
                racun.BtnAddArt.PerformClick()

                Assert.Equal(2, racun.DataArtikla.Rows.Count)
                Dim row As DataGridViewRow = racun.DataArtikla.Rows(0)
                Assert.Equal("Hleb/kom", row.Cells(1).Value)
                Assert.Equal(37.5, CDbl(row.Cells(5).Value))
                Assert.Equal("Е", racun.DataArtikla.Rows(1).Cells(4).Value)
                Assert.Equal("137,49", racun.TxtUkupNapl.Text)
                Assert.Equal("", racun.TxtNaziv.Text)
                Assert.Equal("1", racun.Txtkol.Text)
            End Sub)
    End Sub

End Class
