' Manages the floating panel where lot, serial and customs-entry layers are assigned to a
' component row. A layer type code picks which columns of dgvCapaMulti are shown. The panel can be
' dragged with the mouse, and a button can be placed over the current cell. Quantities are
' auto-filled from the component grid's entry row and reformatted after each edit. The mouse
' handlers share the form-level dragging flag and the posicionX/posicionY grab offset, so
' MouseDown must run before MouseMove has any effect.
Imports System.Data.Odbc
Imports Libreria_Funciones
Imports descarga
Imports System.Drawing.Printing
Imports COMPONENTESDTSL.ConversionUnidades

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places btnMulti inside the right edge of dgvCapaMulti's current cell. The size is set first
    ''' so that btnMulti.Width is already 84 when the left edge is computed. For a cell at X=200
    ''' with width 100, the button's left edge is 216. The current cell must exist, or
    ''' CurrentCell.ColumnIndex throws.
    ''' </summary>
    Private Sub ponerBoton2()
        Dim rect As New Rectangle
        Dim rect2 As New Rectangle
        Dim column As Integer

        rect = Me.dgvCapaMulti.GetCellDisplayRectangle(Me.dgvCapaMulti.CurrentCell.ColumnIndex,
                                                       Me.dgvCapaMulti.CurrentCell.RowIndex, True)
        rect2 = Me.dgvCapaMulti.GetCellDisplayRectangle(Me.dgvCapaMulti.CurrentCell.ColumnIndex,
                                                        Me.dgvCapaMulti.CurrentCell.RowIndex, False)
        Me.btnMulti.Size = New Point(84, 23)

        column = rect.X + rect.Width - btnMulti.Width
        btnMulti.Location = New Point(column, rect.Y + 7)
        btnMulti.Visible = True

    End Sub



    Private Sub pnlCapasMulti_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlCapasMulti.MouseDown

        dragging = True  ' start dragging
        ' The grab point is stored in panel coordinates, so later moves can shift the panel by the
        ' change from this offset.
        posicionX = e.X
        posicionY = e.Y
    End Sub
    Private Sub pnlCapasMulti_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlCapasMulti.MouseMove

        Me.Cursor = Cursors.Arrow
        If dragging Then
            ' e.X is relative to the panel, which has already moved, so the grab offset stays
            ' fixed. For example, grabbing at (10,5) and moving to (25,5) shifts the panel 15
            ' pixels right.
            pnlCapasMulti.Location = New Point(pnlCapasMulti.Location.X + e.X - posicionX, pnlCapasMulti.Location.Y + e.Y - posicionY)
            Me.Refresh()
        End If

    End Sub
    Private Sub DgvEntradas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvEntradas.CellContentClick

    End Sub
    ''' <summary>
    ''' Marks the first N rows of dgvCapaMulti as selected with quantity 1, where N is the smaller
    ''' of the assign quantity and the document quantity from row iRenEnter. The total is then shown
    ''' in txtCantMulti.
    ''' </summary>
    Private Sub btnCapaMulti_Click(sender As Object, e As EventArgs) Handles btnCapaMulti.Click

        Try
            Dim cantidadUtilizada As Integer = 0

            'Recupero la cantidad insertada en el renglon de captura
            Dim iCantidadAsignar As Integer = DgvComponente.Item("iCantidadAsignar", iRenEnter).Value
            Dim iCantidadDocumento As Integer = DgvComponente.Item("Cantidad", iRenEnter).Value

            ' Example: assign 5 against a document quantity of 3 fills rows 0 to 2 and shows 3. If
            ' N is 0 or less, the loop is skipped and the total is 0.
            If iCantidadAsignar > iCantidadDocumento Then
                iCantidadAsignar = iCantidadDocumento
            End If

            For licantpartida As Integer = 0 To iCantidadAsignar - 1
                dgvCapaMulti.Item("CSeleccion", licantpartida).Value = My.Resources.si
                dgvCapaMulti.Item("cCantidadM", licantpartida).Value = "1"
                ' The cell value "1" is converted implicitly when it is added to the Integer
                ' total.
                cantidadUtilizada = cantidadUtilizada + dgvCapaMulti.Item("cCantidadM", licantpartida).Value
            Next

            txtCantMulti.Text = cantidadUtilizada
        Catch ex As Exception
            ' This is also reached when dgvCapaMulti has fewer than N rows, because Item then
            ' throws on the missing row index.
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    Private Sub pnlCapasMulti_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlCapasMulti.MouseUp
        ' Clearing the flag stops MouseMove from repositioning the panel until the next MouseDown.
        dragging = False  ' stop dragging
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tstConsolidado_Click(sender As Object, e As EventArgs) Handles tstConsolidado.Click

        FrmAmp06.ShowDialog()
    End Sub
    ''' <summary>
    ''' Switches the visible columns, title and total controls for layer type codes "28", "12", "20"
    ''' and "25". Any other code leaves every setting as it was. The integers 1 and 0 convert
    ''' implicitly to True and False.
    ''' </summary>
    Private Sub ponerCapasMultiples(sTipoCapa As String)

        If sTipoCapa = "28" Then

            'Visibilidad
            cSerieM.Visible = True
            cPedimentoM.Visible = 1
            cFechaM.Visible = True
            cLoteM.Visible = 1
            cFabricacionM.Visible = 1
            cCaducidadM.Visible = True
            cDisponibleM.Visible = 1
            cCantidadM.Visible = True
            CSeleccion.Visible = True
            lblTitCapa.Text = "Asignación de lote, serie y pedimento"

            btnCapaMulti.Visible = True
            txtCantMulti.Visible = 1
            lblTotal.Visible = True
            txtCantMulti.Text = "0"

        ElseIf sTipoCapa = "12" Then
            cSerieM.Visible = 1
            cPedimentoM.Visible = 0
            cFechaM.Visible = 0
            cLoteM.Visible = 1
            cFabricacionM.Visible = 1
            cCaducidadM.Visible = 1
            cDisponibleM.Visible = 0
            cCantidadM.Visible = 0
            CSeleccion.Visible = True
            lblTitCapa.Text = "Asignación de serie y pedimento"

            btnCapaMulti.Visible = 1
            txtCantMulti.Visible = 0
            lblTotal.Visible = 0
            txtCantMulti.Text = "0"

        ElseIf sTipoCapa = "20" Then
            cSerieM.Visible = 1
            cPedimentoM.Visible = 1
            cFechaM.Visible = True
            cLoteM.Visible = 0
            cFabricacionM.Visible = 0
            cCaducidadM.Visible = 0
            cDisponibleM.Visible = 1
            cCantidadM.Visible = 1
            CSeleccion.Visible = True
            txtCantMulti.Text = "0"
            lblTitCapa.Text = "Asignación de serie y lote"
            btnCapaMulti.Visible = True
            txtCantMulti.Visible = 1
            lblTotal.Visible = True
            txtCantMulti.Text = "0"
        ElseIf sTipoCapa = "25" Then

            'Visibilidad
            cSerieM.Visible = 1
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = False
            cCantidadM.Visible = True
            CSeleccion.Visible = True
            lblTitCapa.Text = "Asignación de lote y pedimento"

            btnCapaMulti.Visible = 1
            txtCantMulti.Visible = 1
            lblTotal.Visible = 1
        End If

    End Sub
    Private Sub dtpfechaMov_TabIndexChanged(sender As Object, e As EventArgs) Handles dtpfechaMov.TabIndexChanged

    End Sub
    Private Sub dtpfechaMov_LostFocus(sender As Object, e As EventArgs) Handles dtpfechaMov.LostFocus
        ' The date is rechecked against stock every time the picker loses focus, not only when its
        ' value changes.
        verificaFechaExistencias()
    End Sub
    Private Sub dgvCapaMulti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellEndEdit


        ' Only column index 10 is handled, so this depends on the grid's column order.
        If e.ColumnIndex = 10 Then
            If sMovimiento = "Entrada" Then
                ' For an Entrada, the entered quantity may not exceed the returnable amount in
                ' cDevueltoM. With 2 returnable and 3 entered, the cell is reset to zero at
                ' iDecimalesUnidades decimals. CDbl throws if either cell is not numeric.
                If CDbl(dgvCapaMulti.Item("cDevueltoM", dgvCapaMulti.CurrentRow.Index).Value) < CDbl(dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value) Then
                    MsgBox("La cantidad es mayor a lo permitido a devolver")
                    dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value = FormatNumber(0.0, iDecimalesUnidades)

                Else
                    dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value = FormatNumber(dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value, iDecimalesUnidades)
                End If
            Else
                ' For other movements, non-numeric input is left as typed and only numeric values
                ' are reformatted.
                If IsNumeric(dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value) Then dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value = FormatNumber(dgvCapaMulti.Item("cCantidadM", dgvCapaMulti.CurrentRow.Index).Value, iDecimalesUnidades)
            End If

        End If
    End Sub
    Private Sub DgvComponente_CurrentCellChanged(sender As Object, e As EventArgs) Handles DgvComponente.CurrentCellChanged


    End Sub

    ''' <summary>
    ''' Groups a code, name, Double quantity and unit so they can be handled as one record.
    ''' </summary>
    Structure acumulado
        Dim sCodigo As String
        Dim sNombre As String
        Dim dCantid As Double
        Dim sUnidad As String
    End Structure
    ''' <summary>
    ''' Holds a code pair (sCodigoP, sCodigoH), a Double quantity and an order string. Each property
    ''' reads and writes its backing field directly, with no validation.
    ''' </summary>
    Class cSustitutos
        Private s_CodigoP As String
        Private s_CodigoH As String
        Private d_Cantidad As Double
        Private s_OrdProd As String

        Public Property sCodigoP() As String
            Get
                Return s_CodigoP
            End Get
            Set(ByVal Value As String)
                s_CodigoP = Value
            End Set
        End Property
        Public Property sCodigoH() As String
            Get
                Return s_CodigoH
            End Get
            Set(ByVal Value As String)
                s_CodigoH = Value
            End Set
        End Property
        Public Property dCantidad() As Double
            Get
                Return d_Cantidad
            End Get
            Set(ByVal Value As Double)
                d_Cantidad = Value
            End Set
        End Property
        Public Property sOrdProd() As String
            Get
                Return s_OrdProd
            End Get
            Set(ByVal Value As String)
                s_OrdProd = Value
            End Set
        End Property

    End Class

End Class
