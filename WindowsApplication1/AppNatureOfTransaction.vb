''' <summary>
''' Converts between NatureOfTransaction values and display text, which is the member name with
''' underscores turned into spaces and trimmed. getListOfNatureOfTransaction picks the texts allowed
''' for a voucher type, returnNatureOfTransactionString turns a value into text, and
''' returnNatureOfTransactionInteger turns text back into a value. The reverse lookup depends on the
''' values running without a gap from -1 up to the last member.
''' </summary>
Module AppNatureOfTransaction

    Public Enum NatureOfTransaction
        CANCELED_VOUCHER = -1
        DEFAULT_ = 0
        PURCHASE_SEZ_EXEMPT = 1
        PURCHASE_SEZ_TAXABLE = 2
        PURCHASE_NON_GST = 3
        PURCHASE_EXEMPT_SERVICE = 4
        PURCHASE_REVERSE_CHARGE = 5
        EXPORT_EXEMPT = 6
        EXPORT_TAXABLE = 7
        SALE_SEZ_EXEMPT = 8
        SALE_SEZ_TAXABLE = 9
        PURCHASE_INELIGIBLE_ITC = 10
        REVERSAL_OF_ITC = 11
        ' The voucher screen's export and interstate checks name these. They follow on without a
        ' gap, so returnNatureOfTransactionInteger's loop (1 to Length - 2) still reaches each
        ' value, and no value has two names for Enum.GetName to choose between.
        Exports = 12
        DeemedExports = 13
        SEZExport = 14
        SEZSupplies = 15
        InterStateCompositionDealerSupply = 16
        InterStateSupplies = 17
    End Enum

    ''' <summary>
    ''' v_type is compared exactly, including case, and any other type gets only the "DEFAULT"
    ''' entry. The Purchase list jumps from 5 to 10, leaving out the export and sale values.
    ''' </summary>
    Public Function getListOfNatureOfTransaction(v_type As String) As ArrayList
        Dim myList As ArrayList = New ArrayList()
        If (v_type = "Purchase") Then
            ' "DEFAULT_" becomes "DEFAULT " and Trim removes the trailing space, giving "DEFAULT",
            ' the text returnNatureOfTransactionInteger checks for.
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 0).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 1).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 2).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 3).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 4).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 5).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 10).Replace("_", " ").Trim())
        ElseIf (v_type = "Sales") Then
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 0).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 6).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 7).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 8).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 9).Replace("_", " ").Trim())
        ElseIf (v_type = "Journal") Then
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 0).Replace("_", " ").Trim())
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 11).Replace("_", " ").Trim())
        Else
            myList.Add(System.Enum.GetName(GetType(NatureOfTransaction), 0).Replace("_", " ").Trim())
        End If
        Return myList
    End Function

    Public Function returnNatureOfTransactionString(index As Integer) As String
        ' An index with no member, such as 18, makes GetName return Nothing, and the Replace call
        ' then throws NullReferenceException.
        Return System.Enum.GetName(GetType(NatureOfTransaction), index).Replace("_", " ").Trim()
    End Function


    Public Function returnNatureOfTransactionInteger(str As String) As Integer
        Dim returnInteger As Integer = 0

        ' The loop starts at 1, so DEFAULT is handled here, although it would also fall through to
        ' 0.
        If (str = "DEFAULT") Then
            Return returnInteger
        End If
        ' GetValues has 19 entries (-1 to 17), so i runs from 1 to 17. Text for CANCELED_VOUCHER
        ' and text that matches nothing both return 0.
        For i = 1 To System.Enum.GetValues(GetType(NatureOfTransaction)).Length - 2 Step 1
            If System.Enum.GetName(GetType(NatureOfTransaction), i).Replace("_", " ").Trim() = str Then
                returnInteger = i
                Exit For
            End If
        Next
        Return returnInteger
    End Function
End Module
