' Registers the devices that open a company database and decides which one is the admin and which
' PC-numbered user name each other device gets. addDevice is the entry point: it probes the
' devices table through AppDataHelper and looks for device_<id>.json files in a folder derived
' from the open company file. It then either inserts or promotes the device as admin, or reuses a
' stored name, or picks a new PC name and writes that device's JSON file. findBestUserName
' supplies free PC names from the passwords table, and removeAdminDevice demotes a device back to
' such a name. Each public method opens and closes its own connection.
Imports System.IO
Imports System.Data.SQLite
Module AppDevices

    ''' <summary>
    ''' Set only by generateAdminDeviceDetail, which clears both first, so they hold the first admin
    ''' row found or stay empty.
    ''' </summary>
    Public adminDeviceId As String
    Public adminDeviceName As String

    ''' <summary>
    ''' Fills the caller's list with every uname in the passwords table, then returns the smallest
    ''' PC&lt;n&gt; from n = 1 not in it; for example {admin, PC1, PC2} gives PC3. The filled list
    ''' stays with the caller for further checks.
    ''' </summary>
    Private Function findBestUserName(ByRef arrUName As ArrayList) As String

        'populate the array with UserNames used in past from the database
        Dim [dO] As New AppDataHelper
        Try
            [dO].openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            Dim sSqlq As String = "SELECT uname FROM passwords;"
            [dO].selectFromDatabase(sSqlq, reader, Nothing)
            Do While reader.Read
                arrUName.Add(reader(0).ToString)
            Loop
        Catch ex As Exception
            ' A read failure is logged and the search goes on with whatever names were read before
            ' it.
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            [dO].closeDatabase()
        End Try

        Dim baseStringUName As String = "PC"
        Dim i As Integer = 0
        Dim otherStringUName As String = ""

        ' The body runs before the test, so numbering starts at PC1; IndexOf compares
        ' case-sensitively, so pc1 does not block PC1.
        Do
            i = i + 1
            otherStringUName = baseStringUName & i
        Loop While arrUName.IndexOf(otherStringUName) <> -1

        findBestUserName = otherStringUName

    End Function

    ''' <summary>
    ''' Builds a folder beside the company file, named after it without extension (C:\Data\books.db
    ''' gives C:\Data\books), and creates it on first use so callers can list and write files there.
    ''' </summary>
    Public Function returnCompanyFolderPath() As String
        Dim fileName As String = frmNewMainMenu.fname
        Dim directoryPath As String = Path.GetDirectoryName(fileName)
        Dim filenameWithoutExt As String = Path.GetFileNameWithoutExtension(fileName)

        Dim companyFolderPath As String = directoryPath
        companyFolderPath = Path.Combine(companyFolderPath, filenameWithoutExt)
        If Not Directory.Exists(companyFolderPath) Then
            Directory.CreateDirectory(companyFolderPath)
        End If
        Return companyFolderPath
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal, e.g. it's becomes
    ''' it''s; Nothing gives an empty string.
    ''' </summary>
    Private Function escapeSqlText(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return value.ToString().Replace("'", "''")
    End Function


    ''' <summary>
    ''' Returns admin when this device is or becomes the admin, otherwise a stored or newly chosen
    ''' PC name; an exception is logged and gives an empty string. Only the admin paths write to the
    ''' devices table; the others read an existing name or write device_&lt;id&gt;.json.
    ''' </summary>
    Public Function addDevice(ByVal deviceId As String) As String

        Dim retVal As Boolean = False
        Dim retUName As String = ""
        Dim [dO] As New AppDataHelper
        Try
            [dO].openDatabase("")
            Dim adminExists As Boolean = False
            Dim deviceExists As Boolean = False
            Dim deviceIsAdmin As Boolean = False
            Dim makeAdmin As Boolean = False

            Dim insertDeviceSql As String = ""
            Dim deviceType As String = ""
            Dim deviceName As String = ""
            ' An unreadable machine name leaves deviceName empty instead of stopping registration.
            Try
                deviceName = SystemInformation.ComputerName
            Catch ex As Exception

            End Try

            Dim companyReadMeFolderPath As String = returnCompanyFolderPath()
            Dim cerFilename As String = "device_" & deviceId & ".json"
            Dim cerPath As String = Path.Combine(companyReadMeFolderPath, cerFilename)

            Dim isDeviceJsonExists As Boolean = FileIO.FileSystem.FileExists(cerPath)

            Dim IsThereAnyDeviceFileExistsInFolder As Boolean = False
            ' These files record PC names already handed to devices that have no row in the table.
            Dim arrDeviceFiles() As String = Directory.GetFiles(companyReadMeFolderPath, "device_*.json", SearchOption.TopDirectoryOnly) 'get list of device files from company folder
            If arrDeviceFiles.Length > 0 Then
                IsThereAnyDeviceFileExistsInFolder = True
            End If

            Dim reader As SQLiteDataReader = Nothing

            'check if some device is assigned admin
            [dO].selectFromDatabase(String.Format("SELECT * FROM devices WHERE isAdmin=1;"), reader, Nothing)
            If reader.Read() Then
                adminExists = True
            End If
            reader = Nothing

            'check that the device in context is in the database or not
            [dO].selectFromDatabase(String.Format("SELECT * FROM devices WHERE device_id='{0}';", escapeSqlText(deviceId)), reader, Nothing)
            If reader.Read() Then
                deviceExists = True
                deviceType = reader("device_type").ToString()
            End If
            reader = Nothing

            'check that the device in context is the admin
            [dO].selectFromDatabase(String.Format("SELECT * FROM devices WHERE device_id='{0}' AND isAdmin=1;", escapeSqlText(deviceId)), reader, Nothing)
            If reader.Read() Then
                deviceIsAdmin = True
            End If
            reader = Nothing
            ' An empty devices table means this is the first device, and it becomes the admin
            ' regardless of the other probes.
            [dO].selectFromDatabase(String.Format("SELECT * FROM devices;", deviceId), reader, Nothing)
            If reader.Read() Then
                makeAdmin = False
            Else
                makeAdmin = True
            End If

            If makeAdmin Then
                Dim tempDeviceType As String = "PC"
                insertDeviceSql = String.Format("INSERT INTO {0} (device_id,device_type,isAdmin,device_name) VALUES ('{1}','{2}',1 ,'{3}');", _
                                                "devices", escapeSqlText(deviceId), tempDeviceType, escapeSqlText(deviceName))
                retVal = [dO].nativeInsertUpdateDelete(insertDeviceSql, False, Nothing, False)
                retUName = "admin"
            Else
                ' With an admin elsewhere, a name is reused from the device's row first, then from
                ' its own JSON file; only when neither exists is a new PC name chosen.
                If adminExists Then
                    If deviceIsAdmin Then 'this device is already the admin
                        retUName = "admin"
                    Else
                        'if admin is existing in database then this device will be assigned user name
                        If deviceExists Then 'if the device is already existing in database then we will not change the user name
                            retUName = deviceType
                        Else
                            If isDeviceJsonExists Then 'if the device json is already there then we will not change the user name
                                retUName = AppExportImport.returnUserNameFromDevice(cerPath)
                            Else
                                If IsThereAnyDeviceFileExistsInFolder Then
                                    Dim ArrDeviceNames As New ArrayList
                                    Dim existingDeviceName As String = ""
                                    For Each itemDeviceFile As String In arrDeviceFiles
                                        existingDeviceName = AppExportImport.returnUserNameFromDevice(itemDeviceFile)
                                        ' Mid(name, 3) skips the first two characters and TryParse
                                        ' leaves 0 for a non-numeric rest, so PC7 gives 7 and PCx
                                        ' gives 0.
                                        If existingDeviceName.Contains("PC") Then
                                            ArrDeviceNames.Add(existingDeviceName)
                                        End If
                                    Next
                                    If ArrDeviceNames.Count > 0 Then
                                        ArrDeviceNames.Sort()
                                        Dim maxDeviceNumber As Integer = -1
                                        For Each itemDeviceName As String In ArrDeviceNames
                                            Dim itemNumber As Integer = 0
                                            Int32.TryParse(Mid(itemDeviceName, 3), itemNumber)
                                            If itemNumber > maxDeviceNumber Then
                                                maxDeviceNumber = itemNumber
                                                existingDeviceName = itemDeviceName
                                            End If
                                        Next
                                        ' Numbering resumes after the highest file number: files
                                        ' PC1 and PC3 give i = 3, so PC4 is tried first, and PC5
                                        ' follows if PC4 is in the passwords table.
                                        Dim i As Integer = 0
                                        Int32.TryParse(Mid(existingDeviceName, 3), i)

                                        Dim arrUName As New ArrayList
                                        ' Called to fill arrUName from the passwords table; its
                                        ' return value is replaced by the name the loop below
                                        ' chooses.
                                        retUName = findBestUserName(arrUName)

                                        Do
                                            i = i + 1
                                            existingDeviceName = "PC" & i
                                        Loop While arrUName.Contains(existingDeviceName)
                                        retUName = existingDeviceName

                                        ' Writing the file lets the next call for this device find
                                        ' its name through isDeviceJsonExists.
                                        Dim idWriteText As String = AppExportImport.insertDevice(deviceId, existingDeviceName, 0, deviceName)
                                        File.WriteAllText(cerPath, idWriteText)
                                    Else

                                        Dim arrUName As New ArrayList
                                        retUName = findBestUserName(arrUName)
                                        Dim idWriteText As String = AppExportImport.insertDevice(deviceId, retUName, 0, deviceName)
                                        File.WriteAllText(cerPath, idWriteText)

                                    End If

                                Else
                                    Dim arrUName As New ArrayList
                                    retUName = findBestUserName(arrUName)
                                    Dim idWriteText As String = AppExportImport.insertDevice(deviceId, retUName, 0, deviceName)
                                    File.WriteAllText(cerPath, idWriteText)
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Devices exist but none is admin, so this device takes the role: its row is
                    ' promoted with a refreshed name, or a new admin row of type PC is inserted.
                    If deviceExists Then
                        insertDeviceSql = String.Format("UPDATE {0} SET isAdmin=1, device_name='" & escapeSqlText(deviceName) & "' WHERE device_id='{1}';", _
                                              "devices", escapeSqlText(deviceId))

                        retVal = [dO].nativeInsertUpdateDelete(insertDeviceSql, False, Nothing, False)
                        retUName = "admin"
                    Else
                        Dim tempDeviceType As String = "PC"
                        insertDeviceSql = String.Format("INSERT INTO {0} (device_id,device_type,isAdmin,device_name) VALUES ('{1}','{2}',1,'{3}');", _
                                                        "devices", escapeSqlText(deviceId), tempDeviceType, escapeSqlText(deviceName))
                        retVal = [dO].nativeInsertUpdateDelete(insertDeviceSql, False, Nothing, False)
                        retUName = "admin"
                    End If
                End If
            End If
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex)
            retUName = ""
        Finally
            [dO].closeDatabase()
        End Try
        addDevice = retUName
    End Function


    ''' <summary>
    ''' Clears the admin flag and refreshes device_name. When device_type has no positive number
    ''' after its first two characters (admin leaves min, which parses to 0) or the row is missing,
    ''' a fresh name from findBestUserName is written to device_type; PC4 is kept. Returns what
    ''' nativeInsertUpdateDelete reports, or False on an exception.
    ''' </summary>
    Public Function removeAdminDevice(deviceId) As Boolean

        Dim retValue As Boolean = False
        Dim userNameFromPasswordTable As Boolean = False
        Dim userNameFromPasswordTable_str As String = ""

        Dim [dO] As New AppDataHelper
        Try
            [dO].openDatabase("")

            Dim deviceTypeExisting As String = ""
            Dim reader As SQLiteDataReader = Nothing
            [dO].selectFromDatabase(String.Format("SELECT * FROM {0} WHERE device_id='{1}';", "devices", escapeSqlText(deviceId)), reader, Nothing)
            If reader.Read() Then
                deviceTypeExisting = reader("device_type").ToString
                ' An empty type keeps the flag off, so the update leaves it empty; a type shorter
                ' than two characters makes Substring throw, and the Catch logs it.
                If deviceTypeExisting <> "" Then
                    Dim userIndex As String = deviceTypeExisting.Substring(2)
                    Dim uInt As Integer = 0
                    Int32.TryParse(userIndex, uInt)
                    If uInt = 0 Then
                        userNameFromPasswordTable = True
                    End If

                End If
            Else
                ' With no row, a name is still chosen, but the UPDATE below matches nothing.
                userNameFromPasswordTable = True
            End If

            Dim SqlQ As String = ""

            Dim deviceName As String = ""
            deviceName = SystemInformation.ComputerName

            If userNameFromPasswordTable Then
                Dim ArrUName As New ArrayList
                userNameFromPasswordTable_str = findBestUserName(ArrUName)
                SqlQ = String.Format("UPDATE {0} SET isAdmin=0, device_type='{2}', device_name='" & escapeSqlText(deviceName) & "' WHERE device_id='{1}';", _
                                     "devices", escapeSqlText(deviceId), escapeSqlText(userNameFromPasswordTable_str))
                retValue = [dO].nativeInsertUpdateDelete(SqlQ, False, Nothing, False)
            Else
                SqlQ = String.Format("UPDATE {0} SET isAdmin=0, device_name='" & escapeSqlText(deviceName) & "' WHERE device_id='{1}';", _
                "devices", escapeSqlText(deviceId))
                retValue = [dO].nativeInsertUpdateDelete(SqlQ, False, Nothing, False)
            End If

        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex)
        Finally
            [dO].closeDatabase()
        End Try
        ' Runs after the connection is closed and only when a new name was picked, so the
        ' passwords table gains that name and later findBestUserName calls skip it.
        If userNameFromPasswordTable Then
            If userNameFromPasswordTable_str <> "" Then
                AppExportImport.addUserInPasswordsTable(userNameFromPasswordTable_str)
            End If
        End If

        removeAdminDevice = retValue

    End Function

    ''' <summary>
    ''' True only for a row with this id and isAdmin=1; any error is swallowed and gives False.
    ''' </summary>
    Public Function isThisDeviceAdmin(deviceId) As Boolean
        Dim retVal As Boolean = False
        Dim sqlq As String = ""

        Dim [dO] As New AppDataHelper
        Try
            [dO].openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            sqlq = String.Format("SELECT * FROM {0} WHERE device_id='{1}' and isAdmin=1;", "devices", escapeSqlText(deviceId))
            [dO].selectFromDatabase(sqlq, reader, Nothing)
            If reader.Read() Then
                retVal = True
            End If
        Catch ex As Exception

        Finally
            [dO].closeDatabase()
        End Try
        isThisDeviceAdmin = retVal

    End Function

    ''' <summary>
    ''' Returns the first admin row's id, or an empty string when none exists or the query fails.
    ''' </summary>
    Public Function generateAdminDeviceDetail() As String

        adminDeviceId = ""
        adminDeviceName = ""
        Dim [dO] As New AppDataHelper
        Try
            [dO].openDatabase("")
            Dim sqlq As String = ""
            sqlq = String.Format("SELECT * FROM {0} WHERE isAdmin=1;", "devices")
            Dim reader As SQLiteDataReader = Nothing
            [dO].selectFromDatabase(sqlq, reader, Nothing)
            ' Checking the column names lets a devices table without device_name still yield the
            ' id instead of failing on the lookup.
            Dim isDeviceNameColumnExists As Boolean = False
            Dim FieldCount As Integer = reader.FieldCount
            For i As Integer = 0 To FieldCount - 1
                If reader.GetName(i) = "device_name" Then
                    isDeviceNameColumnExists = True
                    Exit For
                End If
            Next

            If reader.Read() Then
                adminDeviceId = reader("device_id")
                If isDeviceNameColumnExists Then
                    If Not IsDBNull(reader("device_name")) Then
                        adminDeviceName = reader("device_name")
                    End If
                End If
            End If

        Catch ex As Exception
        Finally
            [dO].closeDatabase()
        End Try

        generateAdminDeviceDetail = adminDeviceId

    End Function

End Module
