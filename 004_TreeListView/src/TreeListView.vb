Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' A View that shows Nodes as rows, their Items as the cells under the columns, and the children
''' of expanded nodes indented below them. A click on the box before a node with children expands
''' or collapses it; a click on a cell toggles that Item's Selected state (Item.HitTest).
''' </summary>
Public Class TreeListView
    Inherits View

    ''' <summary>
    ''' Pixels of indentation per level, and the side of the expand/collapse box.
    ''' </summary>
    Private Const Indent As Integer = 16, BoxSize As Integer = 8

    Public Sub New()
        ' View assigns these only when the font changes.
        RowHeight = CInt(Font.GetHeight + 2)
        HeaderHeight = CInt(Font.GetHeight + 6)
    End Sub

#Region "Property Accessors"

    ReadOnly Property Nodes() As List(Of Node)
        Get
            Return mNodes
        End Get
    End Property
    Private mNodes As New List(Of Node)

    ReadOnly Property SelectedItems() As List(Of Item)
        Get
            Return mSelectedItems
        End Get
    End Property
    Private mSelectedItems As New List(Of Item)

#End Region

#Region "Layout"

    ''' <summary>
    ''' The rows shown: every root node, and the children of each expanded shown node, in order.
    ''' </summary>
    Public Function VisibleNodes() As List(Of Node)
        Dim lista As New List(Of Node)
        For Each n As Node In mNodes
            AddVisible(n, lista)
        Next
        Return lista
    End Function

    Private Sub AddVisible(ByVal n As Node, ByVal lista As List(Of Node))
        lista.Add(n)
        If n.State = Node.NodeStates.Expanded Then
            For Each hijo As Node In n.Nodes
                AddVisible(hijo, lista)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the Bounds of the items of the shown rows, below the header and moved by the
    ''' scrollbars, and the TotalHeight that View sizes its scrollbars with.
    ''' </summary>
    Private Function LayoutItems() As List(Of Node)
        Dim filas As List(Of Node) = VisibleNodes()
        Dim y As Integer = HeaderHeight + 2 - VScroll.Value
        For Each n As Node In filas
            For c As Integer = 0 To Math.Min(n.Items.Count, Columns.Count) - 1
                Dim cb As Rectangle = GetColBounds(c)
                n.Items(c).mBounds = New Rectangle(cb.Left, y, cb.Width, RowHeight)
            Next
            y += RowHeight
        Next
        TotalHeight = filas.Count * RowHeight
        Return filas
    End Function

    Private Function BoxBounds(ByVal n As Node, ByVal y As Integer) As Rectangle
        Return New Rectangle(GetColBounds(0).Left + 3 + n.Level * Indent, y + (RowHeight - BoxSize) \ 2, BoxSize, BoxSize)
    End Function

#End Region

#Region "Drawing"

    Protected Overrides Sub DrawItems(ByVal g As Graphics, ByVal r As Rectangle)
        If Columns.Count = 0 Then Return
        Dim y As Integer = HeaderHeight + 2 - VScroll.Value
        For Each n As Node In LayoutItems()
            For c As Integer = 0 To Math.Min(n.Items.Count, Columns.Count) - 1
                Dim it As Item = n.Items(c), b As Rectangle = it.Bounds, x As Integer = b.Left + 2
                If it.Selected Then
                    g.FillRectangle(New SolidBrush(SelectedColor), b)
                End If
                If c = 0 Then
                    ' The first column holds the tree: indentation and the expand/collapse box.
                    x += n.Level * Indent + BoxSize + 4
                    If n.Nodes.Count > 0 Then
                        Dim bb As Rectangle = BoxBounds(n, y)
                        g.DrawRectangle(SystemPens.ControlDark, bb)
                        g.DrawLine(SystemPens.ControlText, bb.Left + 2, bb.Top + BoxSize \ 2, bb.Right - 2, bb.Top + BoxSize \ 2)
                        If n.State <> Node.NodeStates.Expanded Then
                            g.DrawLine(SystemPens.ControlText, bb.Left + BoxSize \ 2, bb.Top + 2, bb.Left + BoxSize \ 2, bb.Bottom - 2)
                        End If
                    End If
                End If
                If it.Text IsNot Nothing AndAlso b.Right - x > 0 Then
                    Dim t As String = ClipText(it.Text, g, b.Right - x)
                    If t IsNot Nothing Then
                        g.DrawString(t, Font, New SolidBrush(ForeColor), x, b.Top + 1)
                    End If
                End If
            Next
            y += RowHeight
        Next
    End Sub

#End Region

#Region "Eventhandlers: MouseDown"

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Clicks on the header belong to View (column sizing).
        If e.Y <= HeaderHeight OrElse Columns.Count = 0 Then Return

        Dim y As Integer = HeaderHeight + 2 - VScroll.Value
        Dim filas As List(Of Node) = LayoutItems()
        For Each n As Node In filas
            If n.Nodes.Count > 0 AndAlso MouseInRect(e, BoxBounds(n, y)) Then
                If n.State = Node.NodeStates.Expanded Then
                    n.State = Node.NodeStates.Collapsed
                Else
                    n.State = Node.NodeStates.Expanded
                End If
                Invalidate()
                Return
            End If
            y += RowHeight
        Next
        For Each n As Node In filas
            For Each it As Item In n.Items
                it.HitTest(e)
            Next
        Next
    End Sub

#End Region

End Class
