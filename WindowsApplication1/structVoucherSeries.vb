''' <summary>
''' One voucher type's series as the single-series service returns it: its prefix (invoiceSr) and
''' its current number (invoiceSrNo).
''' </summary>
Public Structure structVoucherSeries
    Public invoiceSr As String
    Public invoiceSrNo As String

    Public Sub New(ByVal _invoiceSr As String, ByVal _invoiceSrNo As String)
        invoiceSr = _invoiceSr
        invoiceSrNo = _invoiceSrNo
    End Sub
End Structure
