Imports System.Globalization
Imports Mono.Data.Sqlite
Imports Newtonsoft.Json

''' <summary>
''' Lists the journal of signed invoices (table Racuni), newest first. Where AllowTransfer is
''' set, "Preuzmi račun" or a double-click closes it with DialogResult.Yes and the chosen
''' invoice's values; "Zatvori" closes it with DialogResult.Cancel.
''' </summary>
Public Class DataForm

    Public AllowTransfer As Boolean
    Public InvoiceType As String
    Public InvoiceIssueDate As DateTime
    Public InvoiceNumber As String
    Public InvoiceSum As Double
    Public SentInvoice As RacunModel

    Private Sub DataForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Translate("Izbor računa")
        ColBroj.HeaderText = Translate("PFR broj računa")
        ColOznaka.HeaderText = Translate("Tip")
        ColVreme.HeaderText = Translate("PFR vreme")
        ColIznos.HeaderText = Translate("Ukupno")
        BtnPreuzmi.Text = Translate("Preuzmi račun")
        BtnZatvori.Text = Translate("Zatvori")

        BackColor = AppSettings.MainBackgrColor
        ForeColor = AppSettings.MainForeColor
        GridRacuni.BackgroundColor = AppSettings.WorkPanelColor
        For Each btn As Button In {BtnPreuzmi, BtnZatvori}
            btn.BackColor = AppSettings.ButtonBackColor
            btn.FlatAppearance.MouseOverBackColor = AppSettings.ButtonMouseOverBackColor
        Next
        BtnPreuzmi.Visible = AllowTransfer

        LoadInvoices()
    End Sub

    ''' <summary>
    ''' Fills the grid from the journal; each row keeps its request JSON in Tag.
    ''' </summary>
    Private Sub LoadInvoices()
        GridRacuni.Rows.Clear()
        Using connection As SqliteConnection = Database.OpenConnection(),
              command As New SqliteCommand("SELECT BrojRacuna, Oznaka, PfrVreme, Iznos, Zahtev FROM Racuni ORDER BY Id DESC", connection),
              reader As SqliteDataReader = command.ExecuteReader()
            While reader.Read()
                ' PfrVreme is the processor's ISO 8601 time with offset; it is shown in local time.
                Dim pfrTime As DateTime = DateTime.Parse(reader.GetString(2), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                Dim index As Integer = GridRacuni.Rows.Add(reader.GetString(0), reader.GetString(1), pfrTime, reader.GetDouble(3))
                GridRacuni.Rows(index).Tag = reader.GetString(4)
            End While
        End Using
    End Sub

    Private Sub BtnPreuzmi_Click(sender As Object, e As EventArgs) Handles BtnPreuzmi.Click
        Transfer()
    End Sub

    Private Sub GridRacuni_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridRacuni.CellDoubleClick
        If e.RowIndex >= 0 Then Transfer()
    End Sub

    ''' <summary>
    ''' Hands the selected row's values back and closes with DialogResult.Yes.
    ''' </summary>
    Private Sub Transfer()
        If Not AllowTransfer OrElse GridRacuni.CurrentRow Is Nothing Then Return
        Dim row As DataGridViewRow = GridRacuni.CurrentRow
        InvoiceNumber = CStr(row.Cells(0).Value)
        InvoiceType = CStr(row.Cells(1).Value)
        InvoiceIssueDate = CDate(row.Cells(2).Value)
        InvoiceSum = CDbl(row.Cells(3).Value)
        SentInvoice = JsonConvert.DeserializeObject(Of RacunModel)(CStr(row.Tag))
        DialogResult = DialogResult.Yes
    End Sub

End Class
