''' <summary>
''' A grid column whose cells are edited with a date picker. A cell's value may be a Date, a date
''' as text or DBNull; an edit gives back a Date.
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' The CalendarCell passed to the base becomes the column's cell template, so each cell the
    ''' grid adds to this column is cloned from it.
    ''' </summary>
    Public Sub New()
        MyBase.New(New CalendarCell())
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' Any other cell type is refused with an InvalidCastException, because the editing
            ' logic depends on CalendarCell; Nothing is passed through to the base.
            If value IsNot Nothing AndAlso Not TypeOf value Is CalendarCell Then Throw New InvalidCastException("Must be a CalendarCell")
            MyBase.CellTemplate = value
        End Set
    End Property
End Class

Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' "d" is the .NET standard short-date pattern; GetFormattedValue below produces the same
        ' short-date text itself.
        Me.Style.Format = "d"
    End Sub

    ''' <summary>
    ''' Called by the grid when editing starts. The base prepares the control from the style, then
    ''' the picker is set from the cell's stored value rather than from initialFormattedValue.
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' The cast holds because EditType names CalendarEditingControl, so that is the control the
        ' grid hosts.
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
        Dim v As Object = Me.Value
        ' A picker cannot be empty, so Nothing, DBNull or text that is not a date, such as "n/a",
        ' opens it on today's date; when that changes the picker's value, OnValueChanged also
        ' marks the cell dirty.
        If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsDate(v) Then ctl.Value = CDate(v) Else ctl.Value = Now.Date
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Tells the grid which control to create and host while a cell of this type is edited.
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Object, so the cell holds a Date, date text or DBNull as given, without the grid
            ' converting it to one type.
            Return GetType(Object)
        End Get
    End Property

    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        ' Anything not readable as a date shows as a blank cell; text that reads as a date is
        ' redisplayed in the current culture's short-date form.
        If value Is Nothing OrElse IsDBNull(value) OrElse Not IsDate(value) Then Return ""
        Return CDate(value).ToShortDateString
    End Function

    ''' <summary>
    ''' Runs when an edit is committed: the picker's short-date text becomes a Date again, and text
    ''' that is not a date clears the cell to DBNull.
    ''' </summary>
    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        If formattedValue Is Nothing OrElse Not IsDate(formattedValue) Then Return DBNull.Value
        Return CDate(formattedValue)
    End Function
End Class

Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' The hosting grid, assigned by the grid through EditingControlDataGridView; OnValueChanged
    ''' needs it to mark the cell dirty.
    ''' </summary>
    Private grid As DataGridView
    ''' <summary>
    ''' True once the picker's value has changed; the grid reads and resets it through
    ''' EditingControlValueChanged.
    ''' </summary>
    Private changed As Boolean
    Private row As Integer

    Public Sub New()
        ' Short format, so the picker's text matches the ToShortDateString text used for the
        ' formatted value.
        Me.Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' The grid reads this text and hands it to ParseFormattedValue, which turns it back
            ' into a Date.
            Return Me.Value.ToShortDateString()
        End Get
        Set(ByVal value As Object)
            ' Values that are not dates are ignored and the picker keeps its current date.
            If IsDate(value) Then Me.Value = CDate(value)
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The context is not used; every context gets the same short-date text.
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only the font is taken from the cell style; colours and alignment stay as the picker's
        ' own.
        Me.Font = dataGridViewCellStyle.Font
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return row
        End Get
        Set(ByVal value As Integer)
            row = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with Keys.KeyCode drops modifiers, so Shift+Left counts as Left.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                ' The picker keeps these keys for moving between and changing the day, month and
                ' year parts.
                Return True
            Case Else
                ' Any other key goes to the picker only when the grid does not want it itself.
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    ''' <summary>
    ''' Left empty, so selectAll has no effect on the picker.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' The picker's size does not depend on its value, so the grid never needs to move it
            ' after a change.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return grid
        End Get
        Set(ByVal value As DataGridView)
            grid = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return changed
        End Get
        Set(ByVal value As Boolean)
            changed = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            ' The cursor over the editing panel is the picker's own.
            Return MyBase.Cursor
        End Get
    End Property

    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' Every change, by the user or by code such as EditingControlFormattedValue's setter, is
        ' recorded here.
        changed = True
        ' The grid is Nothing until it has assigned itself; once it has, marking the cell dirty
        ' makes the grid treat the edit as a pending value to commit.
        If grid IsNot Nothing Then grid.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
