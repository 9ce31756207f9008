' Partial form class holding the control fields and a few private working values for a Windows
' Forms screen with employee details and salary-head inputs. The DesignerGenerated attribute marks
' it as the designer's half, so layout and control creation live in the designer's
' InitializeComponent, not here. The controls cover name, code, address lines, pincode, country
' and state, gender, phone, email, department, designation, salary head, fixed/variable choice,
' basic salary and net head amount, plus grid columns covering employee, bank, family and
' salary-head details. The private fields at the end stay Nothing or zero until other code of the
' class assigns them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreateEmployee
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one moves any
    ''' Handles-clause handlers to the new instance and detaches them from the old one, so swap
    ''' controls through the field rather than around it.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declared as a Friend field so other code in the same assembly can read and change the grid
    ''' directly, not only this form.
    ''' </summary>
    Friend WithEvents dgEmployee As System.Windows.Forms.DataGridView
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents txtCAdd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPincode As System.Windows.Forms.TextBox
    Friend WithEvents lblPincode As System.Windows.Forms.Label
    ''' <summary>
    ''' Country and state are separate combo boxes; anything linking the state list to the chosen
    ''' country has to be written in code.
    ''' </summary>
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbStateName As System.Windows.Forms.ComboBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlExpDateFormat As System.Windows.Forms.Panel
    Friend WithEvents rdoOther As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMale As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFemale As System.Windows.Forms.RadioButton
    Friend WithEvents txtEmailId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents lblPercentage As System.Windows.Forms.Label
    Friend WithEvents cmbSalaryHead As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Fixed and variable radio buttons sit beside Panel1, but which container holds them is set in
    ''' the designer, and only buttons sharing a container exclude each other automatically.
    ''' </summary>
    Friend WithEvents rdoFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rdoVariable As System.Windows.Forms.RadioButton
    Friend WithEvents txtBasicSalary As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNetHeadAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ViewAllSalaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtNepaliDOJ As System.Windows.Forms.TextBox
    Friend WithEvents txtNepaliDOB As System.Windows.Forms.TextBox
    Friend WithEvents salaryHead As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents headPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents headAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a check box column, a cell of a new or untouched row can hold Nothing instead of False,
    ''' so reading it as a Boolean must allow for that.
    ''' </summary>
    Friend WithEvents dgSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents empId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents empCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents empName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDepartment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents designation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgGender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCountry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPincode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCAdd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCAdd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCAdd3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgEMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDOB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDOJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgFatherName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgAadhaar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgMaritalStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgBankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgAccountNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgIfscCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgBranch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPAdd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPAdd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPAdd3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgMotherName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgSpouceName As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Const value is copied into every caller at compile time, so changing it takes effect
    ''' elsewhere only after those callers are rebuilt.
    ''' </summary>
    Public Const CreateEmployee_FormCode As Int32 = 1007
    ''' <summary>
    ''' ArrayList stores elements as Object, so each item needs a cast when read back, and the field
    ''' is Nothing until code creates the list.
    ''' </summary>
    Private arrSalaryBreakUp As ArrayList
    ''' <summary>
    ''' Point is a value type, so this holds a copy of the coordinates and starts at (0,0) until
    ''' set.
    ''' </summary>
    Private clickLoc As Point

    ''' <summary>
    ''' Nothing until a StringCollection is created and assigned, so any use before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private bankNameListCollection As Specialized.StringCollection
    ''' <summary>
    ''' Storing a control's Location here saves a snapshot; moving the control later does not update
    ''' this value.
    ''' </summary>
    Private pincodeTxtLoc As Point

    Private pincodeLblLoc As Point
    ''' <summary>
    ''' Size is also a value type, so this keeps the width and height as they were when assigned,
    ''' defaulting to 0 by 0.
    ''' </summary>
    Private pincodetxtSize As Size
End Class
