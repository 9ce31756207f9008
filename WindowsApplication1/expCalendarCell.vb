' Puts an expiry-date picker inside DataGridView cells. The column requires its cells to be
' expCalendarCell, and the cell shows dates as text in the ItemTable_ExpDateFormat setting. When a
' cell enters edit mode, the grid creates expCalendarEditingControl, a DateTimePicker that uses
' the same setting. The cell then turns its text back into a date for the picker, reading the day,
' month and year characters at the positions the format string gives them. Each change in the
' picker marks the grid's current cell dirty so the grid can commit it.
#Region "Imports"

Imports System.Windows.Forms
#End Region
Public Class GridExpDateControl
    Inherits DataGridViewColumn
    Public Sub New()
        ' The template cell's constructor applies the expiry format, and cells cloned from it
        ' carry that style.
        MyBase.New(New expCalendarCell())
    End Sub

    ''' <summary>
    ''' Nothing is accepted as a template; any cell not derived from expCalendarCell raises
    ''' InvalidCastException.
    ''' </summary>
    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)

            ' Ensure that the cell used for the template is a CalendarCell.
            If value IsNot Nothing AndAlso _
                    Not GetType(expCalendarCell).IsAssignableFrom(value.[GetType]()) Then
                Throw New InvalidCastException("Must be a CalendarCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property

End Class

Public Class expCalendarCell
    Inherits DataGridViewTextBoxCell
    Public Sub New()
        Me.Style.Format = My.MySettings.Default.ItemTable_ExpDateFormat
    End Sub

    ''' <summary>
    ''' The grid calls this when editing starts, after placing an expCalendarEditingControl. DBNull
    ''' leaves the picker unchanged. Empty text is replaced by the picker's current date written in
    ''' the expiry format. Other text is loaded into the picker.
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As _
         Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, _
             dataGridViewCellStyle)
        Dim ctl As expCalendarEditingControl = _
            DirectCast(DataGridView.EditingControl, expCalendarEditingControl)
        If Me.Value IsNot DBNull.Value Then
            If Me.Value IsNot Nothing AndAlso Me.Value.ToString() <> "" Then
                ' Text containing "00:00" is taken as a full date-time string and converted
                ' directly; other text is assumed to follow the expiry format and is rebuilt by
                ' position first.
                If Me.Value.ToString.Contains("00:00") Then
                    ctl.Value = CDate(Me.Value)
                Else
                    ctl.Value = CDate(Me.convertToSystemDateFormat(Me.Value.ToString()))
                End If
            Else
                Me.Value = ctl.Value.ToString(My.MySettings.Default.ItemTable_ExpDateFormat)
            End If
        End If

        
    End Sub
    ''' <summary>
    ''' Takes the character at each position where the format has d, m or y in either case. With
    ''' format "dd/MM/yy", "05/03/24" gives day 05, month 03 and year 24. Text shorter than the
    ''' format makes Substring throw.
    ''' </summary>
    Public Function convertToSystemDateFormat(ByVal dt As String) As String
        Dim strDate As String = ""
        Dim strMonth As String = ""
        Dim stryear As String = ""
        Dim counter As Integer = 0
        For Each ch As Char In My.MySettings.Default.ItemTable_ExpDateFormat
            If ch = "d" OrElse ch = "D" Then
                strDate += dt.Substring(counter, 1)
            ElseIf ch = "m" OrElse ch = "M" Then
                strMonth += dt.Substring(counter, 1)
            ElseIf ch = "y" OrElse ch = "Y" Then
                stryear += dt.Substring(counter, 1)
            End If
            counter += 1
        Next
        Dim expDate As Date = Nothing

        Dim intYear As Integer
        Integer.TryParse(stryear, intYear)
        ' A year below 1990 becomes "1", whose length is not 4, so 2000 is added to the parsed
        ' year: 24 gives 2024 and a missing year gives 2000.
        stryear = IIf(intYear < 1990, 1, intYear).ToString
        If stryear.Length <> 4 Then stryear = (intYear + 2000).ToString

        Dim intMonth As Integer
        Integer.TryParse(strMonth, intMonth)
        ' A missing or zero month, or a missing or zero day, becomes 1.
        strMonth = IIf(intMonth = 0, 1, intMonth).ToString

        Dim intday As Integer
        Integer.TryParse(strDate, intday)
        strDate = IIf(intday = 0, 1, intday).ToString

        ' Out-of-range parts such as month 13 or day 31 in April make the Date constructor throw.
        expDate = New Date(CInt(stryear), CInt(strMonth), CInt(strDate))

        ' Returned in the current culture's general format, which CDate in
        ' InitializeEditingControl parses back.
        Return expDate.ToString
    End Function

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(expCalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(System.DateTime)
        End Get
    End Property

End Class
''' <summary>
''' The picker that edits these cells. It stores the grid, row index and changed flag that the
''' editing-control interface exposes.
''' </summary>
Class expCalendarEditingControl
	Inherits DateTimePicker
	Implements IDataGridViewEditingControl
	Private dataGridViewControl As DataGridView
	Private valueIsChanged As Boolean = False
	Private rowIndexNum As Integer

	Public Sub New()
		Format = DateTimePickerFormat.Custom
		CustomFormat = My.MySettings.Default.ItemTable_ExpDateFormat
	End Sub

	''' <summary>
	''' The grid reads the value as a short date in the current culture, not in the expiry format.
	''' The setter acts only on strings and ignores anything else.
	''' </summary>
	Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue

		Get
			Return Me.Value.ToShortDateString
		End Get
		Set(ByVal value As Object)
			If TypeOf value Is String Then
				Me.Value = DateTime.Parse(DirectCast(value, String))
			End If
		End Set
	End Property

	Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
		Return Me.Value.ToShortDateString
	End Function

	Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
		Me.Font = dataGridViewCellStyle.Font
		Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
		Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
	End Sub

	Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
		Get
			Return Me.rowIndexNum
		End Get
		Set(ByVal value As Integer)
			Me.rowIndexNum = value
		End Set
	End Property

	''' <summary>
	''' Masking with KeyCode removes modifiers, so Shift+Left is also kept. The listed navigation
	''' keys stay in the picker and all other keys go to the grid.
	''' </summary>
	Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
		' Let the DateTimePicker handle the keys listed.
		Select Case key And Keys.KeyCode
			Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
				Return True
			Case Else
				Return False
		End Select
	End Function

	Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit

	End Sub

	Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
		Get
			Return False
		End Get
	End Property

	Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
		Get
			Return Me.dataGridViewControl
		End Get
		Set(ByVal value As DataGridView)
			Me.dataGridViewControl = value
		End Set
	End Property

	Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
		Get
			Return Me.valueIsChanged
		End Get
		Set(ByVal value As Boolean)
			Me.valueIsChanged = value
		End Set
	End Property
    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property
	''' <summary>
	''' Raising the flag and calling NotifyCurrentCellDirty lets the grid commit the picker's value.
	''' EditingControlDataGridView must already be set by the grid when the value changes.
	''' </summary>
	Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
		' Notify the DataGridView that the contents of the cell have changed.
		Me.valueIsChanged = True
		Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
		MyBase.OnValueChanged(eventargs)
	End Sub
End Class
