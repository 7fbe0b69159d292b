' Base class for the tree list control. It paints the background, lets a subclass draw items,
' sizes the scrollbars, then draws the column header and border on top. It also resizes columns by
' dragging their header edges and scrolls with the wheel. The ColumnCollection Changed event, the
' Width setter and the scrollbars all end in Invalidate, so OnPaint is where all layout is
' recomputed. A subclass supplies DrawItems and keeps TotalHeight updated. The scroll values shift
' what the header and items show.
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public MustInherit Class View
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' Both scrollbars are child controls of this view and stay hidden until SetupScrolls finds the
    ''' content larger than the client area.
    ''' </summary>
    Friend WithEvents VScroll As New VScrollBar
    Friend WithEvents HScroll As New HScrollBar
    Protected RowHeight, HeaderHeight As Integer
    Private AllowPaint As Boolean = True

    Public Sub New()
        VScroll.Minimum = 0
        VScroll.SmallChange = 15
        VScroll.Parent = Me
        VScroll.Hide()

        HScroll.Minimum = 0
        HScroll.SmallChange = 25
        HScroll.Parent = Me
        HScroll.Hide()

        AddHandler VScroll.Scroll, New System.Windows.Forms.ScrollEventHandler(AddressOf OnScroll)
        AddHandler HScroll.Scroll, New System.Windows.Forms.ScrollEventHandler(AddressOf OnScroll)

        ' Wires column text, width and list changes to OnColumnsChanged, which repaints the
        ' control.
        AddHandler mColumns.Changed, New ColumnCollection.ChangedEventHandler(AddressOf OnColumnsChanged)

        ' Double buffering plus all painting in WM_PAINT avoids flicker. ResizeRedraw repaints on
        ' every resize, which also recomputes the scrollbars.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.Selectable, True)
        SetStyle(ControlStyles.UserMouse, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.StandardClick, True)

        BackColor = System.Drawing.SystemColors.Window
    End Sub

#Region "Autoscroll"

    ''' <summary>
    ''' Called on every paint before the header is drawn, so anything drawn under the header area is
    ''' covered by it.
    ''' </summary>
    Protected MustOverride Sub DrawItems(ByVal g As Graphics, ByVal r As Rectangle)

#End Region

#Region "Property Accessors"

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "192, 192, 255")> _
    Public Property SelectedColor() As System.Drawing.Color
        Get
            Return mSelectedColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If Not (mSelectedColor.Equals(Value)) Then
                mSelectedColor = Value
                Invalidate()
            End If
        End Set
    End Property
    Private mSelectedColor As Color = Color.FromArgb(192, 192, 255)

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Window")> _
    Public Property BackColor() As System.Drawing.Color
        Get
            Return mBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If Not (mBackColor.Equals(Value)) Then
                mBackColor = Value
                Invalidate()
            End If
        End Set
    End Property
    Private mBackColor As System.Drawing.Color = System.Drawing.SystemColors.Window

    Private WithEvents mColumns As ColumnCollection = New ColumnCollection

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    ReadOnly Property [Columns]() As ColumnCollection
        Get
            Return mColumns
        End Get
    End Property

    ''' <summary>
    ''' Adds the vertical bar's width when it is visible, so a vertical bar can make the horizontal
    ''' one necessary. Example: columns of 100 and 150 plus a 17 pixel bar give 267.
    ''' </summary>
    Private ReadOnly Property TotalWidth() As Integer
        Get
            Dim i, w As Integer

            w = 0
            For i = 0 To mColumns.Count - 1
                w += mColumns.Item(i).Width
            Next

            If VScroll.Visible Then
                w += VScroll.Width
            End If

            Return w
        End Get
    End Property

    Protected Property TotalHeight() As Integer
        Get
            Return mTotalHeight
        End Get
        Set(ByVal Value As Integer)
            mTotalHeight = Value
        End Set
    End Property
    Private mTotalHeight As Integer

#End Region

#Region "Events"

    Event Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
    Protected Friend Sub OnScroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
        'this event always invalidates due to the fact that it is 
        'often used in conjunction with the paint event
        Invalidate()
        RaiseEvent Scroll(sender, e)
    End Sub

    Event ColumnsChanged(ByVal sender As Object, ByVal e As EventArgs)
    Protected Friend Sub OnColumnsChanged(ByVal sender As Object, ByVal e As EventArgs)
        Invalidate()
        RaiseEvent ColumnsChanged(sender, e)
    End Sub

#End Region

#Region "Allow begin/end update"

    Public Sub BeginUpdate()
        AllowPaint = False
    End Sub
    Public Sub EndUpdate()
        AllowPaint = True
        Invalidate()
    End Sub

#End Region

#Region "Eventhandlers: OnPaint"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If AllowPaint Then
            ' The drawing order matters. The header is drawn after the items so rows scrolled
            ' beneath it are hidden, and the border is drawn last so nothing paints over it.
            Dim g As Graphics = e.Graphics, r As Rectangle = ClientRectangle
            DrawBackground(g, r)
            DrawItems(g, r)

            ' The scroll range covers the item height plus the header and one border pixel.
            SetupScrolls(r, mTotalHeight + HeaderHeight + 1)
            DrawColumns(g, r)
            DrawBorder(g, r)
        End If
    End Sub

    Private Sub SetupScrolls(ByVal r As Rectangle, ByVal TotalHeight As Integer)
        Dim hVis As Boolean = HScroll.Visible, vVis As Boolean = VScroll.Visible

        ' A visible horizontal bar takes room from the rows, so its height is counted as extra
        ' content height.
        If HScroll.Visible Then
            TotalHeight += HScroll.Height
        End If

        ' When the content fits, the offset resets to 0 so items are not left scrolled out of
        ' view.
        If TotalHeight <= r.Height Then
            VScroll.Hide()
            VScroll.Value = 0
        Else
            VScroll.Top = r.Top + 1
            VScroll.Left = r.Right - 1 - VScroll.Width
            VScroll.Maximum = TotalHeight
            VScroll.LargeChange = r.Height
            If HScroll.Visible Then
                VScroll.Height = r.Height - 1 - HScroll.Height
            Else
                VScroll.Height = r.Height - 1
            End If
            ' Clamps the offset when the content shrinks. With a total of 500 and a client height
            ' of 300, Maximum is 500, LargeChange is 300, and Value is limited to 200.
            If VScroll.Value > TotalHeight - r.Height Then
                VScroll.Value = TotalHeight - r.Height
            End If
            VScroll.Show()
        End If

        ' This is decided after the vertical bar, because TotalWidth reads VScroll.Visible.
        If TotalWidth <= r.Width Then
            HScroll.Hide()
            HScroll.Value = 0
        Else
            HScroll.Top = r.Bottom - 1 - HScroll.Height
            HScroll.Left = r.Left + 1
            HScroll.Maximum = TotalWidth
            HScroll.LargeChange = r.Width
            If VScroll.Visible Then
                HScroll.Width = r.Width - 3 - VScroll.Width
            Else
                HScroll.Width = r.Width - 2
            End If
            If HScroll.Value > TotalWidth - r.Width Then
                HScroll.Value = TotalWidth - r.Width
            End If
            HScroll.Show()
        End If

        ' A visibility change alters the space left for the other bar and the items, so one more
        ' paint runs with the new layout.
        If hVis <> HScroll.Visible OrElse vVis <> VScroll.Visible Then
            Invalidate()
        End If
    End Sub

    Private Sub DrawBackground(ByVal g As Graphics, ByVal r As Rectangle)
        Using b As New SolidBrush(mBackColor)
            g.FillRectangle(b, r)
        End Using
    End Sub

    ''' <summary>
    ''' The header for each column goes at GetColBounds. The text is clipped to the column width and
    ''' centred vertically in HeaderHeight. If the columns end before the client width, a blank
    ''' header piece fills the remainder.
    ''' </summary>
    Private Sub DrawColumns(ByVal g As Graphics, ByVal r As Rectangle)
        Dim x As Integer = 3, c As Integer

        For c = 0 To mColumns.Count - 1
            Dim col As Column = mColumns.Item(c), cr As Rectangle = GetColBounds(c)
            g.FillRectangle(System.Drawing.SystemBrushes.Control, cr)
            g.DrawString(ClipText(col.Text, g, col.Width), Me.Font, SystemBrushes.ControlText, cr.Left + 2, cr.Top + (HeaderHeight - Font.GetHeight()) / 2 - 1)
            ControlPaint.DrawBorder3D(g, cr, Border3DStyle.Raised)
            x += col.Width
        Next

        If x < r.Width Then
            Dim cr As New Rectangle(x, 1, r.Width - x - 17, HeaderHeight)
            g.FillRectangle(SystemBrushes.Control, cr)
            ControlPaint.DrawBorder3D(g, cr, Border3DStyle.RaisedOuter)
        End If
    End Sub

    Private Sub DrawBorder(ByVal g As Graphics, ByVal r As Rectangle)
        ControlPaint.DrawBorder3D(g, r, Border3DStyle.Bump)
        ' Fills the corner square where the two bars meet.
        If VScroll.Visible AndAlso HScroll.Visible Then
            g.FillRectangle(SystemBrushes.Control, VScroll.Left, HScroll.Top, VScroll.Width, HScroll.Height)
        End If
    End Sub

#End Region

#Region "Column manipulation: Bounds, size, position"

    ''' <summary>
    ''' Starts at 1 to stay inside the border and adds the widths of all earlier columns, then
    ''' shifts left by the horizontal scroll offset. Example: widths of 100 and 80, column 2 and
    ''' HScroll.Value 30 give x = 181 and a left edge of 151.
    ''' </summary>
    Protected Function GetColBounds(ByVal col As Integer) As Rectangle
        Dim i As Integer, x As Integer

        x = 1
        For i = 0 To col - 1
            x += mColumns.Item(i).Width
        Next
        Dim r As New Rectangle(x - HScroll.Value, 1, mColumns.Item(col).Width, HeaderHeight)
        Return r
    End Function

#End Region

#Region "Functions: MouseInRect"

    Protected Function MouseInRect(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal r As Rectangle) As Boolean
        If e.X >= r.Left AndAlso e.X <= r.Right AndAlso e.Y >= r.Top AndAlso e.Y <= r.Bottom Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Function: ClipText"

    ''' <summary>
    ''' Returns the text unchanged if it fits. Otherwise it tries prefixes from longest to shortest,
    ''' each followed by "...", and returns the first one that fits. For example, it tries
    ''' "Descriptio..." and then "Descripti...".
    ''' </summary>
    Protected Function ClipText(ByVal text As String, ByVal g As Graphics, ByVal ToWidth As Integer) As String
        If g.MeasureString(text, Font).Width <= ToWidth Then
            Return text
        Else
            Dim t As String, i As Integer
            For i = text.Length - 1 To 0 Step -1
                t = text.Substring(0, i) & "..."
                If g.MeasureString(t, Font).Width <= ToWidth Then
                    Return t
                End If
            Next
        End If
    End Function

#End Region

#Region "Eventhandlers: MouseMoves"

    ''' <summary>
    ''' Drag state: ColSizeHover is set by OnMouseMove and read by OnMouseDown to start ColSizing.
    ''' TheColumn, ColStartDrag and OrigColWidth record the column being resized, the starting X and
    ''' the starting width.
    ''' </summary>
    Private ColSizing As Boolean = False, ColSizeHover As Boolean = False, ColStartDrag, OrigColWidth, TheColumn As Integer
    Private LeftHeld As Boolean = False

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        If ColSizing Then
            Dim r As Rectangle = GetColBounds(TheColumn)
            ' Ignores the mouse once it moves closer than 15 pixels to the column's left edge,
            ' which keeps the width from collapsing. Example: a column at X 101 with width 100,
            ' drag started at 201, mouse at 150 gives a new width of 100 + (150 - 201) = 49.
            If e.X >= r.Left + 15 Then
                mColumns.Item(TheColumn).Width = OrigColWidth + (e.X - ColStartDrag)
                Invalidate()
            End If
        Else
            Dim i As Integer, r As Rectangle
            ' A hit lies between 1 pixel left and 2 pixels right of a column's right edge, within
            ' the header height. The loop stops at the first hit, so TheColumn names that column.
            ' A miss resets the cursor on each pass.
            For i = 0 To mColumns.Count - 1
                r = GetColBounds(i)
                If e.X >= r.Right - 1 AndAlso e.X <= r.Right + 2 AndAlso e.Y <= HeaderHeight Then
                    Cursor = Cursors.VSplit
                    ColSizeHover = True
                    TheColumn = i
                    Exit For
                Else
                    Cursor = Cursors.Default
                    ColSizeHover = False
                End If
            Next
        End If

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            LeftHeld = True
        End If

        ' Together with the hover test, a drag starts only when Y lies within the header.
        If e.Y <= HeaderHeight AndAlso ColSizeHover Then
            ColSizing = True
            ColStartDrag = e.X
            OrigColWidth = mColumns.Item(TheColumn).Width
        End If
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            LeftHeld = False
            If ColSizing Then
                ColSizing = False
            End If
        End If
    End Sub

#End Region

#Region "Eventhandlers: Change font"

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        ' Both heights follow the font: rows get 2 extra pixels and the header gets 6.
        RowHeight = CInt(Font.GetHeight + 2)
        HeaderHeight = CInt(Font.GetHeight + 6)
        Invalidate()
    End Sub

#End Region

#Region "Eventhandlers: MouseWheel"

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)

        If VScroll.Visible Then
            ' A positive Delta, from rolling the wheel away from the user, lowers Value and
            ' scrolls up. A step that stays within Minimum and Maximum minus LargeChange is
            ' applied as is. Otherwise Value snaps to that limit in the direction of travel.
            ' Example: Value 50 and Delta 120 give -70, so Value becomes 0.
            If VScroll.Value + (0 - e.Delta) <= VScroll.Maximum - VScroll.LargeChange AndAlso VScroll.Value + (0 - e.Delta) >= VScroll.Minimum Then
                VScroll.Value += (0 - e.Delta)
                Invalidate()
            ElseIf 0 - e.Delta < 0 Then
                VScroll.Value = VScroll.Minimum
                Invalidate()
            Else
                VScroll.Value = VScroll.Maximum - VScroll.LargeChange
                Invalidate()
            End If
        End If
    End Sub

#End Region

End Class
