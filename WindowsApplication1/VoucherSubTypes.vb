''' <summary>
''' Voucher sub types, kept in GlobalDefines.voucherSubTypeForCreateVoucher as their number. The
''' permission check (AppUserPermissions.checkPermisions) reads 5 as a payment to a supplier, 6 as
''' an expense and 7 as an income; a journal's sub type is not checked there.
''' </summary>
Public Enum VoucherSubTypes
    journalVoucher_NO_TAX = 1
    Payment_NO_TAX = 5
    Expense_NO_TAX = 6
    Income_NO_TAX = 7
End Enum
