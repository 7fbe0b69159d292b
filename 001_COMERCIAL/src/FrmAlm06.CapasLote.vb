' Lets the user pick lot or customs-entry layers for a raw-material row, using a layer panel
' attached to the form. Editing the quantity column of dgvMateriaPrima reads the product's control
' type from the database. For layered types it positions and labels pnlMovCapas, and on outgoing
' movements fills dgvCapas through llenarCapas. The accept button validates the chosen quantities
' before handing them on, while the cancel button removes the grid's layers from the shared
' OdbConnection.lstCapas. Both buttons rely on iRenEnter, which is set when editing begins, to
' find the row back.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns any value into text for a quoted SQL literal: appending "" makes Nothing an empty
    ''' string, and each single quote is doubled, so 12'A becomes 12''A.
    ''' </summary>
    Private Shared Function sqlTexto(ByVal valor As Object) As String
        Return Replace(CStr(valor & ""), "'", "''")
    End Function

    Private Sub dgvMateriaPrima_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvMateriaPrima.CellBeginEdit
        Try
            ' Only an edit in the column at C04.Index opens the layer panel; edits in other
            ' columns pass through untouched.
            If e.ColumnIndex = C04.Index Then

                Dim iTipoProducto As Integer

                ' Remembered so that later button handlers can return to this row after the panel
                ' closes.
                iRenEnter = dgvMateriaPrima.CurrentRow.Index
                ' The two system types keep products in different tables and read the product code
                ' from different grid columns. For any other type iTipoProducto stays 0 and no
                ' branch below runs.
                If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                    iTipoProducto = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & sqlTexto(dgvMateriaPrima.Item(Coduno.Index, dgvMateriaPrima.CurrentRow.Index).Value) & "'", "S").Trim
                ElseIf (OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL") Then
                    iTipoProducto = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & sqlTexto(dgvMateriaPrima.Item(0, dgvMateriaPrima.CurrentRow.Index).Value) & "'", "S").Trim
                End If

                If iTipoProducto = "28" Or iTipoProducto = "12" Or iTipoProducto = "20" Or iTipoProducto = "25" Then
                    ponerCapasMultiples(iTipoProducto)
                    visualizaPanelMultiple(iTipoProducto)
                End If

                ' Only types 17 and 9 use the single-layer panel. Type 17 configures lot columns
                ' and type 9 configures customs-entry columns.
                If iTipoProducto = "17" Or iTipoProducto = "9" Then

                    Dim rect As New Rectangle

                    iRenEnter = dgvMateriaPrima.CurrentRow.Index
                    rect = dgvMateriaPrima.GetCellDisplayRectangle(dgvMateriaPrima.CurrentCell.ColumnIndex, dgvMateriaPrima.CurrentCell.RowIndex, 1)
                    dgvMateriaPrima.GetCellDisplayRectangle(dgvMateriaPrima.CurrentCell.ColumnIndex, dgvMateriaPrima.CurrentCell.RowIndex, 1)

                    ' The panel is placed 110 pixels left of and 25 pixels below the cell, because
                    ' 45 is added back later. A cell at (400,100) puts it at (290,125).
                    Dim pnta As Integer = rect.X - 155
                    ' Only outgoing movements make the layer columns editable and show the
                    ' add-layer button.
                    If OdbConnection.tipoMovimiento = "Salida" Then
                        tsbAgregaCapa.Visible = True

                        C01.ReadOnly = False
                        C02.ReadOnly = False
                        C03.ReadOnly = False
                        pnlMovCapas.Location = New Point(pnta + 45, rect.Y + 25)
                        pnlMovCapas.BringToFront()
                    End If

                    If iTipoProducto = "17" Then
                        C01.HeaderText = "Lote"
                        C02.HeaderText = "F. Fabricación"
                        C03.HeaderText = "F. Caducidad"
                        C04.HeaderText = "Existencias"
                        sTipoCapa = "LOTES"
                        lblCapa.Text = "Asignación de Lotes"
                        C05.HeaderText = "Cantidad"

                    ElseIf iTipoProducto = "9" Then
                        C01.HeaderText = "Pedimento"
                        C02.HeaderText = "F. Pedimento"
                        C03.HeaderText = "No Aduana"
                        ' On outgoing movements the fourth column shows available stock and is
                        ' locked. On incoming movements it holds the customs office and can be
                        ' typed in.
                        If OdbConnection.tipoMovimiento = "Salida" Then
                            C04.HeaderText = "Disponible"
                            C04.ReadOnly = True
                        Else
                            C04.HeaderText = "Aduana"
                            C04.ReadOnly = False
                        End If
                        sTipoCapa = "PEDIMENTOS"
                        lblCapa.Text = "Asignación de Pedimentos"
                        C05.HeaderText = "Cantidad"
                        pnlMovCapas.Visible = False

                    End If

                    ' A zero or negative row quantity stops here, before PnlRango is disabled and
                    ' before any layers are loaded.
                    If dgvMateriaPrima.Item(Cantidad.Index, dgvMateriaPrima.CurrentRow.Index).Value > 0 Then
                        pnlMovCapas.Visible = True
                    Else
                        MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    PnlRango.Enabled = False


                    If OdbConnection.tipoMovimiento = "Salida" Then
                        ' Layers are only listed for outgoing stock, because incoming movements
                        ' create new layers instead of consuming existing ones.
                        llenarCapas(dgvMateriaPrima.Item(0, dgvMateriaPrima.CurrentRow.Index).Value, dgvMateriaPrima.Item(nombreAlm.Index, dgvMateriaPrima.CurrentRow.Index).Value, sTipoCapa)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dgvCapas with the product's layers in the given warehouse that still have stock. Each
    ''' row holds the layer fields, stock converted to units, a zero quantity to assign, and the
    ''' layer id.
    ''' </summary>
    Private Sub llenarCapas(ByRef sCodigo As String, ByRef sAlmacen As String, ByRef stipo As String)
        Try
            Dim dtsCapa As New DataTable
            Dim dtsTemp As New DataTable
            Dim sqlc As String
            Dim sqlw As String
            Dim sqlo As String = Nothing
            Dim sIdP As String = Nothing
            Dim sStatus As Object = Nothing
            Dim sUnidades As String
            Dim dCantidad2 As Double

            ' Under any other system type dtsCapa stays an empty table, so the grid is simply
            ' cleared.
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                sIdP = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO = '" & sqlTexto(sCodigo) & "'", "S")

                If stipo = "LOTES" Then
                    ' The join with admMovimientosCapas keeps lots that have a movement on or
                    ' before the form's date. Distinct stops one row per movement, and the oldest
                    ' expiry comes first.
                    sqlc = "distinct CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,admCapasProducto.CIDCAPA"
                    sqlw = "admCapasProducto.CTIPOCAPA=3"
                    sqlo = " order by CFECHACADUCIDAD ASC"

                    dtsCapa = iclsDevuelveDts.DevuelveDTS(sqlc, "admCapasProducto inner join admProductos on admCapasProducto.CIDPRODUCTO=admProductos.CIDPRODUCTO inner join admAlmacenes on admCapasProducto.CIDALMACEN=admAlmacenes.CIDALMACEN inner join admMovimientosCapas mc on mc.CIDCAPA = admCapasProducto.CIDCAPA",
                            "where CCODIGOPRODUCTO='" & sqlTexto(sCodigo) & "' and " & sqlw & " and CCODIGOALMACEN='" & sqlTexto(sAlmacen) & "' and CEXISTENCIA>0 and mc.CFECHA <= '" & dtpFecha.Value.ToString("yyyyMMdd") & "'" & sqlo, 14).Tables(0)
                Else
                    sqlc = "CPEDIMENTO,CFECHAPEDIMENTO,CADUANA,CEXISTENCIA,CIDCAPA"
                    sqlw = "CTIPOCAPA=2"
                    sqlo = " order by CFECHAPEDIMENTO"

                    dtsCapa = iclsDevuelveDts.DevuelveDTS(sqlc, "admCapasProducto inner join admProductos on admCapasProducto.CIDPRODUCTO=admProductos.CIDPRODUCTO inner join admAlmacenes on admCapasProducto.CIDALMACEN=admAlmacenes.CIDALMACEN",
                            "where CCODIGOPRODUCTO='" & sqlTexto(sCodigo) & "' and " & sqlw & " and CCODIGOALMACEN='" & sqlTexto(sAlmacen) & "' and CEXISTENCIA>0" & sqlo, 9).Tables(0)
                End If
            End If

            ' Clearing first keeps the loop index i equal to the grid row index used for coloring.
            dgvCapas.Rows.Clear()

            sUnidades = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & sqlTexto(sCodigo) & "'", "S")

            dCantidad2 = 0.0

            For i As Integer = 0 To dtsCapa.Rows.Count - 1
                ' On incoming movements the stock column stays 0.
                If OdbConnection.tipoMovimiento <> "Entrada" Then
                    dCantidad2 = dtsCapa(i)(3)

                    ' A stored conversion factor divides the stock. For example, with a factor of
                    ' 12 and stock of 24, 1/12*24 gives 2, rounded to iDecimalesUnidades.
                    If sUnidades <> "NULL" Then
                        Dim División As Double = FormatNumber(1 / sUnidades * dCantidad2, OdbConnection.iDecimalesUnidades)
                        dCantidad2 = División
                    End If
                End If
                If stipo = "LOTES" Then
                    dgvCapas.Rows.Add(dtsCapa(i)(0), FormatDateTime(dtsCapa(i)(1), 2), FormatDateTime(dtsCapa(i)(2), 2), FormatNumber(dCantidad2, OdbConnection.iDecimalesUnidades), FormatNumber(0, OdbConnection.iDecimalesUnidades), dtsCapa(i)(4))
                    ' Lots whose expiry date is before today are shown in red with white text.
                    ' Both dates are compared at date-only precision.
                    If CDate(FormatDateTime(dtsCapa(i)(2), 2)) < CDate(FormatDateTime(Now, 2)) Then
                        dgvCapas.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvCapas.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    End If
                Else
                    dgvCapas.Rows.Add(dtsCapa(i)(0), FormatDateTime(dtsCapa(i)(1), 2), dtsCapa(i)(2), FormatNumber(dCantidad2, OdbConnection.iDecimalesUnidades), FormatNumber(0, OdbConnection.iDecimalesUnidades), dtsCapa(i)(4))
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub tsbCancelaLote_Click(sender As Object, e As EventArgs) Handles tsbCancelaLote.Click
        Try
            pnlMovCapas.Visible = False
            PnlRango.Enabled = True
            ' The last grid row is left out, as in tsbAceptaLote_Click. Each remaining row's layer
            ' id is taken back out of the shared layer list.
            For i As Integer = 0 To dgvCapas.Rows.Count - 2
                'quitarlo de la lista
                cancelaCapas(dgvCapas.Item(idCapa.Index, i).Value)
            Next

            ' Returns focus to the material row that opened the panel and reformats its quantity
            ' to the configured decimals.
            dgvMateriaPrima.Rows(iRenEnter).Selected = True
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Item(Cantidad.Index, iRenEnter)
            dgvMateriaPrima.Item(Cantidad.Index, iRenEnter).Value = FormatNumber(dgvMateriaPrima.Item(Cantidad.Index, iRenEnter).Value, OdbConnection.iDecimalesUnidades)
            dgvMateriaPrima.EndEdit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first entry in OdbConnection.lstCapas with the given id and removes it by
    ''' position. An id that is not present leaves the list unchanged.
    ''' </summary>
    Private Sub cancelaCapas(ByVal sidCapa As String)
        Dim ienc As Integer = 0
        Dim Eliminado As Byte = 0

        For Each Elemento As OdbConnection.clsCapas In OdbConnection.lstCapas
            If Elemento.iIdCapas = CInt(sidCapa) Then
                Eliminado = 1
                Exit For
            End If
            ienc += 1
        Next
        ' Removing after the loop ends keeps the collection unchanged while it is being
        ' enumerated.
        If Eliminado = 1 Then
            OdbConnection.lstCapas.RemoveAt(ienc)
        End If
    End Sub

    Private Sub tsbAceptaLote_Click(sender As Object, e As EventArgs) Handles tsbAceptaLote.Click
        Dim dsuma As Double = 0

        ' A single row counts as empty, matching the loops that stop one row short.
        If dgvCapas.RowCount = 1 Then
            MsgBox("No hay elemento que agregar", MsgBoxStyle.OkOnly)
            Exit Sub
        End If


        ' Only layers with stock above zero add their assigned quantity. For example, rows with
        ' stock 5/qty 2, stock 0/qty 3 and stock 4/qty 1 sum to 3.
        For i As Integer = 0 To dgvCapas.Rows.Count - 2
            If CDbl(dgvCapas.Item(C04.Index, i).Value) > 0 Then
                dsuma = dsuma + CDbl(dgvCapas.Item(C05.Index, i).Value)
            End If
        Next

        ' The total may not exceed the material row's quantity. With a row quantity of 2, the
        ' total of 3 above is rejected.
        If dsuma > CDbl(dgvMateriaPrima.Item(Cantidad.Index, iRenEnter).Value) Then
            MsgBox("No hay suficientes existencias", vbExclamation)
            Exit Sub
        End If

        If dsuma = 0 Then
            MsgBox("La cantidad no debe ser 0", vbExclamation)
            Exit Sub
        End If

        ' Only a positive total within the row quantity reaches this call.
        llenarListaCapas(dsuma)

    End Sub


End Class
