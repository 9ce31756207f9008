' Stand-in for the outside web services that ZalreMex and the desktop program call (mail,
' password reset, company upload, the data and mastersync hosts, and the other hosts that a
' setting points at this server). Every POST is stored under its path, with its fields and
' files; every GET answers from what is stored. Run: mono WebServices.exe [port] [dataFolder]
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module WebServices
    ReadOnly store As New Dictionary(Of String, List(Of JObject))
    Dim dataFolder As String
    Dim lastStamp As Long

    ' The tables that mastersync sends, in the order of the sync.
    ReadOnly masterSections() As String = {"company", "settings", "settings2", "passwords", "devices", "groupss", "account_detail", "tax", "tax_group",
        "units_measure", "item_category", "item_subcategory", "warehouse", "item_measure", "service", "stock", "po_so_vouchers", "po_so_item", "po_so_tax",
        "vouchers", "vouchers_all", "voucher_tax", "combined_vouchers", "sales", "purchases", "service_sales", "bill", "bill_receipt_payment",
        "dispatch_details", "reference_docs"}

    Sub Main(args() As String)
        Dim port As String = If(args.Length > 0, args(0), "3046")
        dataFolder = Path.GetFullPath(If(args.Length > 1, args(1), "webservices-data"))
        Directory.CreateDirectory(dataFolder)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & port & "/, data in " & dataFolder)
        While True
            Dim context = listener.GetContext()
            Try
                answer(context)
            Catch ex As Exception
                reply(context, 500, New JObject From {{"error", True}, {"message", ex.Message}})
            End Try
        End While
    End Sub

    Private Sub answer(context As HttpListenerContext)
        Dim req = context.Request
        Dim path As String = req.Url.AbsolutePath.TrimEnd("/"c).ToLower()
        If req.HttpMethod = "GET" Then
            If path.EndsWith("/mastersync") Then
                reply(context, 200, masterSync(path, req.QueryString))
            Else
                reply(context, 200, New JObject From {{"error", False}, {"data", New JArray(find(path, req.QueryString))}})
            End If
            Return
        End If
        Dim record = readRecord(req)
        For Each key As String In req.QueryString.Keys
            If key IsNot Nothing AndAlso record(key) Is Nothing Then record(key) = req.QueryString(key)
        Next
        If path.EndsWith("/resetcompanypassword") Then
            record("password") = Guid.NewGuid().ToString("N").Substring(0, 8)
            add(path, record)
            reply(context, 200, New JObject From {{"error", False}, {"data", record("password")}})
        Else
            Dim rows As JArray = If(TryCast(record("data"), JArray), New JArray(record))
            For Each row As JObject In rows
                For Each key As String In req.QueryString.Keys
                    If key IsNot Nothing AndAlso row(key) Is Nothing Then row(key) = req.QueryString(key)
                Next
                add(path, row)
            Next
            reply(context, 200, New JObject From {{"error", False}, {"message", "sucess"}, {"data", rows}})
        End If
    End Sub

    ' A JSON body, a form or a multipart body, as one record. Files are saved in the data folder.
    Private Function readRecord(req As HttpListenerRequest) As JObject
        Dim body As Byte()
        Using ms As New MemoryStream
            req.InputStream.CopyTo(ms)
            body = ms.ToArray()
        End Using
        Dim type As String = If(req.ContentType, "").ToLower()
        If type.StartsWith("multipart/") Then
            Dim record As New JObject
            Dim content As New StreamContent(New MemoryStream(body))
            content.Headers.TryAddWithoutValidation("Content-Type", req.ContentType)
            Dim parts = content.ReadAsMultipartAsync().Result
            For Each part In parts.Contents
                Dim name As String = part.Headers.ContentDisposition.Name.Trim(""""c)
                Dim fileName As String = part.Headers.ContentDisposition.FileName
                If fileName Is Nothing Then
                    record(name) = part.ReadAsStringAsync().Result
                Else
                    Dim saved As String = IO.Path.Combine(dataFolder, Now.Ticks & "_" & IO.Path.GetFileName(fileName.Trim(""""c).Replace("\", "/")))
                    File.WriteAllBytes(saved, part.ReadAsByteArrayAsync().Result)
                    record(name) = saved
                End If
            Next
            Return record
        End If
        Dim text As String = System.Text.Encoding.UTF8.GetString(body)
        If type.Contains("x-www-form-urlencoded") Then
            Dim record As New JObject
            Dim fields = Web.HttpUtility.ParseQueryString(text)
            For Each key As String In fields.Keys
                record(key) = fields(key)
            Next
            Return record
        End If
        If text.Trim() = "" Then Return New JObject
        Dim token = JToken.Parse(text)
        Return If(TryCast(token, JObject), New JObject From {{"data", token}})
    End Function

    Private Sub add(path As String, record As JObject)
        SyncLock store
            Dim stamp As Long = Math.Max(DateTimeOffset.UtcNow.ToUnixTimeSeconds(), lastStamp + 1)
            lastStamp = stamp
            record("server_timestamp") = stamp
            If Not store.ContainsKey(path) Then store(path) = New List(Of JObject)
            store(path).Add(record)
            File.AppendAllText(IO.Path.Combine(dataFolder, path.Trim("/"c).Replace("/", "_") & ".jsonl"), record.ToString(Formatting.None) & vbLf)
        End SyncLock
    End Sub

    ' The records stored under path whose fields equal the query's; "timestamp" keeps those stored after it.
    Private Function find(path As String, query As Specialized.NameValueCollection) As List(Of JObject)
        Dim since As Long = 0
        Long.TryParse(query("timestamp"), since)
        SyncLock store
            If Not store.ContainsKey(path) Then Return New List(Of JObject)
            Return store(path).Where(Function(r) r.Value(Of Long)("server_timestamp") > since AndAlso
                query.AllKeys.All(Function(k) k Is Nothing OrElse k = "timestamp" OrElse r.Value(Of String)(k) = query(k))).ToList()
        End SyncLock
    End Function

    ' Every table of the company, as posted to <path>/<table>, changed since the timestamp asked for.
    Private Function masterSync(path As String, query As Specialized.NameValueCollection) As JObject
        Dim response As New JObject From {{"timestamp", Math.Max(lastStamp, DateTimeOffset.UtcNow.ToUnixTimeSeconds()).ToString()}}
        For Each section In masterSections
            Dim rows As New JArray(find(path & "/" & section, query))
            response(section) = New JObject From {{"status", 200}, {"response", New JObject From {{"data", rows}}}}
        Next
        Return New JObject From {{"error", False}, {"response", response}}
    End Function

    Private Sub reply(context As HttpListenerContext, status As Integer, body As JObject)
        Dim buffer = Text.Encoding.UTF8.GetBytes(body.ToString(Formatting.None))
        context.Response.StatusCode = status
        context.Response.ContentType = "application/json"
        context.Response.ContentLength64 = buffer.Length
        context.Response.OutputStream.Write(buffer, 0, buffer.Length)
        context.Response.Close()
    End Sub
End Module
