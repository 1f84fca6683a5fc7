''' <summary>
''' The program's main window.
''' </summary>
Public Class Main

    Public CurrentClient As New Klijent
    Public ClientTableUpdated As Boolean = False

    ''' <summary>
    ''' Reads a setting's text as a Boolean ("True"/"1"/"Yes", "False"/"0"/"No"); anything else
    ''' gives the default.
    ''' </summary>
    Public Shared Function CheckIfStringValueIsTrue(value As String, defaultValue As Boolean) As Boolean
        Select Case If(value, "").Trim().ToLowerInvariant()
            Case "true", "1", "yes"
                Return True
            Case "false", "0", "no"
                Return False
        End Select
        Return defaultValue
    End Function

    ''' <summary>
    ''' The fiscal processor's address: V-PFR where the settings say virtual, else L-PFR.
    ''' </summary>
    Public Shared Function PfrLink() As String
        Return If(AppSettings.IsVirtual, AppSettings.VsdcData, AppSettings.EsdcLink)
    End Function

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Translate("KasaMiddle")
        BtnIzdavanje.Text = Translate("Izdavanje računa")
        BackColor = AppSettings.MainBackgrColor
        ForeColor = AppSettings.MainForeColor
        BtnIzdavanje.BackColor = AppSettings.ButtonBackColor
        BtnIzdavanje.FlatAppearance.MouseOverBackColor = AppSettings.ButtonMouseOverBackColor
    End Sub

    Private Sub BtnIzdavanje_Click(sender As Object, e As EventArgs) Handles BtnIzdavanje.Click
        Dim racun As New ManualniRacun With {
            .Par = Me,
            .IsVirtual = AppSettings.IsVirtual,
            .EsdcLink = AppSettings.EsdcLink,
            .VsdcData = AppSettings.VsdcData,
            .LabelHelper = ActiveLabels(PfrLink())
        }
        racun.AktLabel = String.Concat(racun.LabelHelper.Select(Function(label) label.Split("-"c)(0)))
        If CheckIfStringValueIsTrue(AppSettings.StoreCashierName, True) Then racun.TxtNazivRadnika.Text = AppSettings.CashierName
        racun.Show(Me)
    End Sub

    Public Function FromManualRac(Req As ReqToFisk) As Boolean
        Return False
    End Function

End Class
