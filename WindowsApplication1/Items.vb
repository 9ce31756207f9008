''' <summary>
''' One inventory item on its way to a barcode label (frmBarcodeGenerator): its name and barcode,
''' and the price, category, subcategory and description the label may show.
''' </summary>
Public Class Items
    Public _Items As String
    Public _Barcode As String
    Public SalePrice As Decimal
    Public Category As String
    Public Subcategory As String
    Public Desc As String
    Public Count As Integer

    Public ReadOnly Property Items As String
        Get
            Return _Items
        End Get
    End Property

    Public ReadOnly Property Barcode As String
        Get
            Return _Barcode
        End Get
    End Property
End Class
