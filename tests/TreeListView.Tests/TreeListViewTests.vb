' These xUnit tests drive a TreeListView subclass through its protected mouse handlers and check
' expand and collapse, cell selection and column resizing. Each test builds a two-column tree
' whose nodes hold one Item per cell text. Click points are computed from the header and row
' heights that the subclass exposes.
Imports System.Windows.Forms
Imports Xunit

Public Class TreeListViewTests

    ' Exposes the control's own mouse handling to the tests.
    Private Class Vista
        Inherits Global.TreeListView.TreeListView
        Public Sub Clic(ByVal x As Integer, ByVal y As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        End Sub
        Public Sub Mueve(ByVal x As Integer, ByVal y As Integer)
            OnMouseMove(New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
        End Sub
        Public ReadOnly Property Alto() As Integer
            Get
                Return RowHeight
            End Get
        End Property
        Public ReadOnly Property Encabezado() As Integer
            Get
                Return HeaderHeight
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Adds one Item per text in order, so Items(1) is the second column's cell, and returns the
    ''' same node so trees can be built inline.
    ''' </summary>
    Private Function Fila(ByVal v As Vista, ByVal n As Node, ByVal ParamArray textos() As String) As Node
        For Each t As String In textos
            Dim it As New Item(v, n)
            it.Text = t
            n.Items.Add(it)
        Next
        Return n
    End Function

    <Fact>
    Public Sub ClicEnLaCajaExpandeYColapsaElNodo()
        Dim v As New Vista()
        v.Size = New Drawing.Size(300, 200)
        v.Columns.Add("Nombre", 120)
        v.Columns.Add("Cantidad", 80)
        Dim raiz As Node = Fila(v, New Node(), "Almacén", "3")
        Dim hijo As Node = Fila(v, New Node(raiz), "Producto", "1")
        v.Nodes.Add(raiz)

        Assert.Equal(1, v.VisibleNodes().Count)
        ' Middle of the first row is header height plus 2 plus half a row. The point x = 7 is near
        ' the first column's left edge, where the test expects the expand box.
        Dim yCaja As Integer = v.Encabezado + 2 + v.Alto \ 2
        v.Clic(7, yCaja)
        Assert.Equal(Node.NodeStates.Expanded, raiz.State)
        Assert.Equal(New Node() {raiz, hijo}, v.VisibleNodes().ToArray())
        ' Toggling the box selects nothing.
        Assert.Empty(v.SelectedItems)

        v.Clic(7, yCaja)
        Assert.Equal(Node.NodeStates.Collapsed, raiz.State)
        Assert.Equal(1, v.VisibleNodes().Count)
    End Sub

    <Fact>
    Public Sub ClicEnUnaCeldaLaSeleccionaYSoloSiSuFilaSeVe()
        Dim v As New Vista()
        v.Size = New Drawing.Size(300, 200)
        v.Columns.Add("Nombre", 120)
        v.Columns.Add("Cantidad", 80)
        Dim raiz As Node = Fila(v, New Node(), "Almacén", "3")
        Dim hijo As Node = Fila(v, New Node(raiz), "Producto", "1")
        v.Nodes.Add(raiz)
        ' This is one row height lower than the first row's midpoint. The point x = 160 lies past
        ' the first column's 120 pixels, inside the second column.
        Dim yFila2 As Integer = v.Encabezado + 2 + v.Alto + v.Alto \ 2

        ' The child row is hidden while its parent is collapsed: a click there selects nothing.
        v.Clic(160, yFila2)
        Assert.Empty(v.SelectedItems)

        raiz.State = Node.NodeStates.Expanded
        v.Clic(160, yFila2)
        ' Only the clicked cell, Items(1) with text "1", is selected, not the whole row.
        Assert.Equal(New Item() {hijo.Items(1)}, v.SelectedItems.ToArray())
        Assert.True(hijo.Items(1).Selected)

        ' A second click toggles it off again.
        v.Clic(160, yFila2)
        Assert.Empty(v.SelectedItems)
    End Sub

    <Fact>
    Public Sub ArrastrarElDivisorEnLoAltoDelEncabezadoCambiaElAncho()
        Dim v As New Vista()
        v.Size = New Drawing.Size(300, 200)
        v.Columns.Add("Nombre", 120)
        v.Columns.Add("Cantidad", 80)
        ' The divider of the first column sits at x = 121; y = 3 is near the top of the header.
        v.Mueve(121, 3)
        v.Clic(121, 3)
        v.Mueve(151, 3)
        Assert.Equal(150, v.Columns(0).Width)
    End Sub

End Class
