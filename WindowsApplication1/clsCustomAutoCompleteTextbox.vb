''' <summary>
''' A TextBox that shows, while the user types, a drop-down list of the entries matching the text.
''' The form may filter the list itself in BeforeDisplayingAutoComplete; otherwise the entries of
''' AutoCompleteList that contain the text (in any case) are shown. Up and Down move through the
''' list, Escape closes it, and Enter or a double click (as SelectionMethods says) puts the
''' highlighted entry into the box, once itemExists has accepted it for the typed text. The
''' control's KeyDown event is raised after the entry is put in, so a form's Enter handler sees
''' the chosen name.
''' </summary>
Public Class clsCustomAutoCompleteTextbox
    Inherits TextBox

    <Flags()>
    Public Enum SelectOptions
        OnEnter = 1
        OnDoubleClick = 2
        OnEnterDoubleClick = 3
    End Enum

    Public Class clsAutoCompleteEventArgs
        Inherits EventArgs
        Public Property AutoCompleteList As List(Of String)
        Public Property SelectedIndex As Integer
    End Class

    Public Class clsItemSelectedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' The drop-down: a window beside the form that does not take the focus from the text box.
    ''' </summary>
    Private Class AutoCompleteForm
        Inherits Form
        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Public Event BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsAutoCompleteEventArgs)
    ''' <summary>
    ''' Raised before an entry is put in; a handler sets response False to refuse selectedItemName
    ''' for the typed searchItemName.
    ''' </summary>
    Public Event itemExists(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean)
    Public Event ItemSelected(ByVal sender As Object, ByVal e As clsItemSelectedEventArgs)
    Public Event listIndexChange(ByVal listSelectedItemName As String)

    Public Property AutoCompleteList As New List(Of String)
    Public Property AutoCompleteFormBorder As FormBorderStyle = FormBorderStyle.None
    ''' <summary>Selects the whole text when the box is entered.</summary>
    Public Property OnEnterSelect As Boolean
    Public Property SelectionMethods As SelectOptions = SelectOptions.OnEnterDoubleClick
    ''' <summary>Selects the whole text after an entry is put in; otherwise the caret goes to its end.</summary>
    Public Property SelectTextAfterItemSelect As Boolean = True
    Public Property ShowAutoCompleteOnFocus As Boolean

    Private popup As AutoCompleteForm
    Private WithEvents lstAuto As ListBox
    ' Set while an entry is being put in, so that the text change does not open the list again.
    Private selecting As Boolean = False

    Public Sub DoHideAuto()
        If popup IsNot Nothing AndAlso Not popup.IsDisposed Then popup.Hide()
    End Sub

    Private Sub showAuto()
        Dim args As New clsAutoCompleteEventArgs With {.SelectedIndex = 0, .AutoCompleteList =
            If(AutoCompleteList, New List(Of String)).FindAll(Function(entry) entry.ToLower.Contains(Text.ToLower))}
        RaiseEvent BeforeDisplayingAutoComplete(Me, args)
        If args.AutoCompleteList Is Nothing OrElse args.AutoCompleteList.Count = 0 Then
            DoHideAuto()
            Return
        End If

        Dim newlyShown As Boolean = popup Is Nothing OrElse Not popup.Visible
        ' The drop-down closes with the form it belongs to, and a form shown again with ShowDialog
        ' keeps this box, so a closed drop-down is made anew.
        If popup Is Nothing OrElse popup.IsDisposed Then
            popup = New AutoCompleteForm With {.ShowInTaskbar = False, .ControlBox = False, .Text = "", .TopMost = True,
                                               .StartPosition = FormStartPosition.Manual, .MinimumSize = New Size(1, 1)}
            lstAuto = New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
            popup.Controls.Add(lstAuto)
        End If
        popup.FormBorderStyle = AutoCompleteFormBorder
        lstAuto.BeginUpdate()
        lstAuto.Items.Clear()
        lstAuto.Items.AddRange(args.AutoCompleteList.ToArray())
        lstAuto.EndUpdate()
        lstAuto.SelectedIndex = Math.Max(-1, Math.Min(args.SelectedIndex, lstAuto.Items.Count - 1))
        popup.Location = PointToScreen(New Point(0, Height))
        popup.ClientSize = New Size(Width, Math.Min(lstAuto.Items.Count, 10) * lstAuto.ItemHeight + 4)
        If newlyShown Then
            popup.Show(FindForm())
            ' Where the window system still activates the drop-down, the focus comes back here.
            If Not Focused AndAlso FindForm() IsNot Nothing Then
                FindForm().Activate()
                Focus()
            End If
        End If
    End Sub

    Private Sub selectItem()
        If lstAuto.SelectedIndex < 0 Then Return
        Dim selectedItemName As String = lstAuto.SelectedItem.ToString()
        Dim response As Boolean = True
        RaiseEvent itemExists(Text, selectedItemName, response)
        DoHideAuto()
        If Not response Then Return
        selecting = True
        Text = selectedItemName
        selecting = False
        If SelectTextAfterItemSelect Then SelectAll() Else SelectionStart = TextLength
        RaiseEvent ItemSelected(Me, New clsItemSelectedEventArgs)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        If Focused AndAlso Not selecting Then showAuto()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If popup IsNot Nothing AndAlso Not popup.IsDisposed AndAlso popup.Visible Then
            Select Case e.KeyCode
                Case Keys.Down, Keys.Up
                    Dim index As Integer = lstAuto.SelectedIndex + If(e.KeyCode = Keys.Down, 1, -1)
                    If index >= 0 AndAlso index < lstAuto.Items.Count Then lstAuto.SelectedIndex = index
                    e.SuppressKeyPress = True
                    Return
                Case Keys.Escape
                    DoHideAuto()
                Case Keys.Enter
                    If e.Modifiers = Keys.None AndAlso (SelectionMethods And SelectOptions.OnEnter) = SelectOptions.OnEnter Then selectItem()
            End Select
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If OnEnterSelect Then SelectAll()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        If ShowAutoCompleteOnFocus Then showAuto()
    End Sub

    ' The list is closed once the focus is neither here nor in the list; it is checked after the
    ' focus has settled, because a click in the list moves the focus there first.
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf hideIfFocusLeft))
    End Sub

    Private Sub lstAuto_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lstAuto.LostFocus
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf hideIfFocusLeft))
    End Sub

    Private Sub hideIfFocusLeft()
        If Not Focused AndAlso (lstAuto Is Nothing OrElse Not lstAuto.Focused) Then DoHideAuto()
    End Sub

    Private Sub lstAuto_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstAuto.DoubleClick
        If (SelectionMethods And SelectOptions.OnDoubleClick) <> SelectOptions.OnDoubleClick Then Return
        selectItem()
        If FindForm() IsNot Nothing Then FindForm().Activate()
        Focus()
    End Sub

    Private Sub lstAuto_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstAuto.SelectedIndexChanged
        If lstAuto.SelectedIndex >= 0 Then RaiseEvent listIndexChange(lstAuto.SelectedItem.ToString())
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso popup IsNot Nothing Then popup.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
