''' <summary>
''' The clients (table Klijenti): lists them, adds one, and a choice closes the window with
''' DialogResult.Yes and SelectedClient.
''' </summary>
Public Class ClientsShow

    ''' <summary>
    ''' When this is False, the Izaberi button is hidden and ChooseClient returns at once, so the
    ''' window can only list and add clients.
    ''' </summary>
    Public FromMan As Boolean
    ''' <summary>
    ''' This is set only by ChooseClient. It stays Nothing when the window closes any other way.
    ''' </summary>
    Public SelectedClient As Klijent

    Private Sub ClientsShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The maximized setting wins. ScreenSetup sizes the window only when it is off.
        If AppSettings.MaximizedWindows Then
            WindowState = FormWindowState.Maximized
        Else
            ScreenSetup.Initialize(Me, 0.6D, 0.6D)
        End If
        BackColor = MainBackgrColor
        ForeColor = MainForeColor
        For Each button As Button In {BtnDodaj, BtnIzaberi, BtnZatvori}
            button.BackColor = ButtonBackColor
            button.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
        Next
        Text = Translate("Klijenti")
        NameLabel.Text = Translate("Naziv:")
        AddressLabel.Text = Translate("Adresa:")
        PibLabel.Text = Translate("PIB/JMBG:")
        MbrLabel.Text = Translate("MBR:")
        BtnDodaj.Text = Translate("Dodaj klijenta")
        BtnIzaberi.Text = Translate("Izaberi")
        BtnZatvori.Text = Translate("Zatvori")
        BtnIzaberi.Visible = FromMan
        LoadClients()
    End Sub

    ''' <summary>
    ''' Reads the clients into the grid and selects the added one (Nothing: the first). The list is
    ''' sorted by name, so the added client is found again by name and PIB.
    ''' </summary>
    Private Sub LoadClients(Optional added As Klijent = Nothing)
        Dim clients As List(Of Klijent) = ReadClients()
        ' FindIndex gives -1 when nothing matches, and the first match when two clients share the
        ' same name and PIB. For example, an added ("Ana", "123") that sorts third gives index 2.
        Dim selectIndex As Integer = If(added Is Nothing, 0, clients.FindIndex(Function(c) c.Naziv = added.Naziv AndAlso c.Pib = added.Pib))
        ' Binding the list builds the columns from Klijent's properties, so the headers are set
        ' again after every binding.
        GridClients.DataSource = clients
        GridClients.Columns("Naziv").HeaderText = Translate("Naziv")
        GridClients.Columns("Adresa").HeaderText = Translate("Adresa")
        GridClients.Columns("Pib").HeaderText = Translate("PIB/JMBG")
        GridClients.Columns("Mbr").HeaderText = Translate("MBR")
        ' This also covers an empty list, where index 0 is not below Count, so no cell is made
        ' current.
        If selectIndex >= 0 AndAlso selectIndex < clients.Count Then
            GridClients.CurrentCell = GridClients.Rows(selectIndex).Cells(0)
        End If
    End Sub

    Private Sub BtnDodaj_Click(sender As Object, e As EventArgs) Handles BtnDodaj.Click
        ' Only the name and PIB are required. Address and MBR may be left empty.
        If TxtNaziv.Text.Trim() = "" OrElse TxtPib.Text.Trim() = "" Then
            TransMessageBox.Show("Unesite naziv i PIB/JMBG klijenta.", "Klijenti", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim client As New Klijent With {
            .Naziv = TxtNaziv.Text.Trim(),
            .Adresa = TxtAdresa.Text.Trim(),
            .Pib = TxtPib.Text.Trim(),
            .Mbr = TxtMbr.Text.Trim()
        }
        AddClient(client)
        ' The boxes are cleared only after AddClient returns. If the insert throws, the typed
        ' values stay in the boxes.
        For Each box As TextBox In {TxtNaziv, TxtAdresa, TxtPib, TxtMbr}
            box.Clear()
        Next
        ' The list is read again so the new row shows up in its sorted place and is selected.
        LoadClients(client)
    End Sub

    Private Sub ChooseClient()
        If GridClients.CurrentRow Is Nothing OrElse Not FromMan Then Return
        ' DataBoundItem is the Klijent object from the list that ReadClients returned.
        SelectedClient = CType(GridClients.CurrentRow.DataBoundItem, Klijent)
        DialogResult = DialogResult.Yes
    End Sub

    Private Sub GridClients_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridClients.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then ChooseClient()
    End Sub

    Private Sub BtnIzaberi_Click(sender As Object, e As EventArgs) Handles BtnIzaberi.Click
        ChooseClient()
    End Sub

End Class
