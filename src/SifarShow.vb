Imports System.Globalization

''' <summary>
''' The article catalogue (table Sifar): lists the articles, adds and changes them, and hands a
''' picked one to the invoice window.
''' </summary>
Public Class SifarShow

    Public Par As ManualniRacun
    Public Tarifs As List(Of String)
    Public FromMan As Boolean

    Private Sub SifarShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppSettings.MaximizedWindows Then
            WindowState = FormWindowState.Maximized
        Else
            ScreenSetup.Initialize(Me, 0.6D, 0.6D)
        End If
        SetColors()
        Text = Translate("Artikli")
        BarCodeLabel.Text = Translate("Bar-kod:")
        UnitNameLabel.Text = Translate("Jedinica mere:")
        ArticleNameLabel.Text = Translate("Naziv artikla:")
        UnitPriceLabel.Text = Translate("Jedinična cena:")
        TaxLabel.Text = Translate("Poreske oznake:")
        BtnDodaj.Text = Translate("Dodaj artikal")
        BtnIzmeni.Text = Translate("Sačuvaj izmene")
        BtnPreuzmi.Text = Translate("Preuzmi")
        BtnZatvori.Text = Translate("Zatvori")
        BtnPreuzmi.Visible = FromMan
        If Tarifs IsNot Nothing Then ListLabels.Items.AddRange(Tarifs.ToArray())

        SifarTableAdapter.Fill(MidlDatabaseDataSet.Sifar)
        ' Only the designer's columns: the Id stays out of the grid.
        GridSifar.AutoGenerateColumns = False
        GridSifar.DataSource = SifarBindingSource
        ColBarkod.HeaderText = Translate("Bar-kod")
        ColNaziv.HeaderText = Translate("Naziv")
        ColJmere.HeaderText = Translate("Jedinica mere")
        ColJcena.HeaderText = Translate("Jedinična cena")
        ColOznake.HeaderText = Translate("Poreske oznake")
        ShowCurrent()
    End Sub

    Private Sub SetColors()
        BackColor = MainBackgrColor
        ForeColor = MainForeColor
        ListLabels.BackColor = WorkPanelColor
        ListLabels.ForeColor = MainBackgrColor
        For Each button As Button In {BtnBrisiOzn, BtnDodaj, BtnIzmeni, BtnPreuzmi, BtnZatvori}
            button.BackColor = ButtonBackColor
            button.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        Next
    End Sub

    ''' <summary>
    ''' The entry fields show the selected article, so it can be changed there.
    ''' </summary>
    Private Sub ShowCurrent()
        Dim current As DataRowView = SifarBindingSource.Current
        If current Is Nothing Then Return
        TxtBarkod.Text = Value(current, "Barkod")
        TxtNaziv.Text = Value(current, "Naziv")
        TxtJmere.Text = Value(current, "Jmere")
        TxtJcena.Text = If(IsDBNull(current("Jcena")), "", CDbl(current("Jcena")).ToString("0.00"))
        TxtLabels.Text = Value(current, "Oznake")
    End Sub

    Private Shared Function Value(row As DataRowView, column As String) As String
        Return If(IsDBNull(row(column)), "", CStr(row(column)))
    End Function

    Private Sub GridSifar_SelectionChanged(sender As Object, e As EventArgs) Handles GridSifar.SelectionChanged
        ShowCurrent()
    End Sub

    ''' <summary>
    ''' Copies the entry fields into the row; False (and a message) when the name or price is missing.
    ''' Both "," and "." are taken as the decimal separator of the price.
    ''' </summary>
    Private Function ReadFields(row As DataRow) As Boolean
        Dim price As Double
        If TxtNaziv.Text.Trim() = "" OrElse
           Not Double.TryParse(TxtJcena.Text.Trim().Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, price) Then
            TransMessageBox.Show("Unesite naziv i ispravnu jediničnu cenu artikla.", "Artikli", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        row("Barkod") = TxtBarkod.Text.Trim()
        row("Naziv") = TxtNaziv.Text.Trim()
        row("Jmere") = TxtJmere.Text.Trim()
        row("Jcena") = price
        row("Oznake") = TxtLabels.Text
        Return True
    End Function

    ''' <summary>
    ''' Writes the changes to the database, reads the catalogue again and selects the article with
    ''' this Id (Nothing: the newest article).
    ''' </summary>
    Private Sub SaveAndReload(id As Object)
        SifarTableAdapter.Update(MidlDatabaseDataSet.Sifar)
        SifarTableAdapter.Fill(MidlDatabaseDataSet.Sifar)
        If id Is Nothing Then id = MidlDatabaseDataSet.Sifar.Compute("MAX(Id)", "")
        SifarBindingSource.Position = SifarBindingSource.Find("Id", id)
        ShowCurrent()
    End Sub

    Private Sub BtnDodaj_Click(sender As Object, e As EventArgs) Handles BtnDodaj.Click
        Dim row As DataRow = MidlDatabaseDataSet.Sifar.NewRow()
        If ReadFields(row) Then
            MidlDatabaseDataSet.Sifar.Rows.Add(row)
            SaveAndReload(Nothing)
        End If
    End Sub

    Private Sub BtnIzmeni_Click(sender As Object, e As EventArgs) Handles BtnIzmeni.Click
        Dim current As DataRowView = SifarBindingSource.Current
        If current Is Nothing Then Return
        If ReadFields(current.Row) Then SaveAndReload(current("Id"))
    End Sub

    ''' <summary>
    ''' Adds the label (the part before "-") of the double-clicked tax rate unless it is there.
    ''' </summary>
    Private Sub ListLabels_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListLabels.MouseDoubleClick
        If ListLabels.SelectedItem Is Nothing Then Return
        Dim label As String = ListLabels.SelectedItem.ToString().Split("-"c)(0)
        If Not TxtLabels.Text.Contains(label) Then TxtLabels.Text &= label
    End Sub

    Private Sub BtnBrisiOzn_Click(sender As Object, e As EventArgs) Handles BtnBrisiOzn.Click
        TxtLabels.Clear()
    End Sub

    ''' <summary>
    ''' Hands the selected article to the invoice window's entry fields and closes.
    ''' </summary>
    Private Sub PickArticle()
        Dim current As DataRowView = SifarBindingSource.Current
        If current Is Nothing OrElse Not FromMan Then Return
        Par.AddArtFromList(Value(current, "Barkod"), Value(current, "Naziv"), Value(current, "Jmere"),
                           If(IsDBNull(current("Jcena")), 0, CDbl(current("Jcena"))), Value(current, "Oznake"))
        Close()
    End Sub

    Private Sub GridSifar_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridSifar.CellDoubleClick
        If e.RowIndex >= 0 Then PickArticle()
    End Sub

    Private Sub BtnPreuzmi_Click(sender As Object, e As EventArgs) Handles BtnPreuzmi.Click
        PickArticle()
    End Sub

    Private Sub BtnZatvori_Click(sender As Object, e As EventArgs) Handles BtnZatvori.Click
        Close()
    End Sub

End Class
