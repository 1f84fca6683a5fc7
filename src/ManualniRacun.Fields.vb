' Holds the form's state, which field initializers set when each instance is created, plus a
' constructor that builds the controls and a disposal that frees them.
Imports System.Globalization
Imports System.IO

Partial Public Class ManualniRacun
    Inherits System.Windows.Forms.Form

    Public BrRac As Integer = 1
    ''' <summary>
    ''' Read once per form instance, so a later culture change is not picked up.
    ''' </summary>
    Private separator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Private Req As New ReqToFisk
    ''' <summary>
    ''' The invariant format keeps the slashes and colons literal under any culture, and the time is
    ''' the moment the form was created.
    ''' </summary>
    Friend RefDocPlaceholder As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
    Friend EsdcLink As String = ""
    Friend VsdcData As String = ""
    Friend IsVirtual As Boolean = False
    Private CurrentClient As New Klijent
    Private ExcludedControls As New HashSet(Of String) From {
    "TxtBrRac",
    "TxtNazivRadnika",
    "TxtBrKasa"
}

    ''' <summary>
    ''' Shared, so it is resolved once for all forms under the user's Documents folder.
    ''' </summary>
    Private Shared SavedInvoicesFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Saved Invoices")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes base disposal run even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
