''' <summary>
''' The DATA_TYPE argument of the JSON value readers, as the import code names it.
''' </summary>
Public Enum LIB_CommonDataType
    COMMON_STRING = DATA_TYPE.data_type_String
    COMMON_INTEGER = DATA_TYPE.data_type_Integer
    COMMON_DOUBLE = DATA_TYPE.data_type_Decimal
End Enum
