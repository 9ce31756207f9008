' Reads one JSON token as a string, Integer, Decimal or Long for the import code. The three public
' readers all call extractValueFromJSON and differ only in what a missing or JSON-null token
' yields: DBNull.Value, Nothing, or an empty string or zero by type. hasSomeValue tells the caller
' whether the token held anything at all, even when that text then fails to convert.
Partial Module GlobalDefines
    Public Function extractJsonValueWithDBNull(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "DBNull", valueDataType, hasSomeValue)
    End Function
    Public Function extractJsonValueWithNothing(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "Nothing", valueDataType, hasSomeValue)
    End Function
    Public Function extractJsonValueWithDefault(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "Default", valueDataType, hasSomeValue)
    End Function
    Private Function extractValueFromJSON(ByVal value As Newtonsoft.Json.Linq.JToken, returnTypeForNoData As String,
                                          valueDataType As Integer, ByRef hasSomeValue As Boolean) As Object
        Dim returnValue As Object

        ' An absent token or a JSON null counts as no data, but an empty string token still counts
        ' as a value.
        If Not IsNothing(value) AndAlso Not IsNothing(value.ToString()) AndAlso value.Type.ToString() <> "Null" Then
            Select Case valueDataType
                Case DATA_TYPE.data_type_Integer
                    returnValue = 0
                    ' A failed TryParse writes 0 back, so "12.5" or "abc" read as Integer gives 0
                    ' while hasSomeValue is still True.
                    Integer.TryParse(value.ToString(), returnValue)
                Case DATA_TYPE.data_type_Decimal
                    returnValue = 0
                    Decimal.TryParse(value.ToString(), returnValue)
                Case DATA_TYPE.data_type_Long
                    returnValue = 0
                    Long.TryParse(value.ToString(), returnValue)
                ' data_type_Date and any unknown code come back as the token's text, unconverted.
                Case Else 'as string
                    returnValue = value.ToString()
            End Select
            hasSomeValue = True
        Else
            Select Case returnTypeForNoData
                Case "DBNull"
                    returnValue = DBNull.Value
                Case "Nothing"
                    returnValue = Nothing
                Case Else
                    ' With the default mode, Integer, Decimal and Long give 0; String, Date and
                    ' any other code give an empty string.
                    If valueDataType = DATA_TYPE.data_type_String Then
                        returnValue = ""
                    ElseIf valueDataType = DATA_TYPE.data_type_Integer OrElse valueDataType = DATA_TYPE.data_type_Decimal OrElse valueDataType = DATA_TYPE.data_type_Long Then
                        returnValue = 0
                    Else
                        returnValue = ""
                    End If
            End Select
            hasSomeValue = False
        End If

        Return returnValue
    End Function

    Public Enum DATA_TYPE
        data_type_String = 0
        data_type_Integer = 1
        data_type_Decimal = 2
        data_type_Date = 3
        data_type_Long = 4

    End Enum
End Module
