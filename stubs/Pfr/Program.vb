' Stand-in for the fiscal processor (L-PFR/V-PFR), a device that can't be had here.
' It is NOT the real fiscal processor: it signs nothing, it only answers in the same shape.
'
' Run:   mono Pfr.exe [PORT] [STATEFILE]
'   PORT       listens on http://127.0.0.1:PORT/ only (default 7070).
'   STATEFILE  where the invoice counters are kept across restarts. Taken from the second
'              argument, else from the environment variable PFR_STATE, else pfr-state.json
'              beside the exe. Delete it to start counting from zero.
' Config:      pfr.json beside the exe (tax categories and business data).
' Answers:     GET /api/v3/status, POST /api/v3/invoices; 400 {"message":...} for a refused
'              request, 404 for any other path. One log line per request on stdout.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports QRCoder

Module Program
    ' First letter of the counter extension by invoice type (Normal, ProForma, Copy, Training,
    ' Advance), second by transaction type (Sale, Refund).
    ReadOnly TypeLetters As String() = {"П", "Р", "К", "О", "А"}
    ReadOnly TypeNames As String() = {"Normal", "ProForma", "Copy", "Training", "Advance"}
    ReadOnly TransLetters As String() = {"П", "Р"}
    ReadOnly TransNames As String() = {"Sale", "Refund"}
    ReadOnly Utf8 As New UTF8Encoding(False)
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Dim Config As JObject
    Dim State As JObject ' {"total": M, "counts": {"ПП": N, ...}}
    Dim StateFile As String

    Class Refused
        Inherits Exception
        Sub New(msg As String)
            MyBase.New(msg)
        End Sub
    End Class

    Function Main(args As String()) As Integer
        Console.OutputEncoding = Utf8
        Dim port As Integer = 7070
        If args.Length > 0 Then port = Integer.Parse(args(0), Inv)
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        StateFile = If(args.Length > 1, args(1), Environment.GetEnvironmentVariable("PFR_STATE"))
        If String.IsNullOrEmpty(StateFile) Then StateFile = Path.Combine(dir, "pfr-state.json")
        Config = ParseJson(File.ReadAllText(Path.Combine(dir, "pfr.json"), Utf8))
        If File.Exists(StateFile) Then
            State = ParseJson(File.ReadAllText(StateFile, Utf8))
        Else
            State = New JObject(New JProperty("total", 0), New JProperty("counts", New JObject()))
        End If

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port.ToString(Inv) & "/")
        listener.Start()
        Console.WriteLine("PFR stand-in listening on http://127.0.0.1:{0}/ (state {1}, total {2})", port, StateFile, State("total"))
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Handle(ctx)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.ToString())
                Try
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        Loop
    End Function

    ' Dates stay strings and numbers decimals, whatever the culture of the process.
    Function ParseJson(text As String) As JObject
        Dim reader As New JsonTextReader(New StringReader(text))
        reader.DateParseHandling = DateParseHandling.None
        reader.FloatParseHandling = FloatParseHandling.Decimal
        Dim tok As JToken = JToken.ReadFrom(reader)
        If tok.Type <> JTokenType.Object Then Throw New JsonReaderException("not a JSON object")
        Return CType(tok, JObject)
    End Function

    Sub Handle(ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim route As String = req.Url.AbsolutePath.TrimEnd("/"c).ToLowerInvariant()
        Dim code As Integer = 200
        Dim answer As JObject
        Dim note As String = ""
        If req.HttpMethod = "GET" AndAlso route = "/api/v3/status" Then
            ' The real fiscal processor's status carries more than the tax rates, for example its
            ' own time and identity; this stub answers with the configured tax categories alone,
            ' so a client reading other status fields gets nothing here.
            answer = New JObject(New JProperty("currentTaxRates",
                New JObject(New JProperty("taxCategories", Config("taxCategories").DeepClone()))))
        ElseIf req.HttpMethod = "POST" AndAlso route = "/api/v3/invoices" Then
            Dim body As String
            Using sr As New StreamReader(req.InputStream, Utf8)
                body = sr.ReadToEnd()
            End Using
            Try
                answer = Sign(body)
                note = answer.Value(Of String)("invoiceCounter") & " " & answer.Value(Of String)("invoiceNumber")
            Catch ex As Refused
                code = 400
                note = ex.Message
                answer = New JObject(New JProperty("message", ex.Message))
            End Try
        Else
            code = 404
            note = "no such path"
            answer = New JObject(New JProperty("message", "Not found: " & req.HttpMethod & " " & req.Url.AbsolutePath))
        End If
        Dim bytes As Byte() = Utf8.GetBytes(answer.ToString(Formatting.None))
        ctx.Response.StatusCode = code
        ctx.Response.ContentType = "application/json; charset=utf-8"
        ctx.Response.ContentEncoding = Utf8
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
        Console.WriteLine("{0} {1} {2} -> {3} {4}", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", Inv),
                          req.HttpMethod, req.Url.AbsolutePath, code, note)
    End Sub

    ' Reads an enum field sent as a number (0, 1, ...) or as its name ("Normal", "Sale", ...).
    Function EnumValue(r As JObject, field As String, names As String()) As Integer
        Dim t As JToken = r(field)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0
        Dim v As Integer
        If t.Type = JTokenType.String Then
            v = Array.FindIndex(names, Function(n) String.Equals(n, CStr(t), StringComparison.OrdinalIgnoreCase))
            If v < 0 AndAlso Not Integer.TryParse(CStr(t), NumberStyles.Integer, Inv, v) Then v = -1
        ElseIf t.Type = JTokenType.Integer Then
            v = CInt(t)
        Else
            v = -1
        End If
        If v < 0 OrElse v >= names.Length Then Throw New Refused("Invalid " & field & ": " & t.ToString(Formatting.None))
        Return v
    End Function

    Function Blank(t As JToken) As Boolean
        Return t Is Nothing OrElse t.Type = JTokenType.Null OrElse t.ToString().Trim() = ""
    End Function

    Function Sign(body As String) As JObject
        Dim r As JObject
        Try
            r = ParseJson(body)
        Catch ex As JsonException
            Throw New Refused("Invalid JSON: " & ex.Message)
        End Try
        Dim invType As Integer = EnumValue(r, "invoiceType", TypeNames)
        Dim transType As Integer = EnumValue(r, "transactionType", TransNames)
        Dim items As JArray = TryCast(r("items"), JArray)
        If items Is Nothing OrElse items.Count = 0 Then Throw New Refused("The invoice has no items")
        Dim payment As JArray = TryCast(r("payment"), JArray)
        If payment Is Nothing OrElse payment.Count = 0 Then Throw New Refused("The invoice has no payment")
        If (transType = 1 OrElse invType = 2) AndAlso (Blank(r("referentDocumentNumber")) OrElse Blank(r("referentDocumentDT"))) Then
            Throw New Refused("A refund or copy needs referentDocumentNumber and referentDocumentDT")
        End If

        ' Configured labels: label -> (category, rate).
        Dim rates As New Dictionary(Of String, JObject)
        Dim cats As New Dictionary(Of String, JObject)
        For Each cat As JObject In Config("taxCategories")
            For Each tr As JObject In cat("taxRates")
                rates(CStr(tr("label"))) = tr
                cats(CStr(tr("label"))) = cat
            Next
        Next

        ' Tax is included in the price. An item with several labels has its total split evenly
        ' among them; each label's tax is (sum of its shares) * rate / (100 + rate).
        Dim total As Decimal = 0
        Dim byLabel As New Dictionary(Of String, Decimal)
        Dim order As New List(Of String)
        For Each it As JToken In items
            Dim labels As JArray = TryCast(it("labels"), JArray)
            If labels Is Nothing OrElse labels.Count = 0 Then Throw New Refused("Item '" & CStr(it("name")) & "' has no tax label")
            Dim itemTotal As Decimal
            Try
                itemTotal = CDec(it("totalAmount"))
            Catch ex As Exception
                Throw New Refused("Item '" & CStr(it("name")) & "' has no valid totalAmount")
            End Try
            total += itemTotal
            For Each l As JToken In labels
                Dim lab As String = CStr(l)
                If Not rates.ContainsKey(lab) Then Throw New Refused("Label '" & lab & "' is not configured")
                If Not byLabel.ContainsKey(lab) Then byLabel(lab) = 0 : order.Add(lab)
                byLabel(lab) += itemTotal / labels.Count
            Next
        Next
        Dim taxItems As New JArray()
        For Each lab As String In order
            Dim rate As Decimal = CDec(rates(lab)("rate"))
            taxItems.Add(New JObject(
                New JProperty("label", lab),
                New JProperty("categoryName", cats(lab)("name")),
                New JProperty("categoryType", cats(lab)("categoryType")),
                New JProperty("rate", rate),
                New JProperty("amount", Math.Round(byLabel(lab) * rate / (100D + rate), 4, MidpointRounding.AwayFromZero))))
        Next

        ' Counters: N per type+transaction pair (keyed by its extension), M over all.
        Dim ext As String = TypeLetters(invType) & TransLetters(transType)
        Dim counts As JObject = CType(State("counts"), JObject)
        Dim n As Integer = If(counts(ext) Is Nothing, 0, CInt(counts(ext))) + 1
        Dim m As Integer = CInt(State("total")) + 1
        counts(ext) = n
        State("total") = m
        Dim tmp As String = StateFile & ".tmp"
        File.WriteAllText(tmp, State.ToString(), Utf8)
        If File.Exists(StateFile) Then File.Delete(StateFile)
        File.Move(tmp, StateFile)

        Dim invNo As String = CStr(Config("requestedBy")) & "-" & CStr(Config("signedBy")) & "-" & m.ToString(Inv)
        ' The verification data is only Base64 of the plain invoice number and total. The real
        ' processor's verification link carries signed, encrypted invoice data, so links and QR
        ' codes from this stub can't be checked against the tax authority's service.
        Dim vl As String = Convert.ToBase64String(Utf8.GetBytes(invNo & "|" & total.ToString(Inv)))
        Dim url As String = CStr(Config("verificationBase")) & Uri.EscapeDataString(vl)
        Dim png As Byte()
        Using gen As New QRCodeGenerator()
            Using data As QRCodeData = gen.CreateQrCode(url, QRCodeGenerator.ECCLevel.L)
                png = New PngByteQRCode(data).GetGraphic(3)
            End Using
        End Using

        Return New JObject(
            New JProperty("requestedBy", Config("requestedBy")),
            New JProperty("signedBy", Config("signedBy")),
            New JProperty("sdcDateTime", DateTime.Now.ToString("yyyy-MM-dd'T'HH:mm:ss.fffzzz", Inv)),
            New JProperty("invoiceCounter", n.ToString(Inv) & "/" & m.ToString(Inv) & " " & ext),
            New JProperty("invoiceCounterExtension", ext),
            New JProperty("invoiceNumber", invNo),
            New JProperty("totalAmount", total),
            New JProperty("taxItems", taxItems),
            New JProperty("verificationUrl", url),
            New JProperty("verificationQRCode", Convert.ToBase64String(png)),
            New JProperty("businessName", Config("businessName")),
            New JProperty("tin", Config("tin")),
            New JProperty("locationName", Config("locationName")),
            New JProperty("address", Config("address")),
            New JProperty("district", Config("district")))
    End Function
End Module
