' Manages the order grid DgvPedidos on FrmPln06 and gathers component formulas for a product
' structure. The grid commits each edit at once and attaches the Valid key filter to every editing
' control. KeyUp maps keys to actions: arrows and Enter record the column in columna and
' reposition through ubicarCelda, Enter and F6 may append a row through agregarRenglon, F3 opens
' desplegarVentana, and F8 deletes the current row together with its stored movement. The formulas
' routine reads a product's structure rows, appends qualifying entries to lstFormulas and recurses
' into components that have structures of their own.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

#Region "Procedimientos"
    ''' <summary>
    ''' Clears dgvValorFormula, then removes index 1 while more than two columns remain, so only the
    ''' first and last columns survive; with five columns, three removals leave the original columns
    ''' 0 and 4. Results build up in lstFormulas, which is never cleared here.
    ''' </summary>
    Private Sub formulas(ByVal sPadrea As String)
        dgvValorFormula.Rows.Clear()
        Do While dgvValorFormula.Columns.Count - 1 > 1
            dgvValorFormula.Columns.RemoveAt(1)
        Loop
        ' Both queries return code, name, comp_mt, FORMULA and codigo in that order, joining the
        ' product table whose column names match the configured system; quotes in the parent key
        ' are doubled before being placed in SQL.
        Dim dtEstructura As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtEstructura = iClsDevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,comp_mt,FORMULA,codigo", "estruc_producto EP inner join MGW10005 M05 on EP.idprodu01=M05.CIDPRODU01", "where padre='" & Replace(sPadrea, "'", "''") & "'").Tables(0)
        Else
            dtEstructura = iClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,comp_mt,FORMULA,codigo", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO", "where padre='" & Replace(sPadrea, "'", "''") & "'").Tables(0)
        End If
#Disable Warning
        For index As Integer = 0 To dtEstructura.Rows.Count - 1
            ' A row is kept only when comp_mt is not "0" and FORMULA is not blank, and it is
            ' stored as five trimmed fields joined with "!", e.g.
            ' code!name!comp_mt!formula!codigo.
            If dtEstructura(index).Item(2).ToString.Trim <> "0" And dtEstructura(index).Item(3).ToString.Trim <> "" Then
                Dim cad As String = dtEstructura(index).Item(0).ToString.Trim & "!" & dtEstructura(index).Item(1).ToString.Trim & "!" & dtEstructura(index).Item(2).ToString.Trim & "!" & dtEstructura(index).Item(3).ToString.Trim & "!" & dtEstructura(index).Item(4).ToString.Trim
                lstFormulas.Add(cad)
            End If
            ' Components below level 3 (comp_mt) have a structure of their own, read from its root (padre='0').
            If dtEstructura(index).Item(2) < 3 Then
                ' Looks up the codigo of the component's structure root, the row with padre='0'
                ' for that product code, and recurses with it, so nested structures add their
                ' entries to the same list.
                formulas(iClsDevuelveDts.DevuelveValor("codigo", "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M05 on EP.idprodu01=M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "CIDPRODUCTO"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01='", "CCODIGOPRODUCTO='") & Replace(Convert.ToString(dtEstructura(index).Item(0)), "'", "''") & "' and padre='0'", "S"))
            End If
        Next
#Enable Warning
    End Sub
    Private Sub DgvPedidos_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles DgvPedidos.CellValuePushed
    End Sub
    Private Sub DgvPedidos_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DgvPedidos.CurrentCellDirtyStateChanged
        ' Committing while the cell is still dirty makes each change, such as a checkbox toggle,
        ' reach the cell value without the user leaving the cell.
        If DgvPedidos.IsCurrentCellDirty Then
            DgvPedidos.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub


    Private Sub DgvPedidos_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvPedidos.EditingControlShowing
        ' The grid reuses its editing controls, so removing Valid before adding it keeps it
        ' attached only once and prevents repeated validation per key press.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    Private Sub DgvPedidos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DgvPedidos.KeyPress
    End Sub

    Private Sub DgvPedidos_KeyUp(sender As Object, e As KeyEventArgs) Handles DgvPedidos.KeyUp
        Try


            ' When the previous column was 0 and the row has no warehouse, the cursor is sent to
            ' the code column; in every arrow case the new column is recorded in columna before
            ' ubicarCelda positions the cell.
            If e.KeyValue = Keys.Left Or e.KeyValue = Keys.Up Or e.KeyValue = Keys.Right Or e.KeyValue = Keys.Down Then
                If columna = 0 Then
                    If DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
                        DgvPedidos.CurrentCell = DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index)
                    End If
                End If
                columna = DgvPedidos.CurrentCell.ColumnIndex
                ubicarCelda(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentRow.Index)
            ElseIf e.KeyCode = Keys.Enter Then
                columna = DgvPedidos.CurrentCell.ColumnIndex
                ubicarCelda(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentRow.Index)
                ' On the last row, Enter adds a new row from the last column or from any column
                ' before quantity, but only when both code and warehouse are filled; otherwise it
                ' shows a missing-data message.
                If DgvPedidos.CurrentCell.ColumnIndex = ultimaCol And DgvPedidos.CurrentRow.Index + 1 = DgvPedidos.RowCount Then
                    If DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir")
                        Exit Sub
                    End If
                ElseIf columna < Ccantidad.Index = True And DgvPedidos.CurrentRow.Index + 1 = DgvPedidos.RowCount Then
                    If DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir")
                        Exit Sub
                    End If
                End If
            ElseIf e.KeyCode = Keys.F3 Then
                desplegarVentana(Nothing)
            ElseIf e.KeyCode = Keys.F6 Then
                ' F6 adds a row only from the last column of the last row; from another row with
                ' complete data it does nothing.
                If columna = ultimaCol Then
                    If DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        If DgvPedidos.CurrentRow.Index = DgvPedidos.RowCount - 1 Then
                            agregarRenglon()
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir")
                        Exit Sub
                    End If
                End If
            ElseIf e.KeyCode = Keys.F8 Then
                ' The follow-up state of this order is read by folio and series; the text "NULL"
                ' stands for no record, which lets deletion skip the state check and the database
                ' deletes.
                Dim estado As String = iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "WHERE tipodoc='OP' and cfolio=" & Val(txtFolio.Text) & "and serie='" & Txtserie.Text.Replace("'", "''") & "'", "S").Trim
                If MsgBox("¿Deseas eliminar el registro seleccionado?", 36, Nothing) = MsgBoxResult.Yes Then
                    ' Deletion needs more than three grid rows; otherwise it shows that there is
                    ' nothing to delete.
                    If DgvPedidos.RowCount > 3 Then
                        If estado <> "NULL" Then
                            ' An order that has a state can only lose rows while that state is 4.
                            If CInt(estado) <> 4 Then
                                MsgBox("El pedido no se encuentra en el área de responsabilidad", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            If DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value <> "" Then
                                ' The movement id is kept ten columns to the right of the code
                                ' column; the product's characteristics rows are deleted as well
                                ' when its existence-control setting equals 3.
                                iClsManttoTablas.operacion("DELETE FROM transacciomovi WHERE idmovi=" & CLng(DgvPedidos(Ccodigo.Index + 10, DgvPedidos.CurrentRow.Index).Value))
                                If CDbl(iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontro01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Replace(Convert.ToString(DgvPedidos(2, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "'", "S")) = 3 Then
                                    iClsManttoTablas.operacion("DELETE FROM tblEstrucCaracteristicas where idcodpad='" & Replace(Convert.ToString(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "'")
                                End If
                            End If
                        End If
                        DgvPedidos.Rows.Remove(DgvPedidos.CurrentRow)
                        btnGrid.Visible = False
                        ' When only two rows remain after removal, a blank row is added and the
                        ' cursor goes to column 1 of the first row, so the grid always keeps an
                        ' entry row.
                        If DgvPedidos.RowCount = 2 Then
                            If DgvPedidos.Rows.Count = 99 Then
                                MsgBox("No se pueden generar más de 99 partidas", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            DgvPedidos.Rows.Add()
                            ubicarCelda(1, 0)
                        End If
                        ' Totals are recomputed after each removal.
                        totalProd()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar")
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error raised while handling a key, including failed conversions or queries, is
            ' shown in a message box rather than propagated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a row after the current one once its product and warehouse codes are present,
    ''' clearing any previous message first.
    ''' </summary>
    Private Sub agregarRenglon()
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
        If DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de producto")
            Exit Sub
        End If
        If DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de almacén")
            Exit Sub
        End If
        ' The grid stops at 99 rows: at 98 one more row can be added, and at 99 the request is
        ' refused.
        If DgvPedidos.Rows.Count = 99 Then
            MsgBox("No se pueden generar más de 99 partidas", MsgBoxStyle.Critical)
        Else
            DgvPedidos.Rows.Add()
            ' The new row is expected to follow the current one, since callers invoke this from
            ' the last row; the cursor moves to its warehouse column, and ubicarCelda then places
            ' column 2 of that new row.
            DgvPedidos.CurrentCell = DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index + 1)
            columna = DgvPedidos.CurrentCell.ColumnIndex
            ubicarCelda(2, DgvPedidos.CurrentRow.Index)
        End If
    End Sub
#End Region
End Class
