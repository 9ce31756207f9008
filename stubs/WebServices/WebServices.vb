' Stand-in for the outside web services that ZalreMex and the desktop program call (mail,
' password reset, company upload, the data and mastersync hosts, web sync, single-series
' invoice numbers, GSTIN search, e-way bills, e-invoices, SMS, WhatsApp, QR pairing and the Razorpay and
' Cashfree payment links; settings point each host at this server). Every POST, and every GET
' that sends a message, is stored under its path, with its fields and files; every other GET
' answers from what is stored. Run: mono WebServices.exe [port] [dataFolder]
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
        ' An SMS provider's push.json and the WhatsApp send address take the message in the query.
        Dim sends As Boolean = path.EndsWith("/push.json") OrElse path.EndsWith("/send")
        If req.HttpMethod = "GET" AndAlso Not sends Then
            If path.EndsWith("/mastersync") Then
                reply(context, 200, masterSync(path, req.QueryString))
            ElseIf path.Contains("/invoices/") Then
                reply(context, 200, invoice(path))
            ElseIf path.EndsWith("/voucherserieslist") Then
                ' The company's series, the last registered of each voucher type (registerserial's is the sales series).
                Dim key As New Specialized.NameValueCollection From {{"company_key", req.QueryString("company_key")}}
                Dim series = find(path.Replace("/voucherserieslist", "/registerserial"), key).Concat(find(path.Replace("/voucherserieslist", "/registerserialnew"), key)).
                    Select(Function(r) New JObject From {{"v_type", If(r.Value(Of String)("v_type"), "Sales")}, {"invoiceSr", r("series")}, {"invoiceSrNo", r("col_sr_no")}})
                reply(context, 200, New JObject From {{"error", False}, {"data", New JArray(series.GroupBy(Function(r) r.Value(Of String)("v_type")).Select(Function(g) g.Last()))}})
            Else
                reply(context, 200, New JObject From {{"error", False}, {"data", New JArray(find(path, req.QueryString))}})
            End If
            Return
        End If
        Dim record = If(sends, New JObject, readRecord(req))
        For Each key As String In req.QueryString.Keys
            If key IsNot Nothing AndAlso record(key) Is Nothing Then record(key) = req.QueryString(key)
        Next
        Dim link As String = "http://" & req.Url.Authority & "/pay/"
        If path.EndsWith("/resetcompanypassword") Then
            record("password") = Guid.NewGuid().ToString("N").Substring(0, 8)
            add(path, record)
            reply(context, 200, New JObject From {{"error", False}, {"data", record("password")}})
        ElseIf path.EndsWith("/invoices") Then
            ' Razorpay: a new invoice, issued and unpaid, for the total of its line items in paise.
            record("id") = "inv_" & Guid.NewGuid().ToString("N").Substring(0, 14)
            record("short_url") = link & record.Value(Of String)("id")
            record("status") = "issued"
            record("amount") = record("line_items").Sum(Function(i) i.Value(Of Long)("amount") * i.Value(Of Long)("quantity"))
            record("payment_id") = JValue.CreateNull()
            record("paid_at") = JValue.CreateNull()
            add(path, record)
            reply(context, 200, record)
        ElseIf path.EndsWith("/order/create") Then
            ' Cashfree: a new order, unpaid, with its payment link.
            record("paymentLink") = link & record.Value(Of String)("orderId")
            add(path, record)
            reply(context, 200, New JObject From {{"status", "OK"}, {"paymentLink", record("paymentLink")}})
        ElseIf path.EndsWith("/order/info") Then
            Dim order = findOne(path.Replace("/order/info", "/order/create"), "orderId", record.Value(Of String)("orderId"))
            reply(context, 200, If(order Is Nothing, New JObject From {{"status", "ERROR"}, {"reason", "Order not found"}},
                New JObject From {{"status", "OK"}, {"details", New JObject From {{"orderStatus", If(paidBy(order.Value(Of String)("orderId")) Is Nothing, "ACTIVE", "PAID")}, {"orderAmount", order("orderAmount")}}}}))
        ElseIf path.EndsWith("/ewaybillapi") Then
            ' A new e-way bill for the document sent: valid one day per 200 km, to the end of the day after.
            Dim made As Date = Now
            Dim days As Integer = Math.Max(1, CInt(Math.Ceiling(record.SelectToken("data.transDistance").Value(Of Integer)() / 200)))
            record("username") = req.Headers("username")
            record("gstin") = req.Headers("gstin")
            record("ewayBillNo") = (DateTimeOffset.UtcNow.ToUnixTimeMilliseconds() Mod 1000000000000L).ToString("D12")
            record("ewayBillDate") = made.ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)
            record("validUpto") = made.Date.AddDays(days + 1).AddSeconds(-1).ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)
            add(path, record)
            reply(context, 200, eWayBill(record))
        ElseIf path.EndsWith("/getewaybillbyewbno") Then
            reply(context, 200, eWayBill(findOne(path.Replace("/getewaybillbyewbno", "/ewaybillapi"), "ewayBillNo", record.Value(Of String)("ewbNo"))))
        ElseIf path.EndsWith("/einvoiceapi") Then
            ' A new e-invoice for the document sent: acknowledged now; its IRN is the hash of the seller's
            ' GSTIN, the document's year, type and number; its signed QR code carries the invoice's figures.
            Dim doc = CType(record("data"), JObject)
            record("username") = req.Headers("username")
            record("gstin") = req.Headers("gstin")
            record("e_invoice_ack_no") = (DateTimeOffset.UtcNow.ToUnixTimeMilliseconds() Mod 1000000000000000L).ToString("D15")
            record("e_invoice_ack_date") = Now.ToString("yyyy-MM-dd HH:mm:ss")
            record("e_invoice_irn") = BitConverter.ToString(hash(doc.Value(Of String)("fromGstin") & doc.Value(Of String)("docDate").Split("/"c).Last() & doc.Value(Of String)("docType") & doc.Value(Of String)("docNo"))).Replace("-", "").ToLower()
            record("e_invoice_signed_invoice") = signed(doc)
            record("e_invoice_signed_qrcode") = signed(New JObject From {{"SellerGstin", doc("fromGstin")}, {"BuyerGstin", doc("toGstin")}, {"DocNo", doc("docNo")}, {"DocDt", doc("docDate")},
                {"TotInvVal", doc("totInvValue")}, {"ItemCnt", doc("itemList").Count()}, {"Irn", record("e_invoice_irn")}, {"IrnDt", record("e_invoice_ack_date")}})
            add(path, record)
            Dim body As New JObject From {{"success", True}, {"result", New JObject(record.Properties().Where(Function(f) f.Name.StartsWith("e_invoice_")))}}
            reply(context, 200, New JObject From {{"statusCode", "200"}, {"body", body.ToString(Formatting.None)}})
        ElseIf path.EndsWith("/addqrcode") Then
            ' The code a mobile device scans to pair with the company sent.
            record("qr_code") = Guid.NewGuid().ToString("N")
            add(path, record)
            reply(context, 200, New JObject From {{"error", False}, {"qr_code", record("qr_code")}})
        ElseIf path.EndsWith("/manageinsertserial") Then
            ' The company's next invoice number: the last number it registered, plus those given since.
            Dim registered = findOne(path.Replace("/manageinsertserial", "/registerserial"), "company_key", record.Value(Of String)("company_key"))
            Dim given = find(path, New Specialized.NameValueCollection From {{"company_key", record.Value(Of String)("company_key")}, {"timestamp", registered?.Value(Of String)("server_timestamp")}}).Count
            add(path, record)
            reply(context, 200, New JObject From {{"error", False}, {"serial", registered?.Value(Of String)("series") & (CLng(Val(registered?.Value(Of String)("col_sr_no"))) + given + 1)}})
        ElseIf path.EndsWith("/createcompanybase") Then
            ' A company made on the web: its base tables become its first records for mastersync.
            add(path, record)
            For Each table In record.Properties().Where(Function(t) TypeOf t.Value Is JArray).ToList()
                For Each row As JObject In table.Value.ToList()
                    Dim copy = CType(row.DeepClone(), JObject)
                    copy("action_status") = "1"
                    copy("company_key") = record("company_key")
                    add(path.Replace("/createcompanybase", "/mastersync/" & If(table.Name = "groups", "groupss", table.Name)), copy)
                Next
            Next
            reply(context, 200, New JObject From {{"error", False}, {"message", "sucess"}})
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

    ' A Razorpay invoice as stored, paid once a test has posted its id to /test/pay.
    Private Function invoice(path As String) As JObject
        Dim id As String = path.Substring(path.LastIndexOf("/") + 1)
        Dim found = findOne(path.Substring(0, path.LastIndexOf("/")), "id", id)
        If found Is Nothing Then Return New JObject From {{"error", New JObject From {{"code", "BAD_REQUEST_ERROR"}, {"description", "The id provided does not exist"}}}}
        Dim paid = paidBy(id)
        If paid IsNot Nothing Then
            found = CType(found.DeepClone(), JObject)
            found("status") = "paid"
            found("payment_id") = "pay_" & paid.Value(Of String)("server_timestamp")
            found("paid_at") = paid("server_timestamp")
        End If
        Return found
    End Function

    ' Only a test's own call marks a payment link paid: a POST of {"id": ...} to /test/pay.
    Private Function paidBy(id As String) As JObject
        Return findOne("/test/pay", "id", id)
    End Function

    ' The e-way bill service's answer: the bill as a JSON string in "body".
    Private Function eWayBill(bill As JObject) As JObject
        Dim body = If(bill Is Nothing, New JObject From {{"success", False}, {"message", "E-way bill not found"}},
            New JObject From {{"success", True}, {"result", New JObject From {{"ewayBillNo", bill("ewayBillNo")}, {"ewayBillDate", bill("ewayBillDate")}, {"validUpto", bill("validUpto")}}}})
        Return New JObject From {{"statusCode", "200"}, {"body", body.ToString(Formatting.None)}}
    End Function

    Private Function hash(content As String) As Byte()
        Using sha = System.Security.Cryptography.SHA256.Create()
            Return sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(content))
        End Using
    End Function

    ' A signed text as the e-invoice service gives it: the content, then the hash that signs it.
    Private Function signed(content As JObject) As String
        Dim json As String = content.ToString(Formatting.None)
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(json)) & "." & Convert.ToBase64String(hash(json))
    End Function

    Private Function findOne(path As String, key As String, value As String) As JObject
        Return find(path, New Specialized.NameValueCollection From {{key, value}}).LastOrDefault()
    End Function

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
