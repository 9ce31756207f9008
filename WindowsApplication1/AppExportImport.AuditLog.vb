' Builds the JSON body for one audit-log record. The company key is placed beside an "audit_log"
' array holding a single hashtable of the passed-in fields, and createJson serializes the whole
' object.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports System.Math
Imports System

Imports Newtonsoft.Json

Partial Module AppExportImport

    ''' <summary>
    ''' Every argument is stored as the string it arrives with, under a key of the same name.
    ''' </summary>
    Public Function insertAuditLog(uid As String, v_id As String, vch_no As String, username As String, deviceid As String, task As String, unixtimestamp As String, reason As String, json As String, remarks As String, v_type As String, v_date As String, unique_server_id As String) As String
        Dim strJson As String = ""
        Dim companyArray As New ArrayList
        Dim logWriter As New LogFile
        Dim businessObject As New Hashtable
        Dim dataReader As SQLiteDataReader = Nothing
        Try
            businessObject.Add("company_key", GlobalDefines.companyKeyForBKWeb)

            Dim data As New Hashtable
            data.Add("uid", uid)
            data.Add("v_id", v_id)
            data.Add("vch_no", vch_no)
            data.Add("username", username)
            data.Add("deviceid", deviceid)
            data.Add("task", task)
            data.Add("unixtimestamp", unixtimestamp)
            data.Add("reason", reason)
            data.Add("json", json)
            data.Add("remarks", remarks)
            data.Add("v_type", v_type)
            data.Add("v_date", v_date)
            data.Add("unique_server_id", unique_server_id)
            ' The array only ever gets this one record, so the payload is a one-element list.
            companyArray.Add(data)
            businessObject.Add("audit_log", companyArray)

        Catch ex As Exception
            logWriter.writeExceptionToLogFile(ex)
        End Try
        ' This runs even after a caught exception, so the result can lack "audit_log".
        strJson = createJson(businessObject)
        Return strJson
    End Function



End Module
