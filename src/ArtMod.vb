''' <summary>
''' Dialog that edits one row of the invoice's article list: barcode, name, price, quantity and
''' tax labels. OK hands the edited values back; Cancel leaves the caller's values as they were.
''' </summary>
Public Class ArtMod

    Public Barcode As String
    Public Naziv As String
    Public Jcena As Double
    Public Quantity As Double
    Public Labels As String
    Public Tarifs As List(Of String)

    Private Sub ArtMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Translate("Modifikacija unetog proizvoda")
        BarCodeLabel.Text = Translate("Bar-kod:")
        NameLabel.Text = Translate("Naziv artikla:")
        PriceLabel.Text = Translate("Jedinična cena:")
        QuantityLabel.Text = Translate("Količina:")
        TaxLabel.Text = Translate("Poreske oznake:")
        BtnOK.Text = Translate("U redu")
        BtnCancel.Text = Translate("Odustani")

        BackColor = AppSettings.MainBackgrColor
        ForeColor = AppSettings.MainForeColor
        ListLabels.BackColor = AppSettings.WorkPanelColor
        ListLabels.ForeColor = AppSettings.MainBackgrColor
        For Each btn As Button In {BtnDodajOzn, BtnBrisiOzn, BtnOK, BtnCancel}
            btn.BackColor = AppSettings.ButtonBackColor
            btn.FlatAppearance.MouseOverBackColor = AppSettings.ButtonMouseOverBackColor
        Next

        TxtBarkod.Text = Barcode
        TxtNaziv.Text = Naziv
        TxtJcena.Text = Jcena.ToString()
        TxtKol.Text = Quantity.ToString()
        TxtLabels.Text = Labels
        If Tarifs IsNot Nothing AndAlso Tarifs.Count > 0 Then
            ListLabels.Items.AddRange(Tarifs.ToArray())
            ListLabels.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnDodajOzn_Click(sender As Object, e As EventArgs) Handles BtnDodajOzn.Click
        AddTaxLabel()
    End Sub

    Private Sub BtnBrisiOzn_Click(sender As Object, e As EventArgs) Handles BtnBrisiOzn.Click
        TxtLabels.Clear()
    End Sub

    ''' <summary>
    ''' Double-click replaces the labels with the selected one, as in the invoice window.
    ''' </summary>
    Private Sub ListLabels_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListLabels.MouseDoubleClick
        TxtLabels.Clear()
        AddTaxLabel()
    End Sub

    ''' <summary>
    ''' Appends the label of the selected entry ("Ђ-20%" gives "Ђ") unless it is already there.
    ''' </summary>
    Private Sub AddTaxLabel()
        If ListLabels.SelectedIndex = -1 Then Return
        Dim label As String = ListLabels.SelectedItem.ToString().Split("-"c)(0)
        If Not TxtLabels.Text.Contains(label) Then TxtLabels.Text &= label
    End Sub

    ''' <summary>
    ''' Price and quantity are read in the current culture; an empty, invalid or zero value turns
    ''' its box pink and keeps the dialog open.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Dim price As Double
        Dim qty As Double
        Dim valid As Boolean = True
        If Not Double.TryParse(TxtJcena.Text, price) OrElse price = 0 Then
            TxtJcena.BackColor = Color.Pink
            valid = False
        End If
        If Not Double.TryParse(TxtKol.Text, qty) OrElse qty = 0 Then
            TxtKol.BackColor = Color.Pink
            valid = False
        End If
        If Not valid Then Return

        ' An empty barcode goes back as Nothing, like a row added without one.
        Barcode = If(TxtBarkod.Text = "", Nothing, TxtBarkod.Text)
        Naziv = TxtNaziv.Text
        Jcena = price
        Quantity = qty
        Labels = TxtLabels.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub TxtJcena_TextChanged(sender As Object, e As EventArgs) Handles TxtJcena.TextChanged
        TxtJcena.BackColor = Color.White
    End Sub

    Private Sub TxtKol_TextChanged(sender As Object, e As EventArgs) Handles TxtKol.TextChanged
        TxtKol.BackColor = Color.White
    End Sub

End Class
