''' <summary>
''' Columna de fechas para un DataGridView: la celda muestra la fecha corta y se edita con un
''' DateTimePicker.
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' The CalendarCell passed to the base becomes the template, so each row's cell in this column
    ''' is a CalendarCell. The header starts as "Fecha" and callers can replace it after
    ''' construction.
    ''' </summary>
    Public Sub New()
        MyBase.New(New CalendarCell())
        HeaderText = "Fecha"
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' Only a CalendarCell or Nothing is accepted as the template. InitializeEditingControl
            ' casts the grid's editing control to CalendarEditingControl, and that cast holds only
            ' while the cell's EditType names it.
            If value IsNot Nothing AndAlso Not TypeOf value Is CalendarCell Then
                Throw New InvalidCastException("La celda debe ser CalendarCell.")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property
End Class

Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' Format "d" shows the stored Date as the short date of the current culture. This matches
        ' the picker's Short format, so the cell and the editor show the same text.
        Style.Format = "d"
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' The grid builds its editing control from EditType. This cast therefore depends on
        ' EditType returning CalendarEditingControl, and changing one means changing the other.
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
        ' Mono's grid already holds the control, and its text-box cell would put a text box in its place.
        If ctl.Parent IsNot DataGridView Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' A value that is Nothing, DBNull or not a date, such as a new row or unparseable text,
        ' starts the picker at DefaultNewRowValue instead of failing in CDate.
        If Value Is Nothing OrElse IsDBNull(Value) OrElse Not IsDate(Value) Then
            ctl.Value = CType(DefaultNewRowValue, Date)
        Else
            ctl.Value = CDate(Value)
        End If
    End Sub

    ''' <summary>
    ''' This is the control type the grid creates and reuses for editing. It must match the cast in
    ''' InitializeEditingControl.
    ''' </summary>
    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    ''' <summary>
    ''' Because ValueType is Date, the grid parses the editor's formatted text back into a Date when
    ''' the edit is committed.
    ''' </summary>
    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(Date)
        End Get
    End Property

    ''' <summary>
    ''' Date.Now keeps the time of day, so a new row starts with the current time even though only
    ''' the short date is displayed.
    ''' </summary>
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return Date.Now
        End Get
    End Property
End Class

Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' These fields back the interface properties: the owning grid, the changed flag and the edited
    ''' row.
    ''' </summary>
    Private grid As DataGridView
    Private cambio As Boolean
    Private fila As Integer

    Public Sub New()
        Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' Only the short date is handed back to the grid. A committed edit is parsed from this
            ' text, so it carries no time of day.
            Return Value.ToShortDateString()
        End Get
        Set(ByVal valor As Object)
            ' Only strings that parse as dates are applied. Any other value is ignored and the
            ' picker keeps its current date.
            If TypeOf valor Is String AndAlso IsDate(valor) Then Value = CDate(valor)
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Value.ToShortDateString()
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Font = dataGridViewCellStyle.Font
        CalendarForeColor = dataGridViewCellStyle.ForeColor
        CalendarMonthBackground = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return fila
        End Get
        Set(ByVal valor As Integer)
            fila = valor
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with Keys.KeyCode removes Shift, Ctrl and Alt, so for example Shift+Left still
        ' matches Keys.Left. Arrow, Home, End and paging keys stay in the picker; other keys go to
        ' it only when the grid does not want them.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    ''' <summary>
    ''' Left empty because the picker has no text to select before editing.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' False because a date change does not alter the control's size or place, so the grid
            ' need not reposition it.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return grid
        End Get
        Set(ByVal valor As DataGridView)
            grid = valor
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return cambio
        End Get
        Set(ByVal valor As Boolean)
            cambio = valor
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' Setting the flag and notifying the grid marks the cell as modified, so the grid commits
        ' the new date when editing ends. grid is Nothing until the grid assigns
        ' EditingControlDataGridView, hence the check.
        cambio = True
        If grid IsNot Nothing Then grid.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
