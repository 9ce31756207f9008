' Wraps one SQLite connection, con, and gives the rest of the program its reads and writes against
' a company database: accounts, items, units, tax schemes and groups, services, warehouses, stock,
' categories and voucher rows. Every statement passes through selectFromDatabase, which hands back
' an open reader, or nativeInsertUpdateDelete, which runs a write. Each of the two runs either raw
' SQL text or a prepared parameterized command on con, logs entry and exit, and mostly turns
' exceptions into a logged message and a False result. openDatabase must have set con before any
' query method runs, and closeDatabase closes the readers handed out before it closes con. Renames
' read the stored old name first, write the new row, then carry the new name into dependent tables
' with one UPDATE per column, while most voucher-side inserts take their values from a JObject
' through extractJsonValueWithDBNull.
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq
Partial Public Class AppDataHelper

    Public Const AppDataHelper_FormCode As Integer = 1063

    ''' <summary>
    ''' The single connection that every query, update and transaction in this class runs on.
    ''' openDatabase replaces it with a freshly opened connection and closeDatabase closes whatever
    ''' it holds at that moment. Methods that call con.BeginTransaction use it directly, so con has
    ''' to be open before any of them run; while it is still Nothing, those calls raise a
    ''' NullReferenceException that no Try here catches.
    ''' </summary>
    Public con As SQLiteConnection
    ' Readers handed out by selectFromDatabase; closeDatabase closes those still open, since an open
    ' reader keeps the company file locked after its connection is closed.
    Private openReaders As New List(Of SQLiteDataReader)

    ''' <summary>
    ''' Parses a "yyyy-mm-dd" string by position rather than with a date parser, and keeps each
    ''' result in sqliteToDisplayDateHashMap, keyed by the exact input string. A repeated string is
    ''' therefore parsed once, and later calls only look it up. The year is read as a fixed
    ''' four-character field, so the parse only works for four-digit years followed by a dash. Input
    ''' that does not fit makes CInt or the Date constructor throw, and nothing in this method
    ''' catches it.
    ''' </summary>
    Public Function convertDateFromSqliteToDisplayFormat(sqliteDate As String) As Date
        ' A cache hit returns the stored value's Date part, and no parsing is done at all. Two
        ' strings that name the same day but differ in text are stored as two separate keys.
        If sqliteToDisplayDateHashMap.Contains(sqliteDate) Then
            Return CType(sqliteToDisplayDateHashMap(sqliteDate), Date).Date
        End If
        'sqlite format is yyyy-mm-dd
        Dim pos As Integer = InStr(sqliteDate, "-")
        ' The year is always read from characters 1 to 4, whatever InStr found. For a four-digit
        ' year the first dash is therefore at pos = 5.
        Dim sqliteYear As Integer = CInt(Mid(sqliteDate, 1, 4))
        ' The month is the two characters right after the first dash. With pos = 5 that is
        ' characters 6 and 7, so a one-digit month without a leading zero would pull the following
        ' dash into this field.
        Dim sqliteMonth As Integer = CInt(Mid(sqliteDate, pos + 1, 2))
        ' The day is everything from pos + 3 to the end of the string. With pos = 5 that starts at
        ' character 8, which skips the second dash in a padded "yyyy-mm-dd" string.
        Dim sqliteDay As Integer = Math.Abs(CInt(Mid(sqliteDate, pos + 3)))
        'here also abs has been used to remove -ve sign used in date function
        Dim retDate As New Date(sqliteYear, sqliteMonth, sqliteDay)
        ' The Contains test at the top of the method ran before this Add. Because of that, the key
        ' is new here and Add does not meet a duplicate.
        sqliteToDisplayDateHashMap.Add(sqliteDate, retDate.Date)
        Return retDate
    End Function

    ''' <summary>
    ''' Formats with "MM" because capital MM means the month, while lowercase mm would insert
    ''' minutes. The output is zero-padded, so it has the fixed layout that
    ''' convertDateFromSqliteToDisplayFormat reads back by position.
    ''' </summary>
    Public Function convertDateFromDisplayToSqliteFormat(displayDate As Date) As String
        'sqlite format is yyyy-mm-dd
        Return displayDate.ToString("yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' Goes through a real Date instead of editing the digits, so month and year boundaries come
    ''' out right. For example, day 01 of month 03 becomes the last day of month 02, which is 28 or
    ''' 29 depending on the year. The result is formatted back to "yyyy-MM-dd", so it can be passed
    ''' to this method again.
    ''' </summary>
    Public Function substractADay(sqliteDate As String) As String
        Dim dt As Date
        dt = convertDateFromSqliteToDisplayFormat(sqliteDate)
        dt = dt.AddDays(-1)
        Return convertDateFromDisplayToSqliteFormat(dt)
    End Function

    ''' <summary>
    ''' Opens a new connection on the given database path, or on dbFile when the argument is empty,
    ''' and stores it in con. It returns True only when con.Open completes. Every failure is logged
    ''' with a readable message and returns False instead of throwing, so callers have to check the
    ''' result before they issue queries.
    ''' </summary>
    Public Function openDatabase(Optional tempDBName As String = "") As Boolean
        ' When the company file check fails, the method returns before it touches the counter, the
        ' log or con.
        If checkCompanyFileExists() = False Then
            Return False
        End If
        ' Counts calls that get past the file check; closeDatabase decrements it. The counter is
        ' added to the log lines only, so that nested opens and closes can be matched up in the
        ' log.
        dbCurrencyCount += 1
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - openDatabase()" & dbCurrencyCount)
        Dim status As Boolean = False
        Dim retMsg As String = ""

        Try
            ' A new SQLiteConnection object is assigned on every call. Whatever con held before is
            ' replaced without being closed here.
            con = New SQLiteConnection()
            ' An empty argument means "use the current company file". A non-empty one opens some
            ' other database through the same con field.
            If (tempDBName = "") Then
                tempDBName = dbFile
            End If
            ' The path is concatenated straight into the connection string after "Data Source=",
            ' and nothing else is set. The provider's defaults therefore apply to every other
            ' connection option.
            con.ConnectionString = "Data Source=" + tempDBName + ";"
            con.Open()
            logFileObj.writetolog("db connection opened successfully : " & tempDBName)
            status = True
        Catch ex1 As ConstraintException
            retMsg = "Seems, there is something duplicate. Kindly check again"
            logFileObj.writeExceptionToLogFile(ex1, retMsg, "Operation Failed")
        Catch ex2 As SQLiteException
            retMsg = "Some database exception occurred."
            logFileObj.writeExceptionToLogFile(ex2, retMsg, "Operation Failed")
        Catch exAccessViolation As AccessViolationException
            retMsg = "You are trying to open read-only company. Kindly copy company database to any other location."
            logFileObj.writeExceptionToLogFile(exAccessViolation, retMsg, "Operation Failed")
        Catch exArgumentExp As ArgumentException
            retMsg = "There seems some wrong operation." & vbNewLine & "Please open your company again."
            logFileObj.writeExceptionToLogFile(exArgumentExp, retMsg, "Operation Failed")
        Catch ex3 As Exception
            retMsg = "There is some error, we are unable to handle it. Please take screenshot and report us at support@helpdesk.example"
            logFileObj.writeExceptionToLogFile(ex3, retMsg, "Operation Failed")
        End Try
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - openDatabase()" & dbCurrencyCount)
        ' status is set to True only after con.Open has returned. Any exception leaves it False.
        Return status
    End Function

    ''' <summary>
    ''' Closes the tracked readers first and the connection after them, and returns True only when
    ''' both steps succeed. A failure at any step, including con still being Nothing, is caught and
    ''' logged and gives False. When a reader's Close throws, the readers after it stay open, the
    ''' list is not cleared, and con is not closed.
    ''' </summary>
    Public Function closeDatabase() As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - closeDatabase()" & dbCurrencyCount)
        ' The counter is decremented before the close is attempted, so it goes down even when
        ' closing fails.
        dbCurrencyCount -= 1
        Try
            ' Closes every reader that selectFromDatabase has handed out since the last close,
            ' including readers whose callers have dropped their reference.
            openReaders.ForEach(Sub(r) r.Close())
            openReaders.Clear()
            ' Closes the connection only after the readers, for the locking reason given in the
            ' comment on openReaders.
            con.Close()
            logFileObj.writetolog("db connection ended successfully : " & dbFile)
            logFileObj.writetolog("returning status : true")
            logFileObj.writetolog("exiting - closeDatabase()" & dbCurrencyCount)
            Return True
        Catch ex As Exception
            logFileObj.writeExceptionToLogFile(ex, "Unable to close database", "Operation Failed")
            logFileObj.writetolog("returning status : false")
            logFileObj.writetolog("exiting - closeDatabase()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a query and returns its reader through rs, which stays open for the caller to Read.
    ''' Non-empty queryString is run as SQL text on a new command. An empty string runs the prepared
    ''' cmdQuery instead, which is how parameterized lookups are passed in. On failure rs is not
    ''' assigned and keeps whatever value the caller passed in, which is Nothing for every caller in
    ''' this class. The result is True only when ExecuteReader returned.
    ''' </summary>
    Public Function selectFromDatabase(queryString As String,
                                 ByRef rs As SQLiteDataReader,
                                 Optional cmdQuery As SQLite.SQLiteCommand = Nothing) _
                                 As Boolean

        ' When the company file check fails, the method returns False before rs is touched.
        If checkCompanyFileExists() = False Then
            Return False
        End If
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - selectFromDatabase()" & dbCurrencyCount)
        Dim status As Boolean = False
        Dim retMsg As String = ""
        ' This command is only used for the raw-text branch. The cmdQuery branch ignores it.
        Dim cmd As New SQLite.SQLiteCommand

        Try
            ' The choice depends only on whether queryString is empty. Callers that pass an empty
            ' string must supply cmdQuery with its CommandText and parameters already set.
            If queryString <> "" Then
                logFileObj.writetolog("executing query: " & queryString)
                cmd.CommandText = queryString
                cmd.Connection = con
                ' ExecuteReader runs the statement but fetches no row yet. The caller's first
                ' rs.Read moves to the first row, or returns False when there is none.
                rs = cmd.ExecuteReader()
            ElseIf queryString = "" Or queryString = "-1" Then
                ' The caller's command is bound to the current con here, so callers can build it
                ' before a connection exists. A Nothing cmdQuery raises a NullReferenceException,
                ' which the final catch clause turns into False.
                cmdQuery.Connection = con
                ' CommandType.Text makes the provider treat CommandText as plain SQL.
                cmdQuery.CommandType = CommandType.Text
                rs = cmdQuery.ExecuteReader()
            End If
            ' Every successful reader is registered, so closeDatabase can close it even after the
            ' caller has stopped using it. Setting the caller's variable to Nothing does not
            ' remove the reader from this list.
            openReaders.Add(rs)
            status = True
        Catch ex1 As ConstraintException
            status = False
            retMsg = "Seems, there is something duplicate. Kindly check again"
            logFileObj.writeExceptionToLogFile(ex1, retMsg, "Operation Failed")
        Catch ex2 As SQLiteException
            status = False
            ' The provider's message text picks the wording. A missing table gets a message
            ' pointing at an older database schema, and every other SQLite error gets the generic
            ' one.
            If ex2.Message.Contains("no such table") Then
                retMsg = "Some table not found in database." & vbNewLine & "Make sure you are using Latest Book Keeper version." & vbNewLine & "If still error exists, mail your database at support@helpdesk.example"
            Else
                retMsg = "Some database exception occurred."
                If queryString = "" Then
                    queryString = cmdQuery.CommandText
                End If
            End If
            logFileObj.writeExceptionToLogFile(ex2, retMsg, "Operation Failed")
        Catch exAccessViolation As AccessViolationException
            status = False
            retMsg = "You are trying to open read-only company. Kindly copy company database to any other location."
            logFileObj.writeExceptionToLogFile(exAccessViolation, retMsg, "Operation Failed")
        Catch ex3 As Exception
            status = False
            retMsg = "There is some error, we are unable to handle it. Please take screenshot and report us at support@helpdesk.example"
            logFileObj.writeExceptionToLogFile(ex3, retMsg, "Operation Failed")
        End Try
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - selectFromDatabase()" & dbCurrencyCount)
        Return status
    End Function

    ''' <summary>
    ''' Runs a write: raw SQL text when queryString is non-empty, or the prepared cmdQuery when it
    ''' is empty. The row count from ExecuteNonQuery comes back through numberOfRowsAffected, and
    ''' the method returns True on success. Raw text runs in its own transaction, except for ATTACH
    ''' and DETACH statements. cmdQuery runs with no transaction of its own, so it joins whatever
    ''' transaction is already open on con. With isFromDuplicateSplit set, a failure shows a message
    ''' box and rethrows the exception instead of returning False.
    ''' </summary>
    Public Function nativeInsertUpdateDelete(queryString As String,
                               Optional ByVal silent As Boolean = False,
                               Optional cmdQuery As SQLiteCommand = Nothing,
                               Optional isFromDuplicateSplit As Boolean = False,
                               Optional ByRef numberOfRowsAffected As Integer = 0) As Boolean
        ' When the company file check fails, the method returns False before anything is logged or
        ' executed, and numberOfRowsAffected keeps the caller's value.
        If checkCompanyFileExists() = False Then
            Return False
        End If

        ' Each catch clause saves its exception here, so the isFromDuplicateSplit branch after the
        ' Try can rethrow it.
        Dim originalExp As Exception = Nothing
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - nativeInsertUpdateDelete() Database" & dbCurrencyCount)
        logFileObj.writetolog("query:" & queryString)

        Dim status As Boolean = False
        Dim retMsg As String = ""
        Dim cmd As New SQLite.SQLiteCommand

        Try
            If queryString <> "" Then
                logFileObj.writetolog("executing query: " & queryString)
                cmd.Connection = con
                ' The statement text is lowercased and searched for "attach" or "detach" as
                ' substrings, because SQLite refuses those statements inside a transaction. Any
                ' other statement that happens to contain those letters also takes this branch and
                ' runs without a transaction.
                If queryString.ToLower().Contains("attach") Or queryString.ToLower().Contains("detach") Then
                    cmd.CommandText = queryString
                    numberOfRowsAffected = cmd.ExecuteNonQuery()
                Else
                    ' Each raw-text write gets its own transaction on con, which is committed
                    ' right after the statement.
                    Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction()
                        cmd.CommandText = queryString
                        numberOfRowsAffected = cmd.ExecuteNonQuery()
                        ' Commit runs only when ExecuteNonQuery returned. When the statement
                        ' throws, leaving the Using block disposes the uncommitted transaction,
                        ' which rolls it back, and then the exception reaches the catch clauses.
                        sqlLiteTransaction.Commit()
                        cmd.Dispose()
                    End Using
                End If
            ElseIf queryString = "" OrElse queryString = "-1" Then
                ' The prepared command is bound to con here, and it does not get a transaction of
                ' its own. Callers can group several of these calls by opening a transaction on
                ' con first, as the delete methods below do.
                cmdQuery.Connection = con
                cmdQuery.CommandType = CommandType.Text
                ' The count is the number of rows the statement changed. For example, an UPDATE
                ' whose WHERE clause matches three rows sets numberOfRowsAffected to 3, and a
                ' DELETE that matches nothing sets it to 0.
                numberOfRowsAffected = cmdQuery.ExecuteNonQuery
            End If
            logFileObj.writetolog("returning status : true")
            logFileObj.writetolog("exiting - nativeInsertUpdateDelete() Database" & dbCurrencyCount)
            ' A successful write returns at this point. The code after End Try is therefore
            ' reached only after an exception, where status is still False.
            Return True
        Catch ex1 As ConstraintException
            originalExp = ex1
            retMsg = "Seems, there is something duplicate. Kindly check again" & vbNewLine & _
                     "Also make sure, you are not using ' or "" anywhere."
            If silent = False Then
                logFileObj.writeExceptionToLogFile(ex1, retMsg, "Operation Failed")
            Else
                logFileObj.writeExceptionToLogFile(ex1, retMsg, "Operation Failed")
            End If
        Catch ex2 As SQLiteException
            originalExp = ex2
            ' The provider's message text decides the wording: a constraint abort means a
            ' duplicate value, and "read-only database" means the file cannot be written.
            If ex2.Message.Contains("Abort due to constraint violation") Then
                retMsg = "Values you are entering already exists."
            ElseIf ex2.Message.Contains("read-only database") Then
                retMsg = "You don't have permission to access this company file." & vbNewLine & _
                         "Kindly copy your company file to Desktop and then open again."
            Else
                retMsg = "Some database exception occurred." & vbNewLine & "Just make sure, you are not using ' or "" anywhere."

                If silent = False Then
                    If queryString = "" Then
                        queryString = cmdQuery.CommandText
                    End If
                End If
            End If
            ' When silent is set, the exception is still logged, but with an empty message instead
            ' of the user-facing text.
            If silent = False Then
                logFileObj.writeExceptionToLogFile(ex2, retMsg, "Operation Failed")
            Else
                logFileObj.writeExceptionToLogFile(ex2, "", "Operation Failed")
            End If
        Catch ex3 As Exception
            originalExp = ex3
            retMsg = "There is some error, we are unable to handle it. " & vbNewLine & _
                     "Just make sure, you are not using ' or "" anywhere. Please take screenshot and report us at support@helpdesk.example"
            If silent = False Then
                logFileObj.writeExceptionToLogFile(ex3, retMsg, "Operation Failed")
            Else
                logFileObj.writeExceptionToLogFile(ex3, "", "Operation Failed")
            End If
        End Try

        ' status is always False when this line is reached, so this test depends only on
        ' isFromDuplicateSplit. With the flag set, the user is warned in a message box and the
        ' caller receives the exception rather than False.
        If isFromDuplicateSplit = True AndAlso status = False Then
            MsgBox("There is some error, we are unable to handle it." & vbNewLine & "Make sure to update Book Keeper to latest version on all your devices" & vbNewLine _
                        & "and then try to perform this operation.", MsgBoxStyle.Exclamation, "Operation Failed")
            ' Rethrows the exception captured in the catch clause. The caller must be ready to
            ' handle it, because no False is returned on this path.
            Throw originalExp
        End If
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - nativeInsertUpdateDelete()" & dbCurrencyCount)
        ' The method reaches this line only after a caught exception, so the value it returns is
        ' False.
        Return status
    End Function

    ''' <summary>
    ''' Looks the name up in sqlite_master, where SQLite lists every table in the main database. It
    ''' returns True when at least one row matches, and the name is bound as a parameter rather than
    ''' joined into the SQL.
    ''' </summary>
    Public Function tableExists(ByVal tableName As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - tableExists()")
        Dim exists As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = "select name from sqlite_master where type='table' and name=@tableName;"
            .Parameters.AddWithValue("@tableName", tableName)
        End With
        selectFromDatabase("", rs, cmd)

        ' The result depends only on whether a first row exists. No column of that row is read.
        If rs.Read Then exists = True
        logFileObj.writetolog("exiting - tableExists()")
        Return exists
    End Function

    ''' <summary>
    ''' Returns True when account_detail holds a row whose aname equals the trimmed input. The
    ''' result is returned through the function name, which starts as False.
    ''' </summary>
    Public Function accountExists(aname As String) As Boolean
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = ""
        queryString = "SELECT * FROM account_detail WHERE aname = @aname;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            ' The input is trimmed first, the same way inserts and updates store names, so leading
            ' or trailing spaces on the input do not stop a match.
            .Parameters.AddWithValue("@aname", convertWritableString(aname))
        End With
        selectFromDatabase("", rs, cmd)
        accountExists = False
        If rs.Read Then
            accountExists = True
        End If
    End Function

    ''' <summary>
    ''' Returns the aname stored for the given unique_server_id, or "" when no row matches.
    ''' updateAccountDetail calls it before the UPDATE so it can recover the name that was stored
    ''' before the change.
    ''' </summary>
    Public Function getAccNameFromUniqueServerId(uniqueserverid As String) As String
        Dim logFileObj As LogFile = New LogFile()
        logFileObj.writetolog("entering - getAccNameFromUniqueServerId()")
        Dim retStr As String = ""
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = "SELECT aname FROM account_detail WHERE unique_server_id = @uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        selectFromDatabase("", rs, cmd)
        ' Only the first matching row is read. A NULL aname converts to "" through ToString.
        If rs.Read Then
            retStr = rs("aname").ToString()
        End If
        logFileObj.writetolog("exiting - getAccNameFromUniqueServerId()")
        Return retStr
    End Function

    ''' <summary>
    ''' Same lookup as getAccNameFromUniqueServerId, applied to service.service_name. It returns ""
    ''' when no row matches.
    ''' </summary>
    Public Function getServiceNameFromUniqueServerId(uniqueserverid As String) As String
        Dim retStr As String = ""
        Dim queryString As String = ""
        Dim rs As SQLiteDataReader = Nothing

        queryString = "SELECT service_name FROM service WHERE unique_server_id = @uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            retStr = rs("service_name").ToString()
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Same lookup applied to item_measure.item. It returns the item name currently stored under
    ''' the given unique_server_id, or "" when there is none.
    ''' </summary>
    Public Function getoldItemName(uniqueserverid As String) As String
        Dim retStr As String = ""
        Dim queryString As String = ""
        Dim rs As SQLiteDataReader = Nothing

        queryString = "SELECT item FROM item_measure WHERE unique_server_id = @uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            retStr = rs("item").ToString()
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Same lookup applied to units_measure.units_name, returning "" when no row matches.
    ''' </summary>
    Public Function getUOMNameFromUniqueServerId(uniqueserverid As String) As String
        Dim retStr As String = ""
        Dim queryString As String = ""
        Dim rs As SQLiteDataReader = Nothing

        queryString = "SELECT units_name FROM units_measure WHERE unique_server_id = @uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            retStr = rs("units_name").ToString()
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Overwrites every column of the account row identified by uniqueserverid and, when that
    ''' succeeds, renames references to the account elsewhere. The stored name is read before the
    ''' UPDATE runs, because reading it afterwards would return the new name. Then every voucher and
    ''' tax-table column that held the old name is rewritten to aname. Unlike insertAccountDetail,
    ''' uniqueserverid is the row key here, not a value being written.
    ''' </summary>
    Public Function updateAccountDetail(aname As String, address As String, phone As String, atype As String,
                                        _date As String,
                                        address2 As String, emailid As String, taxRegNo As String, taxRegNo2 As String, opBal As Decimal, type As String, creditPeriod As Integer,
                                        shipAddress1 As String, shipAddress2 As String, accStatus As String,
                                        detail1 As String,
                                        detail2 As String,
                                        detail3 As String,
                                        remarks As String,
                                        displayName As String,
                                        country As String,
                                        state As String,
                                        pincode As String,
                                        taxRegNo3 As String,
                                        Optional account_group As String = "",
                                        Optional creditLimit As Decimal = 0,
                                        Optional remarks1 As String = "",
                                        Optional remarks2 As String = "",
                                        Optional remarks3 As String = "",
                                        Optional uniqueserverid As String = ""
                                        ) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - UpdateAccountDetail()")
        Dim status As Boolean = False
        ' Despite its name, this variable holds the incoming new name. It is passed below in the
        ' new-name position.
        Dim oldAccName As String = aname
        ' This must run before the UPDATE. After the UPDATE it would return the new name, and the
        ' renames below would change nothing.
        Dim oldAccNameFromUniqueServerId As String = getAccNameFromUniqueServerId(uniqueserverid)
        Dim queryString = "UPDATE account_detail SET aname=@aname,address=@address,phone=@phone,a_type=@a_type,date_created=@date_created,address2=@address2,email_id=@email_id,tax_regn=@tax_regn,tax_regn2=@tax_regn2,op_bal=@op_bal,cl_bal=@cl_bal,type=@type,credit_period=@credit_period,ship_addr_1=@ship_addr_1,ship_addr_2=@ship_addr_2,status=@status, detail1=@detail1, detail2=@detail2, detail3=@detail3, remarks=@remarks, display_name= @display_name,  country=@country, state=@state, pincode= @pincode, tax_regn3=@tax_regn3, account_group=@account_group, credit_limit=@credit_limit, remarks1=@remarks1, remarks2=@remarks2, remarks3=@remarks3 Where unique_server_id=@uniqueserverid"

        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@aname", convertWritableString(aname))
            .Parameters.AddWithValue("@address", convertWritableString(address))
            .Parameters.AddWithValue("@phone", convertWritableString(phone))
            .Parameters.AddWithValue("@a_type", convertWritableString(atype))
            .Parameters.AddWithValue("@date_created", convertWritableString(_date))
            .Parameters.AddWithValue("@address2", convertWritableString(address2))
            .Parameters.AddWithValue("@email_id", convertWritableString(emailid))
            .Parameters.AddWithValue("@tax_regn", convertWritableString(taxRegNo))
            .Parameters.AddWithValue("@tax_regn2", convertWritableString(taxRegNo2))
            .Parameters.AddWithValue("@op_bal", opBal)
            ' The closing balance is reset to the opening balance on every update, so the same
            ' value, opBal, is bound to both columns.
            .Parameters.AddWithValue("@cl_bal", opBal)
            .Parameters.AddWithValue("@type", convertWritableString(type))
            .Parameters.AddWithValue("@credit_period", creditPeriod)
            .Parameters.AddWithValue("@ship_addr_1", convertWritableString(shipAddress1))
            .Parameters.AddWithValue("@ship_addr_2", convertWritableString(shipAddress2))
            .Parameters.AddWithValue("@status", convertWritableString(accStatus))
            .Parameters.AddWithValue("@detail1", convertWritableString(detail1))
            .Parameters.AddWithValue("@detail2", convertWritableString(detail2))
            .Parameters.AddWithValue("@detail3", convertWritableString(detail3))
            .Parameters.AddWithValue("@remarks", convertWritableString(remarks))
            .Parameters.AddWithValue("@display_name", convertWritableString(displayName))
            .Parameters.AddWithValue("@country", convertWritableString(country))
            .Parameters.AddWithValue("@state", convertWritableString(state))
            .Parameters.AddWithValue("@pincode", convertWritableString(pincode))
            .Parameters.AddWithValue("@tax_regn3", convertWritableString(taxRegNo3))
            .Parameters.AddWithValue("@account_group", convertWritableString(account_group))
            .Parameters.AddWithValue("@credit_limit", creditLimit)
            .Parameters.AddWithValue("@remarks1", convertWritableString(remarks1))
            .Parameters.AddWithValue("@remarks2", convertWritableString(remarks2))
            .Parameters.AddWithValue("@remarks3", convertWritableString(remarks3))
            ' The WHERE key. It is trimmed the same way as on insert, so a stored id with
            ' surrounding spaces would not match.
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        ' The empty first argument sends the prepared command down nativeInsertUpdateDelete's
        ' command path, so the update does not run in a transaction of its own.
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        If status = True Then
            ' Arguments are (new name, stored old name). Every vouchers, vouchers_all,
            ' combined_vouchers and po_so_vouchers cell that equals the stored name gets aname.
            updateAllVouchersTableWithNewAccountName(oldAccName, oldAccNameFromUniqueServerId)
            ' The same name pair is applied to the scheme_name columns of the tax-related tables,
            ' so any scheme_name cell equal to the account's previous name is renamed as well.
            updateAllTaxTablesWithNewSchemeName(oldAccName, oldAccNameFromUniqueServerId)
        End If
        Return status
    End Function

    ''' <summary>
    ''' Inserts one account_detail row from the given values, with text fields trimmed by
    ''' convertWritableString. The caller supplies unique_server_id. It returns
    ''' nativeInsertUpdateDelete's result, so a duplicate or constraint failure gives False after
    ''' that method has logged it.
    ''' </summary>
    Public Function insertAccountDetail(aname As String, address As String, phone As String, atype As String,
                                        _date As String,
                                        address2 As String, emailid As String, taxRegNo As String, taxRegNo2 As String, opBal As Decimal, type As String, creditPeriod As Integer,
                                        shipAddress1 As String, shipAddress2 As String, accStatus As String,
                                        detail1 As String,
                                        detail2 As String,
                                        detail3 As String,
                                        remarks As String,
                                        displayName As String,
                                        country As String,
                                        state As String,
                                        pincode As String,
                                        taxRegNo3 As String,
                                        Optional account_group As String = "",
                                        Optional creditLimit As Decimal = 0,
                                        Optional remarks1 As String = "",
                                        Optional remarks2 As String = "",
                                        Optional remarks3 As String = "",
                                        Optional uniqueserverid As String = "") As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertAccountDetail()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        ' Every column name and its @ placeholder appear in the same position, and the parameters
        ' are bound by name. A new column therefore needs an entry in both lists and an
        ' AddWithValue call.
        queryString = "INSERT INTO account_detail (aname,address,phone,a_type,date_created,address2,email_id,tax_regn,tax_regn2,op_bal,cl_bal,type,credit_period,ship_addr_1,ship_addr_2, status, detail1, detail2, detail3, remarks, display_name, country, state, pincode,tax_regn3,account_group,credit_limit,remarks1,remarks2,remarks3,unique_server_id) values(@aname,@address,@phone,@a_type,@date_created,@address2,@email_id,@tax_regn,@tax_regn2,@op_bal,@cl_bal,@type,@credit_period,@ship_addr_1,@ship_addr_2,@status, @detail1, @detail2, @detail3, @remarks, @display_name, @country, @state, @pincode,@tax_regn3,@account_group,@credit_limit,@remarks1,@remarks2,@remarks3,@uniqueserverid);"
        cmd = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@aname", convertWritableString(aname))
            .Parameters.AddWithValue("@address", convertWritableString(address))
            .Parameters.AddWithValue("@phone", convertWritableString(phone))
            .Parameters.AddWithValue("@a_type", convertWritableString(atype))
            .Parameters.AddWithValue("@date_created", convertWritableString(_date))
            .Parameters.AddWithValue("@address2", convertWritableString(address2))
            .Parameters.AddWithValue("@email_id", convertWritableString(emailid))
            .Parameters.AddWithValue("@tax_regn", convertWritableString(taxRegNo))
            .Parameters.AddWithValue("@tax_regn2", convertWritableString(taxRegNo2))
            .Parameters.AddWithValue("@op_bal", opBal)
            ' A new account starts with its closing balance equal to its opening balance.
            .Parameters.AddWithValue("@cl_bal", opBal)
            .Parameters.AddWithValue("@type", convertWritableString(type))
            .Parameters.AddWithValue("@credit_period", creditPeriod)
            .Parameters.AddWithValue("@ship_addr_1", convertWritableString(shipAddress1))
            .Parameters.AddWithValue("@ship_addr_2", convertWritableString(shipAddress2))
            .Parameters.AddWithValue("@status", convertWritableString(accStatus))
            .Parameters.AddWithValue("@detail1", convertWritableString(detail1))
            .Parameters.AddWithValue("@detail2", convertWritableString(detail2))
            .Parameters.AddWithValue("@detail3", convertWritableString(detail3))
            .Parameters.AddWithValue("@remarks", convertWritableString(remarks))
            .Parameters.AddWithValue("@display_name", convertWritableString(displayName))
            .Parameters.AddWithValue("@country", convertWritableString(country))
            .Parameters.AddWithValue("@state", convertWritableString(state))
            .Parameters.AddWithValue("@pincode", convertWritableString(pincode))
            .Parameters.AddWithValue("@tax_regn3", convertWritableString(taxRegNo3))
            .Parameters.AddWithValue("@account_group", convertWritableString(account_group))
            .Parameters.AddWithValue("@credit_limit", creditLimit)
            .Parameters.AddWithValue("@remarks1", convertWritableString(remarks1))
            .Parameters.AddWithValue("@remarks2", convertWritableString(remarks2))
            .Parameters.AddWithValue("@remarks3", convertWritableString(remarks3))
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertAccountDetail()")
        Return status
    End Function

    ''' <summary>
    ''' Points every vouchers row whose debit equals oldAccName at newAccName. The outcome and the
    ''' row count stay in local variables and are not returned, so the caller cannot tell whether
    ''' any row changed.
    ''' </summary>
    Public Sub updateVouchersDebit(newAccName As String, oldAccName As String)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateVouchersDebit()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim numberOfRowsAffected As Integer = 0
        queryString = "Update vouchers set debit = @newName where debit = @oldName;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newName", convertWritableString(newAccName))
            .Parameters.AddWithValue("@oldName", convertWritableString(oldAccName))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)
        logFileObj.writetolog("exiting - updateVouchersDebit()")
    End Sub

    ''' <summary>
    ''' The credit-side counterpart of updateVouchersDebit, with the same behaviour: the outcome is
    ''' logged, not returned.
    ''' </summary>
    Public Sub updateVouchersCredit(newAccName As String, oldAccName As String)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateVouchersCredit()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim numberOfRowsAffected As Integer = 0
        queryString = "Update vouchers set credit = @newName where credit = @oldName;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newName", convertWritableString(newAccName))
            .Parameters.AddWithValue("@oldName", convertWritableString(oldAccName))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)
        logFileObj.writetolog("exiting - updateVouchersCredit()")
    End Sub

    ''' <summary>
    ''' Renames an account in seven places: the credit and debit columns of vouchers, vouchers_all
    ''' and combined_vouchers, and the aname column of po_so_vouchers. One failing statement does
    ''' not stop the ones after it, and no transaction groups them, so a failure part-way leaves the
    ''' earlier renames in place.
    ''' </summary>
    Public Sub updateAllVouchersTableWithNewAccountName(newAccName As String, oldAccName As String)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateVouchersAllTable()")

        Dim status As Boolean = False
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        ' The two parameters are bound once and reused, because every statement below uses exactly
        ' @newName and @oldName. A statement that needed another parameter would need its own
        ' binding added.
        cmd.Parameters.AddWithValue("@newName", convertWritableString(newAccName))
        cmd.Parameters.AddWithValue("@oldName", convertWritableString(oldAccName))

        ' Only CommandText changes between the runs. Each execution rebinds the same command to
        ' con inside nativeInsertUpdateDelete.
        Dim queryString As String = "UPDATE vouchers SET credit = @newName WHERE credit = @oldName;"
        Dim numberOfRowsAffected As Integer = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE vouchers SET debit = @newName WHERE debit = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE vouchers_all SET credit = @newName WHERE credit = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE vouchers_all SET debit = @newName WHERE debit = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE combined_vouchers SET credit = @newName WHERE credit = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE combined_vouchers SET debit = @newName WHERE debit = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        ' po_so_vouchers stores the account under aname rather than debit or credit, so it gets a
        ' single statement.
        queryString = "UPDATE po_so_vouchers SET aname = @newName WHERE aname = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        logFileObj.writetolog("exiting - updateVouchersAllTable()")
    End Sub

    ''' <summary>
    ''' Rewrites scheme_name from oldSchemeName to newSchemeName in ten tables: voucher_tax, tax,
    ''' sales, purchases, service_sales, item_measure, service, tax_group, po_so_tax and po_so_item.
    ''' It uses the same shared two-parameter command as the voucher rename, and each statement runs
    ''' and commits independently.
    ''' </summary>
    Public Sub updateAllTaxTablesWithNewSchemeName(newSchemeName As String, oldSchemeName As String)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateTaxSchemeNameInTaxTables()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim numberOfRowsAffected As Integer = 0
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        ' Bound once for all ten statements. Each statement below references only @newName and
        ' @oldName.
        cmd.Parameters.AddWithValue("@newName", convertWritableString(newSchemeName))
        cmd.Parameters.AddWithValue("@oldName", convertWritableString(oldSchemeName))

        queryString = "UPDATE voucher_tax SET scheme_name = @newName WHERE scheme_name = @oldName;"
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE tax SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE sales SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE purchases SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE service_sales SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE item_measure SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE service SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE tax_group SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE po_so_tax SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        queryString = "UPDATE po_so_item SET scheme_name = @newName WHERE scheme_name = @oldName;"
        numberOfRowsAffected = 0
        cmd.CommandText = queryString
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, isFromDuplicateSplit:=False, numberOfRowsAffected:=numberOfRowsAffected)

        logFileObj.writetolog("exiting - updateTaxSchemeNameInTaxTables()")
    End Sub

    ''' <summary>
    ''' Deletes the vouchers row with this v_id inside a transaction on con, and commits only when
    ''' the delete reports success. The two optional arguments are not read.
    ''' </summary>
    Public Function deleteVoucher(v_id As Integer, Optional deleteRecurringVoucher As Boolean = True, Optional isForDeliveryChallan As Boolean = False) As Boolean
        Dim status As Boolean = True
        ' When Commit is not reached, leaving the Using block disposes the transaction, which
        ' rolls back whatever ran inside it.
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            ' v_id is an Integer, so only its decimal digits are joined into the SQL. For example,
            ' 42 gives "DELETE FROM vouchers WHERE v_id = 42;".
            queryString = "DELETE FROM vouchers WHERE v_id = " & v_id & ";"
            ' SQL text makes nativeInsertUpdateDelete begin a second transaction on con, so two
            ' BeginTransaction calls are nested on one connection here.
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern as deleteVoucher, applied to vouchers_all: commit on success, rollback on
    ''' dispose otherwise.
    ''' </summary>
    Public Function deleteVoucherAll(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString = "DELETE FROM vouchers_all WHERE v_id = " & v_id & ";"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern, but voucher_tax is keyed by its voucher_id column. The method's v_id is
    ''' compared against that column.
    ''' </summary>
    Public Function deleteVoucherTax(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString = "DELETE FROM voucher_tax WHERE voucher_id = " & v_id & ";"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern for combined_vouchers.
    ''' </summary>
    Public Function deleteCombinedVoucher(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            ' Unlike the other deletes, the id is placed in quotes. SQLite therefore compares it
            ' as text unless the column's type affinity converts it, so 42 is sent as '42'.
            Dim queryString = "DELETE FROM combined_vouchers WHERE v_id = '" & v_id & "';"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern for the bill row of a voucher.
    ''' </summary>
    Public Function deleteBill(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = "DELETE FROM bill WHERE v_id= " & v_id & ";"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Deletes a single link between a receipt or payment voucher and a bill. Both ids must match,
    ''' so other links of the same voucher are kept.
    ''' </summary>
    Public Function deleteBillReceipt(r_p_v_id As Integer, b_v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = "DELETE FROM bill_receipt_payment WHERE r_p_v_id= " & r_p_v_id & " AND b_v_id= " & b_v_id & ";"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern for the voucher's row in disptach_details. String.Format inserts the Integer's
    ''' digits, just as concatenation does in the methods above.
    ''' </summary>
    Public Function deleteDispatchDetails(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = String.Format("DELETE FROM disptach_details WHERE v_id = {0};", v_id)
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern for the sales lines of a voucher. Every sales row with this v_id is removed.
    ''' </summary>
    Public Function deleteSales(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = "DELETE FROM sales WHERE v_id = " & v_id & ";"
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Same pattern for the service_sales lines of a voucher.
    ''' </summary>
    Public Function deleteServiceSales(v_id As Integer) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = String.Format("DELETE FROM service_sales WHERE v_id = {0};", v_id)
            status = nativeInsertUpdateDelete(queryString)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using
        Return status
    End Function

    ''' <summary>
    ''' Deletes one purchase line, chosen by both voucher id and item name. Because the values are
    ''' passed as parameters, v_id is a String here.
    ''' </summary>
    Public Function deletePurchase(v_id As String, itemName As String) As Boolean
        Dim status As Boolean = True
        Using sqlLiteTransaction As SQLiteTransaction = con.BeginTransaction
            Dim queryString As String = ""
            queryString = "DELETE FROM purchases WHERE v_id = @v_id AND item = @itemName;"
            Dim cmd As SQLiteCommand = New SQLiteCommand()
            With cmd
                .CommandText = queryString
                ' Neither value is trimmed, so itemName has to match the stored text exactly.
                .Parameters.AddWithValue("@v_id", v_id)
                .Parameters.AddWithValue("@itemName", itemName)
            End With
            ' The command path adds no transaction of its own, so this delete runs inside the
            ' transaction opened above and is committed or rolled back with it.
            status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
            If status = True Then
                sqlLiteTransaction.Commit()
            End If
        End Using

        Return status
    End Function

    ''' <summary>
    ''' Inserts a tax row, or with updateDB set, updates the row whose unique_server_id matches,
    ''' using one set of parameters for both statements. The function declares no return type, so
    ''' its Boolean result is returned as Object. None of the values is trimmed.
    ''' </summary>
    Public Function insertIntoTaxTable(taxSchemeName As String, inputCredit As String, taxCategory As String,
                                            percentage As Decimal, uniqueServerID As String,
                                            Optional updateDB As Boolean = False)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoTaxTable()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO tax (scheme_name,input_credit,tax_category,percentage,unique_server_id) VALUES (@scheme_name,@input_credit,@tax_category,@percentage,@uniqueServerID);"

        ' The UPDATE uses @uniqueServerID as its key instead of writing it, so the bindings below
        ' fit both statements unchanged.
        If updateDB = True Then
            queryString = "UPDATE tax SET scheme_name=@scheme_name,input_credit=@input_credit,tax_category=@tax_category,percentage=@percentage WHERE unique_server_id=@uniqueServerID;"
        End If
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@scheme_name", taxSchemeName)
            .Parameters.AddWithValue("@input_credit", inputCredit)
            .Parameters.AddWithValue("@tax_category", taxCategory)
            .Parameters.AddWithValue("@percentage", percentage)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoTaxTable()")
        Return status
    End Function

    'Tax group
    Public Function insertIntoTaxGroupTable(group_name As String, scheme_name As String, uniqueserverid As String)
        ' Inserts one tax_group row linking a group name to a scheme name. It returns Object
        ' holding the Boolean from nativeInsertUpdateDelete, since no return type is declared.
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoTaxGroupTable()")

        Dim status As Boolean = False
        ' There is no column list, so the three values fill the table's columns in their declared
        ' order. That order has to be group_name, scheme_name and unique_server_id for the row to
        ' be stored as intended.
        Dim queryString = "INSERT INTO tax_group VALUES (@group_name,@scheme_name,@uniqueserverid);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            ' Parameters are bound by name, so the order of these calls does not have to match the
            ' placeholders in the SQL.
            .Parameters.AddWithValue("@scheme_name", scheme_name)
            .Parameters.AddWithValue("@group_name", group_name)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoTaxGroupTable()")
        Return status
    End Function

    ''' <summary>
    ''' Returns the group_name stored under the given unique_server_id, or "" when none is stored.
    ''' UpdateTaxGroupTable uses it to capture the name before renaming.
    ''' </summary>
    Public Function getGroupNameFromUniqueServerId(uniqueserverid As String) As String
        Dim retStr As String = ""
        Dim queryString As String = ""
        Dim rs As SQLiteDataReader = Nothing

        queryString = "SELECT group_name FROM tax_group WHERE unique_server_id = @uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueserverid", convertWritableString(uniqueserverid))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            retStr = rs("group_name").ToString()
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Renames a tax group and, when that succeeds, rewrites every scheme_name cell that held the
    ''' previous group name in the ten tax-related tables. A group name is therefore also used as a
    ''' scheme name in those tables. The function declares no return type, so the Boolean comes back
    ''' as Object.
    ''' </summary>
    Public Function UpdateTaxGroupTable(newGroupName As String, uniqueserverid As String)
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - UpdateTaxGroupTable()")
        Dim status As Boolean = False
        ' Read before the UPDATE, because afterwards the row would already carry newGroupName.
        Dim oldSchemeName As String = getGroupNameFromUniqueServerId(uniqueserverid)

        Dim queryString = "UPDATE tax_group SET group_name=@group_name WHERE unique_server_id=@uniqueserverid;"

        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@group_name", newGroupName)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        If status = True Then
            ' Runs only after the group row was renamed, so the scheme_name columns never point at
            ' a group name that was not written.
            updateAllTaxTablesWithNewSchemeName(newGroupName, oldSchemeName)
        End If
        logFileObj.writetolog("exiting - UpdateTaxGroupTable()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one item_measure row. Name, unit and description are trimmed, while the other text
    ''' fields are stored as given. activeStatus is reduced to the text "0" or "1", and silent is
    ''' passed on to nativeInsertUpdateDelete to hide the failure message.
    ''' </summary>
    Public Function insertItemIntoItemMeasure(itemName As String, unitsMeasure As String, subCategoryId As Integer,
                                              item_desc As String, Optional silent As Boolean = False,
                                              Optional remarks As String = "",
                                              Optional barcode As String = "",
                                              Optional sku As String = "",
                                              Optional defaultsellingprice As Decimal = 0,
                                              Optional defaultpurchaseprice As Decimal = 0,
                                              Optional defaultdiscountpercent As Decimal = 0,
                                              Optional scheme_name As String = "",
                                               Optional mrp As Decimal = 0,
                                               Optional additional_cess As Decimal = 0,
                                               Optional reOrderQty As Decimal = 50,
                                               Optional rate1 As Decimal = 0,
                                               Optional rate2 As Decimal = 0,
                                               Optional rate3 As Decimal = 0,
                                               Optional rate4 As Decimal = 0,
                                               Optional activeStatus As Integer = 1,
                                             Optional uniqueserverid As String = "") As Boolean

        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertItemIntoItemMeasure()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO item_measure (item,units_name,item_subcategory_id,item_desc,status,remarks,barcode,sku,defaultsellingprice,defaultpurchaseprice,defaultdiscountpercent,scheme_name,mrp,additional_cess,reorder_qty,rate1,rate2,rate3,rate4,unique_server_id) VALUES (@itemName,@unitMeasure,@subCategoryId,@itemDesc,@status,@remarks,@barcode,@sku,@defaultsellingprice,@defaultpurchaseprice ,@defaultdiscountpercent, @scheme_name, @mrp, @additional_cess,@reorder_qty,@rate1,@rate2,@rate3,@rate4,@uniqueserverid);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@itemName", convertWritableString(itemName))
            .Parameters.AddWithValue("@unitMeasure", convertWritableString(unitsMeasure))
            .Parameters.AddWithValue("@subCategoryId", subCategoryId)
            .Parameters.AddWithValue("@itemDesc", convertWritableString(item_desc))
            ' Only 0 counts as inactive. Any other integer, for example 2 or -1, is stored as "1".
            If activeStatus = 0 Then
                .Parameters.AddWithValue("@status", "0")
            Else
                .Parameters.AddWithValue("@status", "1")
            End If
            .Parameters.AddWithValue("@remarks", remarks)
            .Parameters.AddWithValue("@barcode", barcode)
            .Parameters.AddWithValue("@sku", sku)
            .Parameters.AddWithValue("@defaultsellingprice", defaultsellingprice)
            .Parameters.AddWithValue("@defaultpurchaseprice", defaultpurchaseprice)
            .Parameters.AddWithValue("@defaultdiscountpercent", defaultdiscountpercent)
            .Parameters.AddWithValue("@scheme_name", scheme_name)
            .Parameters.AddWithValue("@mrp", mrp)
            .Parameters.AddWithValue("@additional_cess", additional_cess)
            ' When the caller leaves it out, the re-order quantity is 50 from the parameter
            ' default.
            .Parameters.AddWithValue("@reorder_qty", reOrderQty)
            .Parameters.AddWithValue("@rate1", rate1)
            .Parameters.AddWithValue("@rate2", rate2)
            .Parameters.AddWithValue("@rate3", rate3)
            .Parameters.AddWithValue("@rate4", rate4)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With

        status = nativeInsertUpdateDelete("", silent:=silent, cmdQuery:=cmd)

        logFileObj.writetolog("return value : " & status)
        logFileObj.writetolog("exiting - insertItemIntoItemMeasure()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes an item only when it is not used on any voucher. Purchases lines with v_id -1 do not
    ''' count as use. It first looks for purchases rows with any other v_id and for any sales rows.
    ''' When neither exists, it deletes the item and then its leftover purchases, sales and order
    ''' lines, each step only after the previous one succeeded. It returns False both when the item
    ''' is in use and when a delete fails.
    ''' </summary>
    Public Function deleteInvItem(itemName As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deleteInvItem()")

        Dim rs As SQLiteDataReader = Nothing
        Dim status As Boolean = False
        Dim isItemExistInPurchases As Boolean = False
        Dim isItemExistInSales As Boolean = False
        Dim queryString As String = ""
        ' v_id != -1 leaves out the purchases rows that have -1 there. Rows with a NULL v_id are
        ' left out as well, because the comparison is not true for NULL.
        queryString = "SELECT * FROM purchases WHERE item=@itemName AND v_id != -1;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@itemName", convertWritableString(itemName))
        End With

        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            isItemExistInPurchases = True
        End If
        ' Dropping the reference does not close the reader. It stays in openReaders until
        ' closeDatabase.
        rs = Nothing

        queryString = "SELECT * FROM sales WHERE item=@itemName;"
        cmd = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@itemName", convertWritableString(itemName))
        End With

        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            isItemExistInSales = True
        End If

        ' Both flags are plain Booleans, so And evaluating both sides changes nothing. The deletes
        ' run only when both checks found no row.
        If isItemExistInPurchases = False And isItemExistInSales = False Then
            queryString = "DELETE FROM item_measure WHERE item=@itemName;"
            cmd = New SQLite.SQLiteCommand()

            With cmd
                .CommandText = queryString
                .Parameters.AddWithValue("@itemName", itemName)
            End With

            status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)

            If status = True Then
                ' The rows left for this item in purchases can only be ones the check above
                ' skipped, those with v_id -1 or NULL. This removes them.
                queryString = "DELETE FROM purchases WHERE item=@itemName;"
                cmd = New SQLite.SQLiteCommand()

                With cmd
                    .CommandText = queryString
                    .Parameters.AddWithValue("@itemName", itemName)
                End With

                status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
            End If

            If status = True Then
                queryString = "DELETE FROM sales WHERE item=@itemName;"
                cmd = New SQLite.SQLiteCommand()

                With cmd
                    .CommandText = queryString
                    .Parameters.AddWithValue("@itemName", itemName)
                End With

                status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
            End If

            If status = True Then
                ' Order lines (po_so_item) are removed last. They were not part of the in-use
                ' check, so open orders do not block deleting an item.
                queryString = "DELETE FROM po_so_item WHERE item=@itemName;"
                cmd = New SQLite.SQLiteCommand()

                With cmd
                    .CommandText = queryString
                    .Parameters.AddWithValue("@itemName", itemName)
                End With

                status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
            End If
        End If
        logFileObj.writetolog("returning - " & status)
        logFileObj.writetolog("exiting - deleteInvItem()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one units_measure row. Name, symbol and uqc are trimmed. An empty second_unit and a
    ''' zero conversion are stored as NULL rather than "" or 0, so a simple unit has no second unit
    ''' and no conversion factor.
    ''' </summary>
    Public Function insertUnitsOfMeasure(units_name As String, symbol As String, Optional silent As Boolean = False,
                                         Optional uqc As String = "", Optional isSimpleUnit As Integer = 0,
                                         Optional second_unit As String = "", Optional conversion As Integer = 0,
                                         Optional uniqueServerID As String = "") As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertUnitsOfMeasure()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO units_measure (units_name, symbol, uqc, isSimpleUnit, second_unit,conversion,unique_server_id) VALUES 
                                                        (@units_name,@symbol,@uqc,@isSimpleUnit,@second_unit,@conversion,@uniqueServerID);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@units_name", convertWritableString(units_name))
            .Parameters.AddWithValue("@symbol", convertWritableString(symbol))
            .Parameters.AddWithValue("@uqc", convertWritableString(uqc))
            .Parameters.AddWithValue("@isSimpleUnit", isSimpleUnit)
            ' An empty string becomes DBNull, so the column holds NULL instead of an empty name.
            If second_unit = "" Then
                .Parameters.AddWithValue("@second_unit", DBNull.Value)
            Else
                .Parameters.AddWithValue("@second_unit", second_unit)
            End If
            ' Zero is the marker for "no conversion" and is written as NULL. For example,
            ' conversion 12 is stored as 12, while 0 leaves the column NULL.
            If conversion = 0 Then
                .Parameters.AddWithValue("@conversion", DBNull.Value)
            Else
                .Parameters.AddWithValue("@conversion", conversion)
            End If

            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With

        status = nativeInsertUpdateDelete("", silent:=silent, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertUnitsOfMeasure()")
        Return status
    End Function

    ''' <summary>
    ''' Updates the unit row with this unique_server_id, applying the same NULL rules as
    ''' insertUnitsOfMeasure to second_unit and conversion.
    ''' </summary>
    Public Function alterUnitsInUnitMeasure(unique_server_id As String, unitName As String, symbol As String, uqc As String,
                                            Optional isSimpleUnit As Integer = 0, Optional second_unit As String = "",
                                            Optional conversion As Integer = 0) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - alterUnitsInUnitMeasure()")

        Dim status As Boolean = False

        Dim queryString As String = "UPDATE units_measure SET units_name = @unitName, symbol=@symbol, uqc=@uqc, isSimpleUnit=@isSimpleUnit, second_unit=@second_unit, conversion=@conversion WHERE unique_server_id = @unique_server_id;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@unitName", unitName)
            .Parameters.AddWithValue("@symbol", symbol)
            .Parameters.AddWithValue("@uqc", convertWritableString(uqc))
            .Parameters.AddWithValue("@isSimpleUnit", isSimpleUnit)
            If second_unit = "" Then
                .Parameters.AddWithValue("@second_unit", DBNull.Value)
            Else
                .Parameters.AddWithValue("@second_unit", second_unit)
            End If
            If conversion = 0 Then
                .Parameters.AddWithValue("@conversion", DBNull.Value)
            Else
                .Parameters.AddWithValue("@conversion", conversion)
            End If
            .Parameters.AddWithValue("@unique_server_id", unique_server_id)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - alterUnitsInUnitMeasure()")
        Return status
    End Function

    ''' <summary>
    ''' Renames an item in three tables: purchases lines whose v_id is not '-1', all sales lines,
    ''' and all order lines. The three statements run independently and status is overwritten each
    ''' time, so the return value reports only the po_so_item update.
    ''' </summary>
    Public Function alterInvInPurchasesAndSales(oldInvName As String, newInvName As String) As Boolean
        Dim logFileObj As New LogFile
        Dim cmd As SQLiteCommand

        logFileObj.writetolog("entering - alterInvInPurchasesAndSales()")

        Dim status As Boolean = False
        ' The comparison is against the text '-1'. Whether rows holding the number -1 are skipped
        ' depends on the column's type affinity.
        Dim queryString As String = "UPDATE purchases SET item=@newInvName WHERE item=@oldInvName And v_id <>'-1';"

        cmd = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newInvName", newInvName)
            .Parameters.AddWithValue("@oldInvName", oldInvName)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)

        queryString = "UPDATE sales SET item=@newInvName WHERE item=@oldInvName;"
        cmd = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newInvName", newInvName)
            .Parameters.AddWithValue("@oldInvName", oldInvName)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)

        queryString = "UPDATE po_so_item SET item=@newInvName WHERE item=@oldInvName;"
        cmd = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newInvName", newInvName)
            .Parameters.AddWithValue("@oldInvName", oldInvName)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)

        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - alterInvInPurchasesAndSales()")
        Return status
    End Function

    ''' <summary>
    ''' Overwrites every descriptive column of the item_measure row whose unique_server_id matches,
    ''' including its name. References held in purchases, sales and order lines are changed
    ''' separately by alterInvInPurchasesAndSales. activeStatus is written as given, without the 0/1
    ''' reduction that insertItemIntoItemMeasure applies.
    ''' </summary>
    Public Function alterInvInItemMeasure(oldInvName As String, newInvName As String, newUnitsName As String, itemSubcategoryId As String,
                                          itemDesc As String, remarks As String, barcode As String, sku As String, defaultsellingprice As Decimal,
                                          defaultpurchaseprice As Decimal, defaultDiscountPercentage As Decimal, scheme_name As String, mrp As Decimal,
                                          additional_cess As Decimal, reOrderQty As Decimal, rate1 As Decimal, rate2 As Decimal, rate3 As Decimal, rate4 As Decimal,
                                          uniqueserverid As String, activeStatus As Integer) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - alterInvInItemMeasure()")

        Dim rs As SQLiteDataReader = Nothing
        Dim status As Boolean = False
        ' The WHERE clause uses unique_server_id only, so this statement can rename an item
        ' without knowing its old name.
        Dim queryString As String = "UPDATE item_measure SET item=@newInvName, 
units_name=@newUnitsName, item_subcategory_id=@itemSubcategoryId, status=@activeStatus, item_desc=@itemDesc, remarks=@remarks, barcode=@barcode, sku=@sku, defaultsellingprice=@defaultsellingprice, defaultpurchaseprice=@defaultpurchaseprice, defaultdiscountpercent=@defaultDiscountPercentage, scheme_name=@scheme_name, mrp=@mrp, additional_cess = @additional_cess, reorder_qty = @reorder_qty, rate1 = @rate1, rate2 = @rate2, rate3 = @rate3, rate4 = @rate4 WHERE unique_server_id=@uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLiteCommand

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newInvName", convertWritableString(newInvName))
            .Parameters.AddWithValue("@newUnitsName", convertWritableString(newUnitsName))
            .Parameters.AddWithValue("@itemSubcategoryId", itemSubcategoryId)
            .Parameters.AddWithValue("@activeStatus", activeStatus)
            .Parameters.AddWithValue("@itemDesc", convertWritableString(itemDesc))
            .Parameters.AddWithValue("@remarks", convertWritableString(remarks))
            .Parameters.AddWithValue("@barcode", convertWritableString(barcode))
            .Parameters.AddWithValue("@sku", convertWritableString(sku))
            .Parameters.AddWithValue("@defaultsellingprice", defaultsellingprice)
            .Parameters.AddWithValue("@defaultpurchaseprice", defaultpurchaseprice)
            .Parameters.AddWithValue("@defaultDiscountPercentage", defaultDiscountPercentage)
            .Parameters.AddWithValue("@scheme_name", scheme_name)
            .Parameters.AddWithValue("@mrp", mrp)
            .Parameters.AddWithValue("@additional_cess", additional_cess)
            .Parameters.AddWithValue("@oldInvName", convertWritableString(oldInvName))
            .Parameters.AddWithValue("@reorder_qty", reOrderQty)
            .Parameters.AddWithValue("@rate1", rate1)
            .Parameters.AddWithValue("@rate2", rate2)
            .Parameters.AddWithValue("@rate3", rate3)
            .Parameters.AddWithValue("@rate4", rate4)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - alterInvInItemMeasure()")
        Return status
    End Function


    ''' <summary>
    ''' Inserts one vouchers row whose column values come from the same-named keys of the JObject,
    ''' each converted by extractJsonValueWithDBNull. The second argument of that call varies per
    ''' column and is passed as written. Only the columns named in the INSERT are written; other
    ''' columns keep the table's defaults.
    ''' </summary>
    Public Function insertVoucher(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertVoucher()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim cmd As SQLiteCommand

        extractJsonValueWithDBNull(result("ship_pincode"), 0, Nothing)
        ' Columns and placeholders are listed in matching order and bound by name. A new voucher
        ' column needs an entry in both lists and an AddWithValue call that reads its key from
        ' result.
        queryString = "INSERT INTO vouchers (v_id, debit, credit, amount, date, narration, v_type, vch_no, item_mode, invoice_type, ref_no, remarks, detail1, detail2, detail3, detail4, gstIndiaInvoice_type, place_of_supply, ecom_gstin, nature_of_transaction,  port_code,  shipping_no, shipping_date, latitude, longitude, v_time_stamp, taxRegNo, payment_mode, paid_amount, return_amount, payment_reference, bank_name, card_number, transaction_remarks, payment_link, payment_gateway, rewards_points, redeemed_points, coupon_code, extra_discount, voucher_currency, currency_exchange_rate, currency_profit_loss, detail5, detail6, detail7, detail8, detail9, detail10, e_invoice_ack_no, e_invoice_ack_date, e_invoice_irn, e_invoice_signed_invoice, e_invoice_signed_qrcode, detail11, detail12, detail13, detail14, detail15, buyer_city, buyer_pincode, ship_city, ship_pincode, transporter_name, transporter_id, vehicle_number, transpotation_mode, distance_in_km, unique_server_id) 
                                            VALUES (@v_id,@debit,@credit,@amount,@date,@narration,@v_type,@vch_no,@item_mode,@invoice_type,@ref_no,@remarks,@detail1,@detail2,@detail3,@detail4,@gstIndiaInvoice_type,@place_of_supply,@ecom_gstin,@nature_of_transaction, @port_code, @shipping_no,@shipping_date,@latitude,@longitude,@v_time_stamp,@taxRegNo,@payment_mode,@paid_amount,@return_amount,@payment_reference,@bank_name,@card_number,@transaction_remarks,@payment_link,@payment_gateway,@rewards_points,@redeemed_points,@coupon_code,@extra_discount,@voucher_currency,@currency_exchange_rate,@currency_profit_loss,@detail5,@detail6,@detail7,@detail8,@detail9,@detail10,@e_invoice_ack_no,@e_invoice_ack_date,@e_invoice_irn,@e_invoice_signed_invoice,@e_invoice_signed_qrcode,@detail11,@detail12,@detail13,@detail14,@detail15,@buyer_city,@buyer_pincode,@ship_city,@ship_pincode,@transporter_name,@transporter_id,@vehicle_number,@transpotation_mode,@distance_in_km,@unique_server_id);"
        cmd = New SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@debit", extractJsonValueWithDBNull(result("debit"), 0, Nothing))
            .Parameters.AddWithValue("@credit", extractJsonValueWithDBNull(result("credit"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
            .Parameters.AddWithValue("@date", extractJsonValueWithDBNull(result("date"), 0, Nothing))
            .Parameters.AddWithValue("@narration", extractJsonValueWithDBNull(result("narration"), 0, Nothing))
            .Parameters.AddWithValue("@v_type", extractJsonValueWithDBNull(result("v_type"), 0, Nothing))
            .Parameters.AddWithValue("@vch_no", extractJsonValueWithDBNull(result("vch_no"), 0, Nothing))
            .Parameters.AddWithValue("@item_mode", extractJsonValueWithDBNull(result("item_mode"), 1, Nothing))
            .Parameters.AddWithValue("@invoice_type", extractJsonValueWithDBNull(result("invoice_type"), 1, Nothing))
            .Parameters.AddWithValue("@ref_no", extractJsonValueWithDBNull(result("ref_no"), 0, Nothing))
            .Parameters.AddWithValue("@remarks", extractJsonValueWithDBNull(result("remarks"), 0, Nothing))
            .Parameters.AddWithValue("@detail1", extractJsonValueWithDBNull(result("detail1"), 0, Nothing))
            .Parameters.AddWithValue("@detail2", extractJsonValueWithDBNull(result("detail2"), 0, Nothing))
            .Parameters.AddWithValue("@detail3", extractJsonValueWithDBNull(result("detail3"), 0, Nothing))
            .Parameters.AddWithValue("@detail4", extractJsonValueWithDBNull(result("detail4"), 0, Nothing))
            .Parameters.AddWithValue("@gstIndiaInvoice_type", extractJsonValueWithDBNull(result("gstIndiaInvoice_type"), 1, Nothing))
            .Parameters.AddWithValue("@place_of_supply", extractJsonValueWithDBNull(result("place_of_supply"), 0, Nothing))
            .Parameters.AddWithValue("@ecom_gstin", extractJsonValueWithDBNull(result("ecom_gstin"), 0, Nothing))
            .Parameters.AddWithValue("@nature_of_transaction", extractJsonValueWithDBNull(result("nature_of_transaction"), 1, Nothing))
            .Parameters.AddWithValue("@port_code", extractJsonValueWithDBNull(result("port_code"), 0, Nothing))
            .Parameters.AddWithValue("@shipping_no", extractJsonValueWithDBNull(result("shipping_no"), 0, Nothing))
            .Parameters.AddWithValue("@shipping_date", extractJsonValueWithDBNull(result("shipping_date"), 0, Nothing))
            .Parameters.AddWithValue("@latitude", extractJsonValueWithDBNull(result("latitude"), 2, Nothing))
            .Parameters.AddWithValue("@longitude", extractJsonValueWithDBNull(result("longitude"), 2, Nothing))
            .Parameters.AddWithValue("@v_time_stamp", extractJsonValueWithDBNull(result("v_time_stamp"), 4, Nothing))
            .Parameters.AddWithValue("@taxRegNo", extractJsonValueWithDBNull(result("taxRegNo"), 0, Nothing))
            .Parameters.AddWithValue("@payment_mode", extractJsonValueWithDBNull(result("payment_mode"), 0, Nothing))
            .Parameters.AddWithValue("@paid_amount", extractJsonValueWithDBNull(result("paid_amount"), 2, Nothing))
            .Parameters.AddWithValue("@return_amount", extractJsonValueWithDBNull(result("return_amount"), 2, Nothing))
            .Parameters.AddWithValue("@payment_reference", extractJsonValueWithDBNull(result("payment_reference"), 0, Nothing))
            .Parameters.AddWithValue("@bank_name", extractJsonValueWithDBNull(result("bank_name"), 0, Nothing))
            .Parameters.AddWithValue("@card_number", extractJsonValueWithDBNull(result("card_number"), 0, Nothing))
            .Parameters.AddWithValue("@transaction_remarks", extractJsonValueWithDBNull(result("transaction_remarks"), 0, Nothing))
            .Parameters.AddWithValue("@payment_link", extractJsonValueWithDBNull(result("payment_link"), 0, Nothing))
            .Parameters.AddWithValue("@payment_gateway", extractJsonValueWithDBNull(result("payment_gateway"), 0, Nothing))
            .Parameters.AddWithValue("@rewards_points", extractJsonValueWithDBNull(result("rewards_points"), 2, Nothing))
            .Parameters.AddWithValue("@redeemed_points", extractJsonValueWithDBNull(result("redeemed_points"), 2, Nothing))
            .Parameters.AddWithValue("@coupon_code", extractJsonValueWithDBNull(result("coupon_code"), 0, Nothing))
            .Parameters.AddWithValue("@coupon_discount", extractJsonValueWithDBNull(result("coupon_discount"), 2, Nothing))
            .Parameters.AddWithValue("@extra_discount", extractJsonValueWithDBNull(result("extra_discount"), 2, Nothing))
            .Parameters.AddWithValue("@voucher_currency", extractJsonValueWithDBNull(result("voucher_currency"), 0, Nothing))
            .Parameters.AddWithValue("@currency_exchange_rate", extractJsonValueWithDBNull(result("currency_exchange_rate"), 2, Nothing))
            .Parameters.AddWithValue("@currency_profit_loss", extractJsonValueWithDBNull(result("currency_profit_loss"), 2, Nothing))
            .Parameters.AddWithValue("@detail5", extractJsonValueWithDBNull(result("detail5"), 0, Nothing))
            .Parameters.AddWithValue("@detail6", extractJsonValueWithDBNull(result("detail6"), 0, Nothing))
            .Parameters.AddWithValue("@detail7", extractJsonValueWithDBNull(result("detail7"), 0, Nothing))
            .Parameters.AddWithValue("@detail8", extractJsonValueWithDBNull(result("detail8"), 1, Nothing))
            .Parameters.AddWithValue("@detail9", extractJsonValueWithDBNull(result("detail9"), 2, Nothing))
            .Parameters.AddWithValue("@detail10", extractJsonValueWithDBNull(result("detail10"), 2, Nothing))
            .Parameters.AddWithValue("@e_invoice_ack_no", extractJsonValueWithDBNull(result("e_invoice_ack_no"), 0, Nothing))
            .Parameters.AddWithValue("@e_invoice_ack_date", extractJsonValueWithDBNull(result("e_invoice_ack_date"), 0, Nothing))
            .Parameters.AddWithValue("@e_invoice_irn", extractJsonValueWithDBNull(result("e_invoice_irn"), 0, Nothing))
            .Parameters.AddWithValue("@e_invoice_signed_invoice", extractJsonValueWithDBNull(result("e_invoice_signed_invoice"), 0, Nothing))
            .Parameters.AddWithValue("@e_invoice_signed_qrcode", extractJsonValueWithDBNull(result("e_invoice_signed_qrcode"), 0, Nothing))
            .Parameters.AddWithValue("@detail11", extractJsonValueWithDBNull(result("detail11"), 0, Nothing))
            .Parameters.AddWithValue("@detail12", extractJsonValueWithDBNull(result("detail12"), 0, Nothing))
            .Parameters.AddWithValue("@detail13", extractJsonValueWithDBNull(result("detail13"), 0, Nothing))
            .Parameters.AddWithValue("@detail14", extractJsonValueWithDBNull(result("detail14"), 0, Nothing))
            .Parameters.AddWithValue("@detail15", extractJsonValueWithDBNull(result("detail15"), 0, Nothing))
            .Parameters.AddWithValue("@buyer_city", extractJsonValueWithDBNull(result("buyer_city"), 0, Nothing))
            .Parameters.AddWithValue("@buyer_pincode", extractJsonValueWithDBNull(result("buyer_pincode"), 0, Nothing))
            .Parameters.AddWithValue("@ship_city", extractJsonValueWithDBNull(result("ship_city"), 0, Nothing))
            .Parameters.AddWithValue("@ship_pincode", extractJsonValueWithDBNull(result("ship_pincode"), 0, Nothing))
            .Parameters.AddWithValue("@transporter_name", extractJsonValueWithDBNull(result("transporter_name"), 0, Nothing))
            .Parameters.AddWithValue("@transporter_id", extractJsonValueWithDBNull(result("transporter_id"), 0, Nothing))
            .Parameters.AddWithValue("@vehicle_number", extractJsonValueWithDBNull(result("vehicle_number"), 0, Nothing))
            .Parameters.AddWithValue("@transpotation_mode", extractJsonValueWithDBNull(result("transpotation_mode"), 0, Nothing))
            .Parameters.AddWithValue("@distance_in_km", extractJsonValueWithDBNull(result("distance_in_km"), 1, Nothing))
            .Parameters.AddWithValue("@unique_server_id", extractJsonValueWithDBNull(result("unique_server_id"), 0, Nothing))
        End With
        ' A single INSERT through the command path. A duplicate v_id or unique_server_id, or any
        ' other constraint failure, returns False after nativeInsertUpdateDelete has logged it.
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - insertVoucher()")
        Return status
    End Function

    ''' <summary>
    ''' Returns True when any row of tableName has colName equal to givenName. Only the value is a
    ''' parameter; the table and column names are joined into the SQL text, so callers must pass
    ''' fixed identifiers. givenName is not trimmed.
    ''' </summary>
    Public Function checkValueAlreadyExists(givenName As String, tableName As String, colName As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - checkValueAlreadyExists()")

        Dim retVal As Boolean = True
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = ""
        ' For example, ("kg", "units_measure", "units_name") builds "SELECT * FROM units_measure
        ' WHERE units_name = @givenName;", with "kg" bound as the parameter.
        queryString = "SELECT * FROM " & tableName & " WHERE " & colName & " = @givenName;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@givenName", givenName)
        End With
        selectFromDatabase("", rs, cmd)
        If rs.Read Then
            retVal = True
        Else
            retVal = False
        End If

        logFileObj.writetolog("exiting - checkValueAlreadyExists()")
        Return retVal
    End Function

    Public Function insertIntoVoucherTaxTable(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoVoucherTaxTable()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO voucher_tax (voucher_id,scheme_name,inc_ex,amount) VALUES (@v_id,@taxSchemeName,@incEx,@amtTax);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("voucher_id"), 0, Nothing))
            .Parameters.AddWithValue("@taxSchemeName", extractJsonValueWithDBNull(result("scheme_name"), 0, Nothing))
            .Parameters.AddWithValue("@incEx", extractJsonValueWithDBNull(result("inc_ex"), 0, Nothing))
            .Parameters.AddWithValue("@amtTax", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoVoucherTaxTable()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one vouchers_all row with just id, debit, credit, amount and date from the JObject.
    ''' Other columns keep their table defaults.
    ''' </summary>
    Public Function insert_vouchers_all(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insert_vouchers_all()")

        Dim status As Boolean = False

        Dim queryString As String = "INSERT INTO vouchers_all (v_id, debit, credit, amount, date) VALUES (@v_id,@debit,@credit,@amount,@date);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@debit", extractJsonValueWithDBNull(result("debit"), 0, Nothing))
            .Parameters.AddWithValue("@credit", extractJsonValueWithDBNull(result("credit"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
            .Parameters.AddWithValue("@date", extractJsonValueWithDBNull(result("date"), 0, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insert_vouchers_all()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one combined_vouchers row from the JObject's v_id, debit, credit and amount. No date
    ''' is written.
    ''' </summary>
    Public Function insertIntoCombinedVouchersTable(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoCombinedVouchersTable()")

        Dim status As Boolean = False

        Dim queryString As String = "INSERT INTO combined_vouchers (v_id, debit, credit, amount) VALUES (@v_id,@debit,@credit,@amount);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@debit", extractJsonValueWithDBNull(result("debit"), 0, Nothing))
            .Parameters.AddWithValue("@credit", extractJsonValueWithDBNull(result("credit"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoCombinedVouchersTable()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one purchase or sale order header into po_so_vouchers. The order's account is stored
    ''' under aname, which is why updateAllVouchersTableWithNewAccountName renames that column for
    ''' these rows.
    ''' </summary>
    Public Function insertIntoPoSoVouchersTable(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoPoSoVouchersTable()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO po_so_vouchers (v_id, aname, date, amount, narration, terms, v_type, vch_no, status, item_mode, discount, round_off, coupon_code, coupon_discount, extra_discount, detail1, detail2, detail3) VALUES 
                                                         (@v_id,@aname,@date,@amount,@narration,@terms,@v_type,@vch_no,@status,@item_mode,@discount,@round_off,@coupon_code,@coupon_discount,@extra_discount,@detail1,@detail2,@detail3);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@aname", extractJsonValueWithDBNull(result("aname"), 0, Nothing))
            .Parameters.AddWithValue("@date", extractJsonValueWithDBNull(result("date"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
            .Parameters.AddWithValue("@narration", extractJsonValueWithDBNull(result("narration"), 0, Nothing))
            .Parameters.AddWithValue("@terms", extractJsonValueWithDBNull(result("terms"), 0, Nothing))
            .Parameters.AddWithValue("@v_type", extractJsonValueWithDBNull(result("v_type"), 0, Nothing))
            .Parameters.AddWithValue("@vch_no", extractJsonValueWithDBNull(result("vch_no"), 0, Nothing))
            .Parameters.AddWithValue("@status", extractJsonValueWithDBNull(result("status"), 0, Nothing))
            .Parameters.AddWithValue("@item_mode", extractJsonValueWithDBNull(result("item_mode"), 1, Nothing))
            .Parameters.AddWithValue("@discount", extractJsonValueWithDBNull(result("discount"), 2, Nothing))
            .Parameters.AddWithValue("@round_off", extractJsonValueWithDBNull(result("round_off"), 2, Nothing))
            .Parameters.AddWithValue("@coupon_code", extractJsonValueWithDBNull(result("coupon_code"), 0, Nothing))
            .Parameters.AddWithValue("@coupon_discount", extractJsonValueWithDBNull(result("coupon_discount"), 2, Nothing))
            .Parameters.AddWithValue("@extra_discount", extractJsonValueWithDBNull(result("extra_discount"), 2, Nothing))
            .Parameters.AddWithValue("@detail1", extractJsonValueWithDBNull(result("detail1"), 0, Nothing))
            .Parameters.AddWithValue("@detail2", extractJsonValueWithDBNull(result("detail2"), 1, Nothing))
            .Parameters.AddWithValue("@detail3", extractJsonValueWithDBNull(result("detail3"), 2, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoPoSoVouchersTable()")
        Return status
    End Function

    Public Function insertIntoPoSoItemTable(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoPoSoItemTable()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO po_so_item (v_id,item,rate_per_unit,units, discount, scheme_name, desc) VALUES 
                                                     (@v_id,@itemName,@ratePerUnit,@units, @discount, @scheme_name, @desc);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@itemName", extractJsonValueWithDBNull(result("item"), 0, Nothing))
            .Parameters.AddWithValue("@ratePerUnit", extractJsonValueWithDBNull(result("rate_per_unit"), 2, Nothing))
            .Parameters.AddWithValue("@units", extractJsonValueWithDBNull(result("units"), 2, Nothing))
            .Parameters.AddWithValue("@discount", extractJsonValueWithDBNull(result("discount"), 2, Nothing))
            .Parameters.AddWithValue("@scheme_name", extractJsonValueWithDBNull(result("scheme_name"), 0, Nothing))
            .Parameters.AddWithValue("@desc", extractJsonValueWithDBNull(result("desc"), 0, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoPoSoItemTable()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one po_so_tax row from typed arguments instead of a JObject. Only the scheme name is
    ''' trimmed.
    ''' </summary>
    Public Function insertIntoPoSoTaxTable(v_id As Integer, schemeName As String, amount As Decimal) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertIntoPoSoTaxTable()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO po_so_tax (v_id,scheme_name,amount) VALUES (@v_id,@scheme_name,@amount);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", v_id)
            .Parameters.AddWithValue("@scheme_name", convertWritableString(schemeName))
            .Parameters.AddWithValue("@amount", amount)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertIntoPoSoTaxTable()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes the order header whose v_id equals orderNo. The table name is a fixed literal passed
    ''' through String.Format, and the id is a parameter. The order's lines and tax rows are removed
    ''' by the two methods that follow.
    ''' </summary>
    Public Function deletePurchaseSaleOrderVouchers(orderNo As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deletePurchaseSaleOrder()")

        Dim queryString As String = String.Format("DELETE FROM {0} WHERE v_id = @orderNo", "po_so_vouchers")
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@orderNo", orderNo)
        End With
        Dim status As Boolean = False
        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        logFileObj.writetolog("exiting - deletePurchaseSaleOrder()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes every po_so_item line of the order. Because it uses the command path, it runs inside
    ''' any transaction the caller already has open on con.
    ''' </summary>
    Public Function deletePurchaseSaleOrderItem(orderNo As String) As Boolean
        Dim logFileObj As New LogFile
        Dim status As Boolean = False
        logFileObj.writetolog("entering - deletePurchaseSaleOrderItem()")
        Dim queryString As String = String.Format("DELETE FROM {0} WHERE v_id = @orderNo;", "po_so_item")
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@orderNo", orderNo)
        End With
        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        logFileObj.writetolog("exiting - deletePurchaseSaleOrderItem()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes every po_so_tax row of the order, in the same way as the line delete above.
    ''' </summary>
    Public Function deletePurchaseSaleOrderTax(orderNo As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deletePurchaseSaleOrderTax()")

        Dim queryString As String = String.Format("DELETE FROM {0} WHERE v_id = @orderNo;", "po_so_tax")
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@orderNo", orderNo)
        End With
        Dim status As Boolean = False
        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        logFileObj.writetolog("exiting - deletePurchaseSaleOrderTax()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts the bill row of a voucher: amount and due date, keyed by v_id.
    ''' </summary>
    Public Function insertBillDetails(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertBillDetails()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO bill (v_id,amount,due_date) VALUES (@v_id,@amount,@due_date);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
            .Parameters.AddWithValue("@due_date", extractJsonValueWithDBNull(result("due_date"), 0, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertBillDetails()")
        Return status
    End Function

    ''' <summary>
    ''' Links a receipt or payment voucher to a bill. The JObject key voucher_id is stored as
    ''' r_p_v_id, and b_v_id names the bill voucher.
    ''' </summary>
    Public Function insertBill_Receipt(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertBill_Receipt()")

        Dim status As Boolean = False
        Dim queryString As String = "INSERT INTO bill_receipt_payment (r_p_v_id,b_v_id,amount) VALUES (@r_p_v_id,@b_v_id,@amount);"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            ' Note the key mapping: voucher_id in the JSON, r_p_v_id in the table.
            .Parameters.AddWithValue("@r_p_v_id", extractJsonValueWithDBNull(result("voucher_id"), 0, Nothing))
            .Parameters.AddWithValue("@b_v_id", extractJsonValueWithDBNull(result("b_v_id"), 0, Nothing))
            .Parameters.AddWithValue("@amount", extractJsonValueWithDBNull(result("amount"), 2, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - insertBill_Receipt()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one item_category row. Id, name and unique_server_id are all trimmed strings. The
    ''' command created on the declaration line is replaced before use.
    ''' </summary>
    Public Function createItemCategory(categoryName As String, categoryID As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - createItemCategory()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        Dim queryString As String = "insert into item_category (category_id,category_name,unique_server_id) values (@categoryID,@categoryName,@uniqueServerID);"
        cmd = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@categoryID", convertWritableString(categoryID))
            .Parameters.AddWithValue("@categoryName", convertWritableString(categoryName))
            .Parameters.AddWithValue("@uniqueServerID", convertWritableString(uniqueServerID))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - createItemCategory()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one item_subcategory row under the given category id. Only the name is trimmed.
    ''' </summary>
    Public Function createItemSubCategory(subCategoryId As String, subCategoryName As String, categoryId As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - createItemSubCategory()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim cmd As SQLiteCommand
        Dim queryString As String = ""
        queryString = "insert into item_subcategory (subcategory_id,subcategory_name,category_id,unique_server_id) values (@subCategoryId,@subCategoryName,@categoryId,@uniqueServerID);"
        cmd = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@subCategoryId", subCategoryId)
            .Parameters.AddWithValue("@subCategoryName", convertWritableString(subCategoryName))
            .Parameters.AddWithValue("@categoryId", categoryId)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)

        logFileObj.writetolog("returning retVal: " & status)
        logFileObj.writetolog("exiting - createItemSubCategory()")
        Return status
    End Function

    ''' <summary>
    ''' Returns the category_id for a category name, or 0 when no row matches. deleteItemCategory
    ''' relies on it to turn a name into the id it deletes by.
    ''' </summary>
    Public Function getCategoryIndex(categoryName As String) As Integer
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - getCategoryIndex()")

        Dim id As Integer = 0
        Dim string_id As String = ""
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = ""
        queryString = "SELECT category_id FROM item_category WHERE category_name=@categoryName;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@categoryName", convertWritableString(categoryName))
        End With

        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            ' Reads the first column of the first row. A NULL category_id would make
            ' Convert.ToInt32 throw, because DBNull does not convert to Int32.
            id = Convert.ToInt32(rs(0))
        End If
        logFileObj.writetolog("returning retVal:" & id)

        logFileObj.writetolog("exiting - getCategoryIndex()")
        Return id
    End Function

    ''' <summary>
    ''' Deletes a subcategory matched by both name and unique_server_id, so a name alone cannot
    ''' remove it. The name "default" is refused up front and returns False.
    ''' </summary>
    Public Function deleteItemSubcategory(subCategoryName As String, uniqueServerID As String) As Boolean
        ' The test is an exact, case-sensitive string comparison, so only the lowercase spelling
        ' is protected.
        If subCategoryName = "default" Then
            Return False
        End If
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deleteItemSubcategory()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = ""
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        queryString = "DELETE FROM item_subcategory WHERE subcategory_name=@subCategoryName AND unique_server_id=@uniqueServerID;"
        cmd = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@subCategoryName", subCategoryName)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - deleteItemSubcategory()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes a category only when no subcategory points to it. The name "default" is refused.
    ''' Both steps turn the name into an id through getCategoryIndex, and it returns False when
    ''' subcategories remain.
    ''' </summary>
    Public Function deleteItemCategory(categoryName As String) As Boolean
        If categoryName = "default" Then
            Return False
        End If
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deleteItemCategory()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = ""
        ' The id returned by getCategoryIndex is an Integer joined into the SQL text. An unknown
        ' name yields 0, so both this check and the delete then target category_id 0.
        selectFromDatabase("SELECT * FROM item_subcategory WHERE category_id=" & getCategoryIndex(categoryName) & ";", rs)
        If rs.Read Then
            status = False
        Else
            ' The id is looked up a second time rather than reused; between the two lookups
            ' nothing in this method changes item_category.
            queryString = "DELETE FROM item_category WHERE category_id=" & getCategoryIndex(categoryName) & ";"
            status = nativeInsertUpdateDelete(queryString)
        End If
        logFileObj.writetolog("exiting - deleteItemCategory()")
        Return status
    End Function

    ''' <summary>
    ''' Updates a subcategory's id, name and parent category, finding the row by unique_server_id,
    ''' so its ids can change while the row keeps its identity.
    ''' </summary>
    Public Function updateItemSubcategory(subCategoryId As String, subCategoryName As String, categoryId As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateItemSubcategory()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "UPDATE item_subcategory SET subCategory_id=@subCategoryId, subcategory_name=@subCategoryName, category_id=@categoryId WHERE unique_server_id=@uniqueServerID;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@subCategoryId", subCategoryId)
            .Parameters.AddWithValue("@subCategoryName", convertWritableString(subCategoryName))
            .Parameters.AddWithValue("@categoryId", categoryId)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - updateItemSubcategory()")
        Return status
    End Function

    ''' <summary>
    ''' Updates a category's id and name, finding the row by unique_server_id. Subcategories that
    ''' reference the old category_id are not rewritten here.
    ''' </summary>
    Public Function updateItemCategory(categoryName As String, categoryID As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateItemCategory()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "UPDATE item_category SET category_id=@categoryID, category_name=@categoryName  WHERE unique_server_id=@uniqueServerID;"

        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@categoryName", convertWritableString(categoryName))
            .Parameters.AddWithValue("@categoryID", convertWritableString(categoryID))
            .Parameters.AddWithValue("@uniqueServerID", convertWritableString(uniqueServerID))
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - updateItemCategory()")
        Return status
    End Function

    ''' <summary>
    ''' Rewrites the v_id column of reference_docs from oldItemName to newItemName, so attached
    ''' documents follow a renamed key. The outcome is not returned.
    ''' </summary>
    Public Sub updateReferenceDocTable(oldItemName As String, newItemName As String)
        Dim numberOfRowsAffected As Integer = 0
        Dim status As Boolean
        Dim queryString As String = "UPDATE reference_docs set v_id=@newItemName where v_id=@oldItemName;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@newItemName", newItemName)
            .Parameters.AddWithValue("@oldItemName", oldItemName)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd, numberOfRowsAffected:=numberOfRowsAffected)
    End Sub

    ''' <summary>
    ''' Inserts one disptach_details row (document number, carrier and destination) keyed by the
    ''' voucher's v_id taken from the JObject.
    ''' </summary>
    Public Function addDispatchDetails(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - addDispatchDetails()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "INSERT INTO disptach_details (v_id,doc_no,dispatched_through,destination) VALUES (@vID,@doc_no,@dispatched_through,@destination);"

        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@vID", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@doc_no", extractJsonValueWithDBNull(result("doc_no"), 0, Nothing))
            .Parameters.AddWithValue("@dispatched_through", extractJsonValueWithDBNull(result("dispatched_through"), 0, Nothing))
            .Parameters.AddWithValue("@destination", extractJsonValueWithDBNull(result("destination"), 0, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - addDispatchDetails()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts one reference_docs row linking a stored document path and OS type to a voucher id,
    ''' all taken from the JObject.
    ''' </summary>
    Public Function addReferenceDocs(result As JObject) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - addReferenceDocs()")

        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "INSERT INTO reference_docs (v_id,doc_path,os_type,unique_server_id) VALUES (@v_id,@doc_path,@os_type,@unique_server_id);"

        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(result("v_id"), 0, Nothing))
            .Parameters.AddWithValue("@doc_path", extractJsonValueWithDBNull(result("doc_path"), 0, Nothing))
            .Parameters.AddWithValue("@os_type", extractJsonValueWithDBNull(result("os_type"), 0, Nothing))
            .Parameters.AddWithValue("@unique_server_id", extractJsonValueWithDBNull(result("unique_server_id"), 0, Nothing))
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("exiting - addReferenceDocs()")
        Return status
    End Function

    ''' <summary>
    ''' Updates the service row with this unique_server_id. When a unit name is given, that unit
    ''' must already exist in units_measure; otherwise the method returns False before touching the
    ''' table. An empty units_name skips the check and is stored as "".
    ''' </summary>
    Public Function updateService(serviceName As String, serviceDescription As String, units_name As String, remarks As String, sku As String, scheme_name As String, Optional silent As Boolean = False, Optional uniqueserverid As String = "") As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertService()")

        Dim status As Boolean = False

        ' The unit check uses checkValueAlreadyExists, which does not trim, so the name must match
        ' the stored unit exactly.
        If units_name <> "" Then
            If checkValueAlreadyExists(units_name, "units_measure", "units_name") = False Then
                Return False
            End If
        End If

        ' The service name is part of the SET list, so this method can also rename a service.
        ' po_so_item lines that reference the old name are not rewritten here.
        Dim queryString = "UPDATE service SET service_name=@serviceName,service_desc=@serviceDescription,units_name=@units_name,remarks=@remarks,sku=@sku,scheme_name=@scheme_name WHERE unique_server_id=@uniqueserverid;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@serviceName", serviceName)
            .Parameters.AddWithValue("@serviceDescription", serviceDescription)
            .Parameters.AddWithValue("@units_name", units_name)
            .Parameters.AddWithValue("@remarks", remarks)
            .Parameters.AddWithValue("@sku", sku)
            .Parameters.AddWithValue("@scheme_name", scheme_name)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With

        status = nativeInsertUpdateDelete("", silent:=silent, cmdQuery:=cmd)

        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - insertService()")
        Return status
    End Function

    ''' <summary>
    ''' Inserts a service row, with the same unit-existence check as updateService. Nothing is
    ''' trimmed, and silent is passed on to hide the failure message.
    ''' </summary>
    Public Function insertService(serviceName As String, serviceDescription As String, units_name As String, remarks As String, sku As String, scheme_name As String, Optional silent As Boolean = False, Optional uniqueserverid As String = "") As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertService()")

        Dim status As Boolean = False

        If units_name <> "" Then
            If checkValueAlreadyExists(units_name, "units_measure", "units_name") = False Then
                Return False
            End If
        End If

        Dim queryString = "INSERT INTO service (service_name,service_desc,units_name,remarks,sku,scheme_name,unique_server_id) VALUES (@serviceName,@serviceDescription,@units_name,@remarks,@sku,@scheme_name,@uniqueserverid);"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@serviceName", serviceName)
            .Parameters.AddWithValue("@serviceDescription", serviceDescription)
            .Parameters.AddWithValue("@units_name", units_name)
            .Parameters.AddWithValue("@remarks", remarks)
            .Parameters.AddWithValue("@sku", sku)
            .Parameters.AddWithValue("@scheme_name", scheme_name)
            .Parameters.AddWithValue("@uniqueserverid", uniqueserverid)
        End With

        status = nativeInsertUpdateDelete("", silent:=silent, cmdQuery:=cmd)

        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - insertService()")
        Return status
    End Function

    ''' <summary>
    ''' Deletes a service by name and, when that succeeds, the order lines whose item equals that
    ''' name. po_so_item stores service names in its item column. status starts as True but is
    ''' overwritten by the first delete.
    ''' </summary>
    Public Function deleteService(serviceName As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deleteService()")

        Dim status As Boolean = True
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString = "DELETE FROM service WHERE service_name = @serviceName;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@serviceName", serviceName)
        End With
        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        If status = True Then
            ' This step only runs after the service row is gone, so order lines are never removed
            ' for a service that still exists.
            queryString = "DELETE FROM po_so_item WHERE item=@itemName;"
            cmd = New SQLite.SQLiteCommand()

            With cmd
                .CommandText = queryString
                .Parameters.AddWithValue("@itemName", serviceName)
            End With

            status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        End If

        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - deleteService()")
        Return status
    End Function

    ''' <summary>
    ''' Returns every unique_server_id from the table matching operationName: Item, Service,
    ''' Account, UOM, WareHouse, Stock, Category, SubCategory, TaxGroup or Tax. Each id is a string,
    ''' and a NULL id converts to "". The list is empty when the query fails, because the loop
    ''' checks rs for Nothing before reading.
    ''' </summary>
    Public Function getUniqueServerIdList(operationName As String) As ArrayList
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - isAccountExist()")

        Dim retList As New ArrayList
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString = ""

        ' The names are compared exactly and case-sensitively, so "item" does not select
        ' item_measure.
        If operationName = "Item" Then
            queryString = "SELECT unique_server_id FROM item_measure;"
        ElseIf operationName = "Service" Then
            queryString = "SELECT unique_server_id FROM service;"
        ElseIf operationName = "Account" Then
            queryString = "SELECT unique_server_id FROM account_detail;"
        ElseIf operationName = "UOM" Then
            queryString = "SELECT unique_server_id FROM units_measure;"
        ElseIf operationName = "WareHouse" Then
            queryString = "SELECT unique_server_id FROM warehouse;"
        ElseIf operationName = "Stock" Then
            queryString = "SELECT unique_server_id FROM stock;"
        ElseIf operationName = "Category" Then
            queryString = "SELECT unique_server_id FROM item_category;"
        ElseIf operationName = "SubCategory" Then
            queryString = "SELECT unique_server_id FROM item_subcategory;"
        ElseIf operationName = "TaxGroup" Then
            queryString = "SELECT unique_server_id FROM tax_group;"
        ElseIf operationName = "Tax" Then
            queryString = "SELECT unique_server_id FROM tax;"
        ElseIf operationName = "POSOAndVoucher" Then

        End If


        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
        End With

        selectFromDatabase("", rs, cmd)
        ' The guard on rs keeps a failed select from throwing here; the method then returns the
        ' empty list.
        While rs IsNot Nothing AndAlso rs.Read
            retList.Add(rs("unique_server_id").ToString())
        End While

        logFileObj.writetolog("exiting - isAccountExist()")
        Return retList
    End Function

    ''' <summary>
    ''' Collects the unique_server_id of every row in passwords, in the order SQLite returns them.
    ''' The result is empty when the table has no rows or the query fails.
    ''' </summary>
    Public Function getUsersList() As ArrayList
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - getUsersList()")
        Dim retList As New ArrayList
        Dim rs As SQLiteDataReader = Nothing
        ' Passes SQL text, so the Nothing command argument is never used.
        selectFromDatabase("SELECT * FROM passwords;", rs, Nothing)
        While rs IsNot Nothing AndAlso rs.Read
            retList.Add(rs("unique_server_id").ToString())
        End While
        logFileObj.writetolog("exiting - getUsersList()")
        Return retList
    End Function

    ''' <summary>
    ''' Returns True when a service with the trimmed name exists, matched exactly against
    ''' service_name.
    ''' </summary>
    Public Function isServiceExist(service_name As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - isServiceExist()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing

        Dim queryString = ""

        queryString = "SELECT * FROM service WHERE service_name=@service_name;"

        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@service_name", convertWritableString(service_name))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            status = True
        End If

        logFileObj.writetolog("exiting - isServiceExist()")
        Return status
    End Function

    ''' <summary>
    ''' Returns True when an item_measure row has item equal to the trimmed name.
    ''' </summary>
    Public Function isItemExist(item_name As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - isItemExist()")

        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing

        Dim queryString = ""

        queryString = "SELECT * FROM item_measure WHERE item=@item_name;"

        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@item_name", convertWritableString(item_name))
        End With
        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            status = True
        End If

        logFileObj.writetolog("exiting - isItemExist()")
        Return status
    End Function

    ''' <summary>
    ''' Applied to most text before it is stored or compared, so names are kept without surrounding
    ''' spaces. VB's Trim turns "  Cash  " into "Cash" and returns "" for Nothing, so a Nothing
    ''' argument is written as an empty string rather than NULL.
    ''' </summary>
    Public Function convertWritableString(str As String) As String
        Return Trim(str)
    End Function

    Public Function insertOrUpdateDbLastSyncTime(dbSyncTimeStamp As String) As Boolean
        Dim status As Boolean = False
        Dim queryString As String = ""
        ' An existing row whose label is empty or NULL also reads as "" here, so that case takes
        ' the INSERT branch too.
        If getDbLastSyncTime() = "" Then
            queryString = "INSERT INTO settings2(name, label, status, remarks) VALUES (@name, @label, @status, @remarks);"
        Else
            queryString = "UPDATE settings2 SET label=@label, status=@status, remarks=@remarks WHERE name=@name;"
        End If

        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            ' The fixed row name is the only link between this writer and the reader in
            ' getDbLastSyncTime; both must use the same text.
            .Parameters.AddWithValue("@name", "BKW_Windows_timestamp")
            .Parameters.AddWithValue("@label", dbSyncTimeStamp)
            .Parameters.AddWithValue("@status", 0)
            .Parameters.AddWithValue("@remarks", "")
        End With

        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)

        Return status
    End Function

    ''' <summary>
    ''' Returns the label of the BKW_Windows_timestamp row in settings2, or "" when there is no such
    ''' row or the label is NULL.
    ''' </summary>
    Public Function getDbLastSyncTime() As String
        Dim retStr As String = ""

        Dim queryString As String = ""
        ' IFNULL turns NULL columns into '' or 0, so the label read below is never DBNull.
        queryString = "SELECT name, IFNULL(label,'') AS label, IFNULL(status,0) AS status, IFNULL(remarks,'') AS remarks FROM settings2 WHERE name='BKW_Windows_timestamp';"
        Dim rs As SQLiteDataReader = Nothing
        selectFromDatabase(queryString, rs, Nothing)

        If rs.Read Then
            retStr = rs("label").ToString()
        End If

        Return retStr
    End Function

    ''' <summary>
    ''' Deletes a stock row only when both its trimmed name and its trimmed unique_server_id match.
    ''' </summary>
    Public Function deleteStockEntry(stock_name As String, uniqueServerID As String) As Boolean
        Dim status As Boolean = False
        Dim queryString As String = ""

        queryString = "DELETE FROM stock WHERE stock_name=@stock_name AND unique_server_id=@uniqueServerID;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@stock_name", convertWritableString(stock_name))
            .Parameters.AddWithValue("@uniqueServerID", convertWritableString(uniqueServerID))
        End With

        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)

        Return status
    End Function

    ''' <summary>
    ''' Renames the stock row with this unique_server_id; both values are trimmed.
    ''' </summary>
    Public Function updateStockName(stockName As String, uniqueServerID As String) As Boolean
        Dim status As Boolean = False
        Dim queryString As String = ""

        queryString = "UPDATE stock SET stock_name=@stockName WHERE unique_server_id=@uniqueServerID;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uniqueServerID", convertWritableString(uniqueServerID))
            .Parameters.AddWithValue("@stockName", convertWritableString(stockName))
        End With

        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)

        Return status
    End Function

    ''' <summary>
    ''' Inserts a stock row, turning the date string into "yyyy-MM-dd" first. tempAmount is bound as
    ''' the string it arrives as, and the column's affinity decides how it is stored.
    ''' </summary>
    Public Function insertStock(stockName As String, stockDate As String, tempAmount As String, uniqueServerID As String) As Boolean
        Dim status As Boolean = False
        Dim queryString As String = ""
        Dim formattedDate As Date
        ' TryParse uses the current culture, and its result is ignored. Text it cannot parse
        ' leaves formattedDate at Date.MinValue, which is then written in that same format.
        Date.TryParse(stockDate, formattedDate)
        queryString = "INSERT INTO stock (stock_name,date,cl_bal,unique_server_id)VALUES (@stock_name, @date, @cl_bal, @uniqueServerID);"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@stock_name", convertWritableString(stockName))
            .Parameters.AddWithValue("@date", convertDateFromDisplayToSqliteFormat(formattedDate))
            .Parameters.AddWithValue("@cl_bal", tempAmount)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With
        status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        Return status
    End Function

    ''' <summary>
    ''' Deletes a warehouse by name only when no purchases or sales row refers to it through w_name.
    ''' It returns False both when the warehouse is in use and when the delete fails. The name is
    ''' never trimmed.
    ''' </summary>
    Public Function deleteWarehouseEntry(w_name As String) As Boolean
        Dim status As Boolean = False
        Dim rs As SQLiteDataReader = Nothing
        Dim isWarehouseNameExistInPurchases As Boolean = False
        Dim isWarehouseNameExistInSales As Boolean = False
        Dim queryString As String = ""
        queryString = "SELECT * FROM purchases WHERE w_name=@w_name;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@w_name", w_name)
        End With

        selectFromDatabase("", rs, cmd)
        If rs.Read Then
            isWarehouseNameExistInPurchases = True
        End If
        ' As in deleteInvItem, the first reader stays open in openReaders until closeDatabase.
        rs = Nothing

        queryString = "SELECT * FROM sales WHERE w_name=@w_name;"
        cmd = New SQLiteCommand()

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@w_name", w_name)
        End With

        selectFromDatabase("", rs, cmd)

        If rs.Read Then
            isWarehouseNameExistInSales = True
        End If

        ' Both lookups have already run, so the delete needs both flags to be False.
        If isWarehouseNameExistInPurchases = False And isWarehouseNameExistInSales = False Then
            cmd = New SQLiteCommand()
            queryString = "DELETE FROM warehouse WHERE w_name=@w_name;"
            cmd = New SQLiteCommand()

            With cmd
                .CommandText = queryString
                .Parameters.AddWithValue("@w_name", w_name)
            End With

            status = nativeInsertUpdateDelete("", cmdQuery:=cmd)
        End If

        Return status
    End Function

    ''' <summary>
    ''' Returns True when a warehouse with exactly this name exists; the name is not trimmed.
    ''' </summary>
    Public Function warehouseExists(w_name As String) As Boolean
        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "SELECT * FROM warehouse WHERE w_name=@w_name;"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@w_name", w_name)
        End With
        Dim rs As SQLiteDataReader = Nothing
        selectFromDatabase("", rs, cmd)
        If rs.Read Then
            status = True
        End If

        Return status
    End Function

    ''' <summary>
    ''' Inserts one warehouse row. Every insert writes -1 into w_p_id, and the caller supplies
    ''' unique_server_id.
    ''' </summary>
    Public Function insertWarehouse(w_name As String, w_address As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - insertWarehouse()")
        Dim status As Boolean = False
        Dim queryString As String = ""
        queryString = "INSERT INTO warehouse (w_name,w_address,w_p_id,unique_server_id) VALUES (@w_name,@w_address,@w_p_id,@uniqueServerID);"
        Dim cmd As SQLiteCommand = New SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@w_name", w_name)
            .Parameters.AddWithValue("@w_address", w_address)
            .Parameters.AddWithValue("@w_p_id", -1)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With
        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - insertWarehouse()")
        Return status
    End Function

    ''' <summary>
    ''' Updates a warehouse's name and address, finding the row by unique_server_id. purchases and
    ''' sales rows that store the old w_name are not rewritten here.
    ''' </summary>
    Public Function updateWarehouse(w_name As String, w_address As String, uniqueServerID As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - updateWarehouse()")

        Dim rs As SQLiteDataReader = Nothing
        Dim status As Boolean = False
        Dim queryString As String = "UPDATE warehouse SET w_name=@w_name, 
w_address=@w_address WHERE unique_server_id=@uniqueServerID;"
        Dim cmd As SQLiteCommand = New SQLiteCommand

        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@w_name", w_name)
            .Parameters.AddWithValue("@w_address", w_address)
            .Parameters.AddWithValue("@uniqueServerID", uniqueServerID)
        End With

        status = nativeInsertUpdateDelete("", silent:=False, cmdQuery:=cmd)
        logFileObj.writetolog("returning status : " & status)
        logFileObj.writetolog("exiting - updateWarehouse()")
        Return status
    End Function

    ''' <summary>
    ''' Returns True when units_measure has a row with the trimmed name. The value is held in the
    ''' function-name variable and returned explicitly.
    ''' </summary>
    Public Function unitOfMeasurementExists(uname As String) As Boolean
        Dim rs As SQLiteDataReader = Nothing
        Dim queryString As String = "SELECT * FROM units_measure WHERE units_name = @uname;"
        Dim cmd As SQLiteCommand = New SQLite.SQLiteCommand()
        With cmd
            .CommandText = queryString
            .Parameters.AddWithValue("@uname", convertWritableString(uname))
        End With
        selectFromDatabase("", rs, cmd)
        unitOfMeasurementExists = False
        If rs.Read Then
            unitOfMeasurementExists = True
        End If
        Return unitOfMeasurementExists
    End Function

    ''' <summary>
    ''' Returns True when the table has at least one row. The table name is joined into the SQL
    ''' text, so it must be a fixed identifier.
    ''' </summary>
    Public Function checkDataInTableExists(tableName As String) As Boolean
        Dim result As Boolean = False
        Dim rs As SQLiteDataReader = Nothing

        ' The string path is used with no command, so the optional cmdQuery stays Nothing.
        selectFromDatabase("SELECT * FROM " & tableName & ";", rs)

        If rs.Read Then
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Empties eleven master tables one by one: account_detail, company, item_category,
    ''' item_subcategory, settings, settings2, warehouse, groups, tax, tax_group and units_measure.
    ''' Voucher tables such as vouchers are not in the list. Each result is ignored, so a table that
    ''' is missing or fails to clear does not stop the rest.
    ''' </summary>
    Public Sub deleteDataFromAllTables()
        Dim logFileObj As New LogFile
        logFileObj.writetolog("entering - deleteTableData()")
        deleteTableData("account_detail")
        deleteTableData("company")
        deleteTableData("item_category")
        deleteTableData("item_subcategory")
        deleteTableData("settings")
        deleteTableData("settings2")
        deleteTableData("warehouse")
        deleteTableData("groups")
        deleteTableData("tax")
        deleteTableData("tax_group")
        deleteTableData("units_measure")
        logFileObj.writetolog("exiting - deleteTableData()")
    End Sub

    ''' <summary>
    ''' Runs DELETE FROM with no WHERE through the command path, inside whatever transaction is open
    ''' on con, so a table missing from an older company file fails only its own statement. The name
    ''' is joined into the SQL, so only fixed table names belong here.
    ''' </summary>
    Public Function deleteTableData(tableName As String) As Boolean
        Dim logFileObj As New LogFile
        logFileObj.writetolog("Deleting : " & tableName)
        Dim stat As Boolean = False
        Dim querystring As String = "DELETE FROM " & tableName & ";"
        ' stat is False when the table is missing or the delete fails. nativeInsertUpdateDelete
        ' has already logged the error, and deleteDataFromAllTables ignores the value.
        stat = nativeInsertUpdateDelete("", cmdQuery:=New SQLiteCommand(querystring))
        Return stat
    End Function
End Class
