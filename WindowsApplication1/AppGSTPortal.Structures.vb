Option Strict Off
Option Explicit On

Partial Public Class AppGSTPortal

    ''' <summary>
    ''' In a Structure, Dim declares a public field. An unfilled record holds Nothing in its strings
    ''' and 0 in its Decimals. Its dates (voucher_date, originalInvoiceDate) are text, so their
    ''' format is whatever the code filling them wrote.
    ''' </summary>
    Public Structure gstr2Type

        Dim particulars As String
        Dim gstin As String
        Dim stateCodeWithStateName As String
        Dim vchNo As String
        Dim supplierInvoiceNo As String
        Dim eligibilityForITC As String
        Dim supplyType As String
        Dim voucher_date As String
        Dim invoice_amount As Decimal
        Dim rate As Decimal
        Dim taxableAmount As Decimal
        Dim igst As Decimal
        Dim cgst As Decimal
        Dim sgst As Decimal
        Dim cess As Decimal
        Dim originalInvoiceNumber As String
        Dim originalInvoiceDate As String
        Dim documentType As String
        Dim preGST As String
        Dim v_id As String
    End Structure

    ''' <summary>
    ''' Every field is a String, including the dates and exempt, so any comparison of these values
    ''' is textual rather than by date or number.
    ''' </summary>
    Public Structure GSTRecordSet

        ''' <summary>
        ''' No structure in this file has a constructor or methods, so each field must be set one by
        ''' one after declaring a variable of the type.
        ''' </summary>
        Dim customer As String
        Dim supplier As String
        Dim stateName As String
        Dim stateCode As String
        Dim purchaseDate As String
        Dim saleDate As String
        Dim exempt As String
    End Structure

    Public Structure gstr1B2B

        Dim gstin As String
        Dim vch_no As String
        ''' <summary>
        ''' Unlike gstr2Type, the voucher date here is a Date. An unset one is Date.MinValue rather
        ''' than Nothing.
        ''' </summary>
        Dim voucher_date As Date
        Dim invoice_amount As Decimal
        Dim place_of_supply As String
        Dim reverse_charge As String
        Dim invoice_type As String
        Dim ecom_gstin As String
        Dim rate As Decimal
        ''' <summary>
        ''' One Dim declares all three fields; the As Decimal applies to each name in the list.
        ''' </summary>
        Dim cgst, sgst, igst As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        ''' <summary>
        ''' isIgst is False until set, so code reading it cannot tell an unset record from one set
        ''' to False.
        ''' </summary>
        Dim isIgst As Boolean
    End Structure

    Public Structure gstr1B2CL
        Dim vch_no As String
        Dim voucher_date As Date
        Dim invoice_amount As Decimal
        Dim place_of_supply As String
        Dim rate As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        Dim ecom_gstin As String
        Dim cgst, sgst, igst As Decimal
        Dim isIgst As Boolean
    End Structure

    ''' <summary>
    ''' Unlike gstr1B2CL, this type has no voucher number, date or invoice amount. A value carries
    ''' only type, place, rate and amounts.
    ''' </summary>
    Public Structure gstr1B2CS

        Dim type As String
        Dim place_of_supply As String
        Dim rate As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        Dim ecom_gstin As String
        Dim cgst, sgst, igst As Decimal
        Dim isIgst As Boolean
    End Structure
    Public Structure gstr1CDNR

        Dim gstin As String
        Dim original_inv_no As String
        ''' <summary>
        ''' The original invoice date is text while note_vch_date is a Date, so the two need
        ''' different handling when compared or formatted.
        ''' </summary>
        Dim original_inv_date As String
        Dim note_vch_no As String
        Dim note_vch_date As Date
        Dim document_type As String
        Dim reason As String
        Dim place_of_supply As String
        Dim note_voucher_value As Decimal
        Dim rate As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        Dim pre_gst As String
        Dim cgst, sgst, igst As Decimal
        Dim isIgst As Boolean
    End Structure

    Public Structure gstr1CDNUR

        Dim ur_type As String
        Dim note_vch_no As String
        Dim note_vch_date As Date
        Dim document_type As String
        Dim original_inv_no As String
        Dim original_inv_date As String
        Dim reason As String
        Dim place_of_supply As String
        Dim note_voucher_value As Decimal
        Dim rate As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        Dim pre_gst As String
        Dim cgst, sgst, igst As Decimal
        Dim isIgst As Boolean
    End Structure
    Public Structure gstr1Export

        Dim gstin As String
        Dim vch_no As String
        Dim voucher_date As Date
        Dim invoice_amount As Decimal
        Dim port_code As String
        Dim shipping_no As String
        ''' <summary>
        ''' The shipping date is kept twice, as text and as a Date. Nothing here keeps the two in
        ''' step, so whoever fills one must fill the other.
        ''' </summary>
        Dim shipping_date_string As String
        Dim shipping_date_date As Date
        Dim invoice_type As String
        Dim ecom_gstin As String
        Dim rate As Decimal
        Dim taxable_value As Decimal
        Dim cess As Decimal
        Dim cgst As Decimal
        Dim sgst As Decimal
        Dim igst As Decimal
        Dim isIgst As Boolean
    End Structure

    Public Structure Struct32DetailSection
        Dim POS As String
        Dim vchNo As String
        Dim vchDate As String
        Dim vchValue As Decimal
        Dim vchTaxableValue As Decimal
        Dim vchIGST As Decimal
        ''' <summary>
        ''' taxRate is text here, while other types in this file hold rate as Decimal.
        ''' </summary>
        Dim taxRate As String
        Dim Particulars As String
        Dim vchId As String
    End Structure

    Public Structure gstr1HSNSummary

        Dim itemName As String
        Dim hsn As String
        Dim description As String
        Dim uqc As String
        Dim total_qty As Decimal
        Dim total_value As Decimal
        Dim total_taxable_value As Decimal
        Dim igst As Decimal
        Dim cgst As Decimal
        Dim sgst As Decimal
        Dim cess As Decimal
        ''' <summary>
        ''' Rates are kept beside the amounts rather than derived from them, so an amount and its
        ''' rate can disagree if only one is updated.
        ''' </summary>
        Dim igst_rate As Decimal
        Dim cgst_rate As Decimal
        Dim sgst_rate As Decimal
        Dim cess_rate As Decimal
    End Structure

    Public Structure StructITC
        ''' <summary>
        ''' One Dim declares four String fields; the next declares five Decimal fields.
        ''' </summary>
        Dim vchId, Particulars, vchNo, vchDate As String
        Dim vchValue As Decimal
        Dim vchTaxableValue, vchIGST, vchCGST, vchSGST, vchCESS As Decimal
    End Structure

    Public Structure gstr9FromGSTR1

        ''' <summary>
        ''' Hashtable fields are references and start as Nothing. Copying the structure copies the
        ''' references, so both copies then share and change the same tables.
        ''' </summary>
        Dim B2CL_HashMap As Hashtable
        Dim B2CS_HashMap As Hashtable
        Dim B2B_HashMap As Hashtable
        Dim Export_HashMap As Hashtable

        Dim CDNR_HashMap As Hashtable
        ''' <summary>
        ''' HSN_Summary is a String declared in the same list as the Html fields.
        ''' </summary>
        Dim B2CL_Html, B2CS_Html, B2B_Html, Export_Html, CDNR_Html, HSN_Summary As String

    End Structure
    Public Structure gstr9FromGSTR2
        ''' <summary>
        ''' Like gstr9FromGSTR1, the Hashtables start as Nothing and are shared by any copy of the
        ''' structure.
        ''' </summary>
        Dim B2CInwardSupplyReverse_HashMap As Hashtable
        Dim CDNR_HashMap As Hashtable
        Dim B2CInwardSupplyReverse_Html As String
        Dim CDNR_Html As String
        Dim HSN_Summary As String

    End Structure
    Public Structure gstr9FromGSTR3B

        ''' <summary>
        ''' Both amounts start at 0, so a value left unset reads as a zero total.
        ''' </summary>
        Dim Exempted_TaxableValue As Decimal
        Dim Nilrated_TaxableValue As Decimal
        Dim NilExempted_Html As String
    End Structure

    ''' <summary>
    ''' All five Decimals start at 0, so a new Gstr9Total can have amounts added into it directly.
    ''' </summary>
    Public Structure Gstr9Total
        Dim taxableAmt As Decimal
        Dim cgst As Decimal
        Dim sgst As Decimal
        Dim igst As Decimal
        Dim cess As Decimal
    End Structure

End Class
