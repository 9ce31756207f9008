Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' The record files through which users other than admin hand their new records to admin. Each
''' record is one JSON file, prefix_key.json, in the user's folder inside the company folder
''' (the company file's folder and name without extension), where deleteFile looks for it too.
''' Admin imports every user's files into the company file with startImport.
''' </summary>
Partial Module AppExportImport
    ''' <summary>
    ''' True while the timed import of frmAutoImportVouchers runs; startImport then shows no
    ''' message.
    ''' </summary>
    Public IsAutoImportVouchers As Boolean = False

    Private Function companyFolder() As String
        Return Path.Combine(Path.GetDirectoryName(originalFileName), Path.GetFileNameWithoutExtension(originalFileName))
    End Function

    Public Function createJson(ByVal obj As Object) As String
        Return JsonConvert.SerializeObject(obj)
    End Function

    ''' <summary>
    ''' Writes one record for admin to import, as prefix_uniqueKey.json in the current user's
    ''' folder. Without a key the time of writing makes the name unique. folder, companyName and
    ''' userName, when given, replace the company file's folder, its name and the current user.
    ''' Admin and web companies write no files.
    ''' </summary>
    Public Function writeToFile(ByVal json As String, ByVal prefix As String, Optional ByVal uniqueKey As String = "",
                                Optional ByVal folder As String = "", Optional ByVal companyName As String = "", Optional ByVal userName As String = "") As Boolean
        If AppUserPermissions.isAdmin OrElse isBKWebModeEnabled Then Return False
        Try
            Dim jsonPath As String = Path.Combine(If(folder = "", Path.GetDirectoryName(originalFileName), folder),
                                                  If(companyName = "", Path.GetFileNameWithoutExtension(originalFileName), companyName),
                                                  If(userName = "", currentUserName, userName))
            Directory.CreateDirectory(jsonPath)
            If uniqueKey = "" Then uniqueKey = Now.ToString("yyyyMMddHHmmssfff")
            File.WriteAllText(Path.Combine(jsonPath, prefix & "_" & uniqueKey & ".json"), json)
            Return True
        Catch ex As Exception
            Dim objLogFile As New LogFile()
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1503") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1503", AppExportImport_FormCode), "Operation Failed")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds a line to import_summary.txt in the company folder, which keeps what each import
    ''' could not bring in.
    ''' </summary>
    Public Sub writeImportSummary(ByVal text As String)
        Try
            File.AppendAllText(Path.Combine(companyFolder(), "import_summary.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & text & Environment.NewLine)
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The delivery challan with v_id as the web company receives it within its invoice: the same
    ''' voucher object insertVoucher makes, read on the caller's open connection.
    ''' </summary>
    Private Function makeDeliveryVoucherToInsert(ByVal v_id As Integer, ByVal db As AppDataHelper) As JObject
        Return readJson(insertVoucher(v_id, "", Nothing, db))
    End Function

    ''' <summary>
    ''' Adds the device to the devices table and returns the device record as JSON, which the
    ''' caller keeps as the device's file in the company folder.
    ''' </summary>
    Public Function insertDevice(ByVal deviceId As String, ByVal userName As String, ByVal isAdmin As Integer, ByVal deviceName As String) As String
        Dim device As New Hashtable From {{"device_id", deviceId}, {"device_type", userName}, {"isAdmin", isAdmin}, {"device_name", deviceName}}
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim cmd As New SQLiteCommand("INSERT INTO devices (device_id,device_type,isAdmin,device_name) VALUES (@device_id,@device_type,@isAdmin,@device_name);")
            For Each key As String In device.Keys
                cmd.Parameters.AddWithValue("@" & key, device(key))
            Next
            db.nativeInsertUpdateDelete("", False, cmd, False)
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex)
        Finally
            db.closeDatabase()
        End Try
        Return createJson(device)
    End Function

    ''' <summary>
    ''' The user name (device_type) kept in a device file, or "" when the file cannot be read.
    ''' </summary>
    Public Function returnUserNameFromDevice(ByVal deviceFilePath As String) As String
        Try
            Dim device As JObject = readJson(File.ReadAllText(deviceFilePath))
            If device IsNot Nothing AndAlso device("device_type") IsNot Nothing Then Return device("device_type").ToString()
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Adds the user to the passwords table, with no password and no rights until admin gives
    ''' them; a user already there is left as it is.
    ''' </summary>
    Public Sub addUserInPasswordsTable(ByVal userName As String)
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim cmd As New SQLiteCommand("INSERT OR IGNORE INTO passwords (uname,pwd,role,remarks) VALUES (@uname,'','','');")
            cmd.Parameters.AddWithValue("@uname", userName)
            db.nativeInsertUpdateDelete("", False, cmd, False)
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex)
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' The users' record files waiting in the company folder.
    ''' </summary>
    Private Function pendingImportFiles() As String()
        Dim folder As String = companyFolder()
        If Not Directory.Exists(folder) Then Return New String() {}
        Return Directory.GetDirectories(folder).SelectMany(Function(userFolder) Directory.GetFiles(userFolder, "*_*.json")).ToArray()
    End Function

    Public Function importFilesCount() As Integer
        Return pendingImportFiles().Length
    End Function

    ''' <summary>
    ''' Imports every user's record files into the company file, masters before vouchers, and
    ''' deletes each file that was imported. A file that fails stays for the next import and is
    ''' noted in the import summary. The file's prefix names its kind: a master prefix, an e-way
    ''' bill, an order status, an order or estimate, a manufacturing journal, else a voucher.
    ''' </summary>
    Public Sub startImport(ByVal showMessages As Boolean, Optional ByVal importDuplicateVchNo As Boolean = False, Optional ByVal importDuplicatePOSONo As Boolean = False)
        Dim imported As Integer = 0
        Dim masterPrefixes As String() = {uomFilePrefix, itemCategoryFilePrefix, itemSubCategoryFilePrefix, itemFilePrefix, serviceFilePrefix,
                                          taxAccountFilePrefix, accountFilePrefix, stockFilePrefix, BarcodePrefix}
        ' Masters first, in the order above, so the vouchers find their accounts and items.
        Dim files = pendingImportFiles().OrderBy(Function(f)
                                                     Dim i As Integer = Array.FindIndex(masterPrefixes, Function(p) Path.GetFileName(f).StartsWith(p & "_"))
                                                     Return If(i < 0, masterPrefixes.Length, i)
                                                 End Function).ThenBy(Function(f) File.GetLastWriteTime(f)).ToList()
        For Each fileName As String In files
            Dim name As String = Path.GetFileName(fileName)
            Dim userName As String = Path.GetFileName(Path.GetDirectoryName(fileName))
            Dim prefix As String = name.Substring(0, name.LastIndexOf("_"))
            Dim vch_no As String = ""
            Dim success As Boolean = False
            Try
                Dim json As JObject = readJson(File.ReadAllText(fileName))
                If json Is Nothing Then
                    success = False
                ElseIf name.StartsWith(uomFilePrefix & "_") Then
                    success = importUOM(json)
                ElseIf name.StartsWith(itemCategoryFilePrefix & "_") Then
                    success = importCat(json)
                ElseIf name.StartsWith(itemSubCategoryFilePrefix & "_") Then
                    success = importSubCat(json)
                ElseIf name.StartsWith(itemFilePrefix & "_") Then
                    success = importItem(json)
                ElseIf name.StartsWith(serviceFilePrefix & "_") Then
                    success = importService(json)
                ElseIf name.StartsWith(taxAccountFilePrefix & "_") Then
                    success = importTax(json)
                ElseIf name.StartsWith(accountFilePrefix & "_") Then
                    success = importAccount(json)
                ElseIf name.StartsWith(stockFilePrefix & "_") Then
                    success = importStock(json)
                ElseIf name.StartsWith(BarcodePrefix & "_") Then
                    success = importBarcode(json)
                ElseIf prefix = "eway" Then
                    success = importEwayBill(json)
                ElseIf prefix = "StatusSO" Then
                    success = importPOSOStatus(json)
                ElseIf prefix = _purchase_order OrElse prefix = _estimate Then
                    success = importPOSO(json, importDuplicatePOSONo, vch_no)
                ElseIf prefix = _manufacturing Then
                    success = importMfgJournal(json, importDuplicateVchNo, vch_no, userName)
                Else
                    success = importVoucher(json, importDuplicateVchNo, vch_no, userName)
                End If
            Catch ex As Exception
                success = False
                writeImportSummary("| " & name & " failed | " & ex.Message & " |")
            End Try
            If success Then
                File.Delete(fileName)
                imported += 1
            End If
        Next

        If showMessages AndAlso Not IsAutoImportVouchers Then
            MsgBox(convertToSecondryLanguage("1323") & vbNewLine & imported & " / " & files.Count, MsgBoxStyle.Information, _msgBoxOperationSuccess)
        End If
        IsAutoImportVouchers = False
    End Sub
End Module
