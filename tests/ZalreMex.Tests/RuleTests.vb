Imports Newtonsoft.Json.Linq
Imports ZalreMex

''' <summary>The rules the sync jobs rest on: reading JSON values, the import report, dates.</summary>
Public Class RuleTests

    <Fact>
    Public Sub JsonValuesFollowTheirDataType()
        Dim row = JObject.Parse("{""qty"":""7"",""rate"":""12.5"",""bad"":""abc"",""name"":""Pen"",""none"":null}")
        ' String values are converted by the requested type: "7" as an integer gives 7, and "12.5"
        ' as a double must equal the Decimal 12.5.
        Assert.Equal(7, GlobalDefines.extractJsonValueWithDefault(row("qty"), LIB_CommonDataType.COMMON_INTEGER))
        Assert.Equal(12.5D, GlobalDefines.extractJsonValueWithDefault(row("rate"), LIB_CommonDataType.COMMON_DOUBLE))
        ' Text that is not a number gives 0 instead of an error.
        Assert.Equal(0, GlobalDefines.extractJsonValueWithDefault(row("bad"), LIB_CommonDataType.COMMON_INTEGER))
        Assert.Equal("Pen", GlobalDefines.extractJsonValueWithDefault(row("name"), LIB_CommonDataType.COMMON_STRING))
    End Sub

    <Fact>
    Public Sub MissingOrNullValuesGiveTheAskedForEmptyValue()
        Dim row = JObject.Parse("{""none"":null}")
        Dim found As Boolean = True
        ' A JSON null gives DBNull. found starts as True, so the check after the call shows that
        ' the call cleared it.
        Assert.Equal(DBNull.Value, GlobalDefines.extractJsonValueWithDBNull(row("none"), DATA_TYPE.data_type_Decimal, found))
        Assert.False(found)
        ' row("absent") is Nothing, as JObject's indexer gives for a missing key, while
        ' row("none") is a JSON null token; both cases are covered.
        Assert.Null(GlobalDefines.extractJsonValueWithNothing(row("absent")))
        Assert.Equal(0, GlobalDefines.extractJsonValueWithDefault(row("absent"), DATA_TYPE.data_type_Decimal))
        ' A null string gives "", just as a missing decimal gives 0.
        Assert.Equal("", GlobalDefines.extractJsonValueWithDefault(row("none"), DATA_TYPE.data_type_String))
    End Sub

    <Fact>
    Public Sub ImportStatusLinesArePaddedAndCounted()
        ' The report is shared global state, and emptying it first lets the check compare exactly
        ' the one line this call adds.
        GlobalDefines.importRecordReport = ""
        Dim line = GlobalDefines.addImportStatus("item", DB_TASK_TYPE.INSERT, 5, 4, False)
        ' For the four-letter name "item" the padding is 21 spaces; the arguments 5 and 4 show as
        ' (4/5), and False shows as Failed!.
        Assert.Equal(CInt(DB_TASK_TYPE.INSERT) & "-item" & New String(" "c, 21) & " :Failed!  (4/5)", line)
        Assert.Equal(vbNewLine & line, GlobalDefines.importRecordReport)
    End Sub

    <Fact>
    Public Sub SqliteDatesConvertBothWays()
        Dim db As New AppDataHelper
        Assert.Equal(New Date(2024, 2, 29), db.convertDateFromSqliteToDisplayFormat("2024-02-29"))
        Assert.Equal("2024-07-05", db.convertDateFromDisplayToSqliteFormat(New Date(2024, 7, 5)))
        ' Subtracting a day from 1 March crosses the month end in a leap year.
        Assert.Equal("2024-02-29", db.substractADay("2024-03-01"))
    End Sub

    ''' <summary>Opens, as ZalreMex does, a company file made from the desktop program's schema without the tables named.</summary>
    Private Function olderCompany(name As String, ParamArray missing() As String) As AppDataHelper
        ' A GUID in the name gives each call a fresh temp file without the listed tables. dbFile
        ' is set before the helper is made and opened, since no path is passed to the helper.
        GlobalDefines.dbFile = Servers.CompanyFile(IO.Path.Combine(IO.Path.GetTempPath(), name & "-" & Guid.NewGuid().ToString("N") & ".bk"), missing)
        Dim db As New AppDataHelper
        Assert.True(db.openDatabase())
        Return db
    End Function

    <Fact>
    Public Sub EmptySectionsSyncIntoAnOlderCompanyFileWithoutTheirTables()
        ' Older company files may lack the tax_group and passwords tables.
        Dim db = olderCompany("older-synced", "tax_group", "passwords"), empty = "{""status"":200,""response"":{""data"":[]}}"
        ' Both fetches return True for an empty data array, even though their tables are missing
        ' from the file.
        Assert.Equal({True, True}, {New AppServerAPIs().fetchTaxGroupAndUpdateDB(empty, db), New AppServerAPIs().fetchPasswordsAndUpdateDB(empty, db)})
        db.closeDatabase()
    End Sub

    <Fact>
    Public Sub FirstSyncWipesAnOlderCompanyFileInsideTheSyncTransaction()
        Dim db = olderCompany("older-first", "tax_group")
        ' The wipe runs inside a transaction that is then committed, and afterwards groups counts
        ' 0, which SQLite's COUNT returns as a Long.
        Using t = db.con.BeginTransaction()
            db.deleteDataFromAllTables()
            t.Commit()
        End Using
        Assert.Equal(0L, New Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM groups", db.con).ExecuteScalar())
        db.closeDatabase()
    End Sub
End Class
