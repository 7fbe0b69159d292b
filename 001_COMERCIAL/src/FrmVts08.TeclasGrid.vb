' Handles keyboard navigation and editing in the order-lines grid DgvPedidos, plus lookups for the
' agent and the document folio. The KeyUp handler moves the focus and keeps the price column's
' alignment in step with the row being edited. It adds a line through agregarRenglon only when the
' current line has both a product code and a warehouse code. The field columna carries the column
' from one key event to the next, so a branch that reads it before it is reassigned sees the
' previous cell. Deleting a line that has a movement id zeroes and removes that movement through
' SDK_ADMW calls bracketed by iniciaSDK and terminaSDK, and only then drops the grid row.
Imports System.Data.Odbc
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after the key has already moved the current cell, so CurrentCell is the destination
    ''' while columna still holds the cell that was left. Any exception is shown in a message box
    ''' and ends the handler.
    ''' </summary>
    Private Sub DgvPedidos_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvPedidos.KeyUp
        Try
            If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Or e.KeyValue = Keys.Left Then
                ' columna is the column being left. Leaving the code column with an empty
                ' warehouse sends the focus back to the warehouse cell of the same row.
                If columna = Cprecio.Index Then
                    DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ElseIf columna = Ccodigo.Index Then
                    If DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
                        DgvPedidos.CurrentCell = DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index)
                    End If
                End If
                ' columna is refreshed before the Up and Enter checks below, so those checks see
                ' the new column.
                columna = DgvPedidos.CurrentCell.ColumnIndex
                ubicarCelda(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentRow.Index)

                ' Moving up from the code column right-aligns the price in the new row and
                ' left-aligns it in the row just left below, which is CurrentRow.Index + 1. For
                ' example, moving from row 3 to row 2 changes rows 2 and 3.
                If e.KeyValue = Keys.Up And columna = Ccodigo.Index Then
                    If DgvPedidos.CurrentRow.Index > 0 Then
                        DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index + 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If
                End If

                If e.KeyValue = Keys.Enter Then
                    ' A new line is added only from the last column of the last row. For example,
                    ' with RowCount 5 this applies only on row index 4.
                    If DgvPedidos.CurrentCell.ColumnIndex = ultimaCol And DgvPedidos.CurrentRow.Index + 1 = DgvPedidos.RowCount Then
                        If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                            agregarRenglon()
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 3)
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf e.KeyValue = Keys.Right Then
                columna = DgvPedidos.CurrentCell.ColumnIndex
                ubicarCelda(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentRow.Index)
                If DgvPedidos.CurrentCell.ColumnIndex = ultimaCol And DgvPedidos.CurrentRow.Index + 1 = DgvPedidos.RowCount Then
                    If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 3)
                        Exit Sub
                    End If
                ElseIf columna >= Ccantidad.Index And DgvPedidos.CurrentRow.Index + 1 = DgvPedidos.RowCount Then
                    If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 3)
                        Exit Sub
                    End If
                End If
                ' Entering the code column by Right here means a new row was just added, so the
                ' price alignment is swapped between the previous row and the new one.
                If columna = Ccodigo.Index Then
                    DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index - 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            ElseIf e.KeyCode = Keys.F3 Then
                Dim arr As String
                desplegarVentana(arr)
            ElseIf e.KeyCode = Keys.Down Then
                ' Unlike Enter and Right, this check does not require the last row. Any row on the
                ' last column with code and warehouse filled triggers agregarRenglon.
                If columna = ultimaCol Then
                    If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" And DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 3)
                        Exit Sub
                    End If
                End If
            ElseIf e.KeyCode = Keys.Delete Then 'Si se presiona la tecla delete y la fila es mayor que cero
                ' This parses as (estado >= 3) = False. Deletion is refused whenever estado is
                ' below 3.
                If estado >= 3 = False Then
                    MsgBox("El pedido no se encuentra en el área de responsabilidad")
                    Exit Sub
                End If

                If MsgBox("Deseas eliminar el registro seleccionado", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then 'Le preguntamos al usuario si desea eliminar el registro
                    If DgvPedidos.RowCount > 0 Then
                        ' A movement id of 0 marks a line that exists only in the grid, so no SDK
                        ' or table work is done for it.
                        If DgvPedidos.Item(CidMov.Index, DgvPedidos.CurrentRow.Index).Value <> 0 Then
                            Dim idMovto As Integer = DgvPedidos.Item(CidMov.Index, DgvPedidos.CurrentRow.Index).Value.ToString.Trim
                            ' The SDK session must be opened before the document and movement
                            ' lookups and closed after them. An exception in between skips
                            ' terminaSDK.
                            iClsFuncionesSDK.iniciaSDK()
                            Dim NumDoc As Integer = DgvPedidos.Item(CidMov.Index, DgvPedidos.CurrentRow.Index).Value.ToString.Trim
                            Dim resultado As Integer = SDK_ADMW.fBuscarDocumento(txtConcepto.Text, Txtserie.Text, txtFolio.Text)
                            Dim resultadoMov As Integer = SDK_ADMW.fBuscarIdMovimiento(NumDoc)
                            ' Only a lookup result of 1 edits the movement. It sets its units and
                            ' price to 0 and saves it before the row is deleted from the movements
                            ' table matching the system type.
                            If resultadoMov = 1 Then
                                SDK_ADMW.fEditarMovimiento()
                                SDK_ADMW.fSetDatoMovimiento("Cunidades", "0")
                                SDK_ADMW.fSetDatoMovimiento("Cprecio", "0")
                                SDK_ADMW.fGuardaMovimiento()
                                If sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("DELETE FROM Mgw10010 WHERE Cidmovim01=" & idMovto)
                                Else
                                    IClsManttoTablas.operacion("DELETE FROM admMovimientos WHERE Cidmovimiento=" & idMovto)
                                End If
                            End If
                            iClsFuncionesSDK.terminaSDK()
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar", 3)
                    End If
                    ' Quantity is zeroed and calculo is run while the row still exists, so the
                    ' line's contribution is recalculated before the row is removed.
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = 0
                    If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then calculo(DgvPedidos.CurrentRow.Index)
                    If DgvPedidos.RowCount > 0 Then
                        DgvPedidos.Rows.Remove(DgvPedidos.CurrentRow)
                        btnGrid.Visible = True
                    End If
                    ' When removal leaves a single row, one blank row is added, the cursor is
                    ' placed at cell 0,0 and fechaProd is called again.
                    If DgvPedidos.RowCount = 1 Then
                        DgvPedidos.Rows.Add()
                        ubicarCelda(0, 0)
                        fechaProd()
                    End If
                    ' Totals are recomputed after every confirmed deletion, including when the
                    ' grid had no rows.
                    totalProd()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the message area, then validates the current row in order: product code first, then
    ''' warehouse. Each failure shows its own message and adds nothing.
    ''' </summary>
    Private Sub agregarRenglon()
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 3)
        If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de producto", 4)
        ElseIf DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de almacén", 2)
        Else

            ' The check is for exactly 100 rows. With 99 rows a 100th is still added, so the grid
            ' stops at 100 rows.
            If DgvPedidos.Rows.Count = 100 Then
                MsgBox("No se pueden generar más de 99 partidas")
            Else
                DgvPedidos.Rows.Add() 'Añadimos
                fechaProd()
                ' The focus moves to the code cell of the row just below the current one, and
                ' columna is synced with it so the next KeyUp sees that column.
                DgvPedidos.CurrentCell = DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index + 1)
                columna = DgvPedidos.CurrentCell.ColumnIndex
                ubicarCelda(Ccodigo.Index, DgvPedidos.CurrentRow.Index + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the Catalogo lookup with the code column, description column, id column, source and
    ''' filter that match the system type. The chosen code goes into txtCodAgente and the
    ''' description is read back afterwards.
    ''' </summary>
    Private Sub btnAgente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgente.Click
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Catalogo("Ccodigoa01", "Cnombrea01", "cidagente", "Mgw10001", "WHERE ", txtCodAgente, 0)
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            Catalogo("CCODIGOAGENTE", "CNOMBREAGENTE", "CIDAGENTE", "admAgentes", "WHERE ", txtCodAgente, 0)
        Else
            ' Lists only active employees in sales positions that belong to the business entity
            ' whose key is in TxtCodigo. Apostrophes in the key are doubled so the text stays a
            ' single quoted literal.
            Catalogo("c.ContactID", "c.FirstName + ' ' + c.LastNameFather", "e.EmployeeNumber", " orgEmployee e left join orgContact c on e.ContactID = c.ContactID left join orgArea a on e.AreaID = a.AreaID left join orgDepartment d on a.AreaID = d.AreaID left join orgEmployeePosition ep on d.DepartmentID = ep.DepartmentID left join orgBusinessEntity be on e.BusinessEntityID = be.BusinessEntityID", " where e.StatusID = 1 and ep.SalesPosition = 1 and be.BusinessEntityKey = '" & TxtCodigo.Text.Replace("'", "''") & "' and ", txtCodAgente, 0)
        End If
        ' Reads the description left in FrmGen002_Busquedas.GDescripcion by the lookup. It is
        ' trimmed before display.
        txtAgente.Text = FrmGen002_Busquedas.GDescripcion.Trim
    End Sub

    Private Sub btnFolio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFolio.Click
        Try
            ' folios is tried first. The fallbacks below run only when it leaves txtFolio empty.
            folios()
            If txtFolio.Text = "" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    txtFolio.Text = iClsFuncionesSDK.obtenFolio(txtConcepto.Text)
                Else
                    ' Takes the highest purely numeric folio and adds one, or returns 1 when none
                    ' exists. For example, folios "7", "12" and "A3" exclude "A3" and give 13.
                    txtFolio.Text = IClsDevuelveDts.DevuelveValor("Case When MAX(CAST(Folio As Int)) IS NULL Then 1 Else MAX(ISNULL(CAST(Folio As Int), 0)) + 1 End As folio",
                        "docDocument",
                        "Where Folio NOT LIKE '%[a-z]%' and ISNUMERIC(Folio) = 1 and DocumentTypeID = 40 and OwnedBusinessEntityID = " & iIdEmpresa,
                        "S").Trim
                End If
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

End Class
