Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on a UI thread of its own, as the program runs them, against the fiscal
''' processor stand-in, and answers the modal windows (message boxes, dialogs) that they open.
''' </summary>
Public Module Gui

    ''' <summary>
    ''' The stand-in's port: PFR_TEST_PORT, else 7090.
    ''' </summary>
    Public ReadOnly PfrPort As Integer = CInt(If(Environment.GetEnvironmentVariable("PFR_TEST_PORT"), "7090"))
    Public ReadOnly PfrAddress As String = "http://127.0.0.1:" & PfrPort & "/"
    ''' <summary>
    ''' Captions of the modal windows answered in this test, in order; "!" marks an unexpected one.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private Pfr As Process

    ''' <summary>
    ''' Answers the next modal window with this result, one result per window.
    ''' </summary>
    Public Sub Answer(ParamArray results() As DialogResult)
        For Each result As DialogResult In results
            Answers.Enqueue(Sub(form) form.DialogResult = result)
        Next
    End Sub

    ''' <summary>
    ''' Lets the next modal window be handled by the test (it closes it by setting DialogResult).
    ''' </summary>
    Public Sub Answer(handler As Action(Of Form))
        Answers.Enqueue(handler)
    End Sub

    Public Sub Run(body As Action)
        Prepare()
        Seen.Clear()
        Answers.Clear()
        Answered.Clear()
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf AnswerModal
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    timer.Dispose()
                    For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                        form.Dispose()
                    Next
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.DoesNotContain(Seen, Function(caption) caption.StartsWith("!"))
        Assert.Empty(Answers)
    End Sub

    Private Sub AnswerModal(sender As Object, e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If form.Modal AndAlso form.Visible AndAlso Answered.Add(form) Then
                If Answers.Count = 0 Then
                    Seen.Add("!" & form.Text)
                    form.DialogResult = DialogResult.Cancel
                Else
                    Seen.Add(form.Text)
                    Answers.Dequeue()(form)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the UI thread handle what is waiting (events, answers to modal windows).
    ''' </summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>
    ''' Starts the program's main window as Sub Main does and clicks "Izdavanje računa"; the
    ''' demo-mode notice is answered with OK.
    ''' </summary>
    Public Function OpenInvoiceWindow() As ManualniRacun
        Dim main As Main = KasaMiddle.My.MyProject.Forms.Main
        main.ClientTableUpdated = True
        main.Show()
        Answer(DialogResult.OK)
        main.BtnIzdavanje.PerformClick()
        Pump()
        Return Application.OpenForms.OfType(Of ManualniRacun).Last()
    End Function

    ''' <summary>
    ''' The invoice window with only the demo notice answered, and that notice left out of Seen,
    ''' so Seen holds what the test does next.
    ''' </summary>
    Public Function OpenInvoiceWindowPastNotice() As ManualniRacun
        Dim racun As ManualniRacun = OpenInvoiceWindow()
        Assert.Equal(1, Seen.Count)
        Assert.DoesNotContain(Seen, Function(caption) caption.StartsWith("!"))
        Seen.Clear()
        Return racun
    End Function

    ''' <summary>
    ''' Types one key into a control, as its KeyPress handlers see it.
    ''' </summary>
    Public Sub Press(control As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>
    ''' A private field of the program's object, e.g. the request that ManualniRacun.SetReq builds.
    ''' </summary>
    Public Function Field(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    Public Sub DoubleClick(control As Control)
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)})
    End Sub

    ''' <summary>
    ''' Once per test run: settings from the ini beside the tests, a new database, and the fiscal
    ''' processor stand-in with new counters.
    ''' </summary>
    Private Sub Prepare()
        AppSettings.LoadSettings()
        AppSettings.EsdcLink = PfrAddress
        If Pfr IsNot Nothing Then Return
        If File.Exists(Database.DbPath) Then File.Delete(Database.DbPath)
        Database.EnsureSchema()
        Dim state As String = Path.GetTempFileName()
        File.Delete(state)
        Pfr = Process.Start(New ProcessStartInfo("mono", $"""{PfrExe()}"" {PfrPort} ""{state}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Pfr.BeginOutputReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() If Not Pfr.HasExited Then Pfr.Kill()
        For i As Integer = 1 To 100
            If VatRates.ActiveLabels(PfrAddress).Count > 0 Then Return
            Thread.Sleep(100)
        Next
        Throw New InvalidOperationException("The fiscal processor stand-in did not start.")
    End Sub

    Private Function PfrExe() As String
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(folder.FullName, "stubs", "Pfr"))
            folder = folder.Parent
        End While
        Return Path.Combine(folder.FullName, "stubs", "Pfr", "bin", "Debug", "net48", "Pfr.exe")
    End Function

End Module
