Partial Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblWeightExample As System.Windows.Forms.Label
    Friend WithEvents lblCountExample As System.Windows.Forms.Label
    Friend WithEvents lblHeightExample As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtBarcodeLable As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblColorPreview As System.Windows.Forms.Label
    Friend WithEvents cmdFGColor As System.Windows.Forms.Label
    Friend WithEvents cmdBGColor As System.Windows.Forms.Label
    Friend WithEvents bgColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents foreColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents chkDisplayAuthSignInNextLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents txtTimeStamp As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkDisplayBatchExpiryAsDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayItemImage As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents chkDisplayRatePer As System.Windows.Forms.CheckBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryChallanFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents chkDisplayFreeItems As System.Windows.Forms.CheckBox
    Friend WithEvents txtFreeItems As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableMultipleDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMultiDiscount As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayMultipleDiscountInSingleColumn As System.Windows.Forms.CheckBox
    Friend WithEvents txtDiscount3 As System.Windows.Forms.TextBox
    Friend WithEvents lblMultiDiscount3 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMultiDiscount2 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount2 As System.Windows.Forms.TextBox
    Friend WithEvents lblMultiDiscount1 As System.Windows.Forms.Label
    Friend WithEvents nudDis1ColSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDis2ColSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDis3ColSize As System.Windows.Forms.NumericUpDown
End Class
