''' <summary>
''' Codes stored with sales, purchases and debit/credit notes.
''' </summary>
Public Class Sales_Purchase_Debit_Credit_Note
    ''' <summary>
    ''' The voucher's GST kind (gstIndiaInvoice_type): 0 is intra-state, 1 is inter-state.
    ''' </summary>
    Public Enum GSTType
        cgstAndSgst = 0
        igst = 1
    End Enum

    ''' <summary>
    ''' The voucher's invoice_type, the index of the invoice type list; 2 on a sale is a delivery
    ''' challan.
    ''' </summary>
    Public Enum invoice_type
        deliveryChallan = 2
    End Enum
End Class
