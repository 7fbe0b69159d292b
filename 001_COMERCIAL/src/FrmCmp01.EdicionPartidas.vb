' Handles the purchase grid of the form: keyboard navigation, row checks and appending, deleting
' rows together with their stored movements, entering the production date, detail observations,
' and saving the document. The key handler keeps the shared field columna in step with the current
' cell and calls ubicarCelda after each move, so later key presses test the column the cursor was
' last recorded in. New rows go only through agregarRenglon, which requires product code and
' warehouse and then calls fechaProd to prefill the production date. Saving checks arrOrden, the
' exchange rate, folio and supplier, then runs gravar or gravarMov between iniciaSDK and
' terminaSDK.
Imports Comercial.Funciones_Globales
Imports LorleRel_iProduccion
Imports ClsDatosCliente
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form


#Region "Data Grid"
    ''' <summary>
    ''' Dispatches on the key released in the grid: arrows, Tab, F8, Enter or Delete. Any exception
    ''' is shown in a message box rather than passed to the caller.
    ''' </summary>
    Private Sub DgvCompras_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvCompras.KeyUp
        Try
            'Si la tecla presionada es una de las selecciones
            If e.KeyValue = Keys.Right Or e.KeyValue = Keys.Left Or e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Then
                'una accion para cuando se seleccionen con las teclas, si es la columna precio
                If columna = Cprecio.Index Then
                    ' columna still holds the column recorded by the previous key event, so these
                    ' checks act on where the cursor was before this move.
                    DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ElseIf columna = Calmacen.Index Then
                    ' An empty warehouse sends the cursor back to the code cell of the same row,
                    ' so the user cannot move away from a row that lacks its warehouse.
                    If DgvCompras(Calmacen.Index, DgvCompras.CurrentRow.Index).Value = "" Then
                        DgvCompras.CurrentCell = DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index)
                    End If
                End If

                columna = DgvCompras.CurrentCell.ColumnIndex
                ubicarCelda(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentRow.Index)

                ' After a Down arrow onto the price column, the current row's price returns to
                ' right alignment and the row below becomes left-aligned; the index check leaves
                ' the first row out.
                If e.KeyValue = Keys.Down And columna = Cprecio.Index Then
                    If DgvCompras.CurrentRow.Index > 0 Then
                        DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index + 1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If
                End If


            ElseIf e.KeyValue = Keys.Tab Then
                ' Under Mono, Tab from the last cell leaves the grid with no current cell.
                If DgvCompras.CurrentCell Is Nothing Then Exit Sub

                columna = DgvCompras.CurrentCell.ColumnIndex
                ubicarCelda(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentRow.Index)
                'si esta en la ultima columna
                If DgvCompras.CurrentCell.ColumnIndex = ultimaCol And DgvCompras.CurrentRow.Index + 1 = DgvCompras.RowCount Then
                    ' Tab on the last column of the last row appends a row only when code and
                    ' warehouse are filled; otherwise a warning is shown and focus moves to the
                    ' message picture.
                    Dim cadena As Boolean
                    'si la primera columna esta llena y el almacen, que son los principales, La fecha ya esta llena
                    cadena = DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value <> "" And DgvCompras(Calmacen.Index, DgvCompras.CurrentRow.Index).Value <> ""
                    If cadena Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", MsgIcon.Warning)
                        picMensajes.Focus()
                    End If
                ElseIf (columna < Ccantidad.Index) = False And DgvCompras.CurrentRow.Index + 1 = DgvCompras.RowCount Then
                    'si es la ultima fila
                    Dim cadena As Boolean
                    'si la primera columna esta llena y el almacen, que son los principales, La fecha ya esta llena
                    cadena = DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value <> "" And DgvCompras(Calmacen.Index, DgvCompras.CurrentRow.Index).Value <> ""
                    If cadena Then
                        ' The price is set back to right alignment before the new row is added, so
                        ' the left alignment marks only the row being edited.
                        DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", MsgIcon.Warning)
                        picMensajes.Focus()
                    End If
                End If

                'si esta en la columna cantidad
                If columna = Ccantidad.Index Then
                    ' Tabbing into quantity restores the previous row's price to right alignment
                    ' and left-aligns this row's price.
                    If DgvCompras.CurrentRow.Index > 0 Then DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DgvCompras(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                End If

            ElseIf e.KeyCode = Keys.F8 Then
                desplegarVentana()

            ElseIf e.KeyCode = Keys.Enter Then 'permite al ultimo renglo c hacer valido aun sin salirse de la tabla
                'si esta en la ultima columna
                If columna = ultimaCol Then
                    ' Enter commits the last row without leaving the grid. It checks columna from
                    ' earlier key events, not the current cell.
                    Dim cadena As Boolean
                    'si la primera columna esta llena y el almacen, que son los principales, La fecha ya esta llena
                    cadena = DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value <> "" And DgvCompras(Calmacen.Index, DgvCompras.CurrentRow.Index).Value <> ""
                    If cadena Then
                        agregarRenglon()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", MsgIcon.Warning)
                        picMensajes.Focus()
                    End If
                End If

            ElseIf e.KeyCode = Keys.Delete Then
                ' Answering No leaves the grid and the database untouched.
                If MsgBox("Deseas eliminar el registro seleccionado", vbYesNo) = vbYes Then
                    If DgvCompras.RowCount > 0 Then
                        ' A movement id of zero marks a row that was never stored, so only the
                        ' grid row is removed.
                        If DgvCompras(CidMov.Index, DgvCompras.CurrentRow.Index).Value <> 0 Then
                            Dim idMov As Integer
                            idMov = DgvCompras(CidMov.Index, DgvCompras.CurrentRow.Index).Value.ToString.Trim
                            ' When the movement is found, it is first zeroed in units and price
                            ' and saved through the SDK. The document is then affected, and only
                            ' after that is the movement row deleted from the table.
                            If fBuscarIdMovimiento(DgvCompras(CidMov.Index, DgvCompras.CurrentRow.Index).Value.ToString.Trim) = 0 Then
                                fEditarMovimiento()
                                fSetDatoMovimiento("Cunidades", "0")
                                fSetDatoMovimiento("Cprecio", "0")
                                fGuardaMovimiento()

                                'eliminar el movimiento de la base
                                Dim convert As New System.Text.UTF8Encoding
                                Dim txtcod As String = "2"
                                Dim txtSer As String = Txtserie.Text
                                ' New Byte(19) gives a 20-byte buffer and New Byte(10) an 11-byte
                                ' one. GetBytes copies the text from offset 0, and the remaining
                                ' bytes stay zero.
                                LlaveDocto.aCodConcepto = New Byte(19) {}
                                LlaveDocto.aSerie = New Byte(10) {}
                                convert.GetBytes(txtcod, 0, txtcod.Length, LlaveDocto.aCodConcepto, 0)
                                convert.GetBytes(txtSer, 0, txtSer.Length, LlaveDocto.aSerie, 0)
                                LlaveDocto.aFolio = txtFolio.Text
                                Afecta(LlaveDocto)
                                ' The movements table and its id column depend on sTipoSistema.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("DELETE FROM Mgw10010 WHERE Cidmovim01=" & idMov)
                                Else
                                    IClsManttoTablas.operacion("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO=" & idMov)
                                End If

                            End If
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar", MsgIcon.Exclamation)
                        picMensajes.Focus()
                    End If

                    ' Setting the quantity to zero and recalculating makes the row add nothing to
                    ' the totals before it is removed.
                    DgvCompras(Ccantidad.Index, DgvCompras.CurrentRow.Index).Value = 0

                    'borrar colocar total
                    If DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value <> "" Then
                        calculo(DgvCompras.CurrentRow.Index)
                    End If

                    If DgvCompras.RowCount > 0 Then
                        DgvCompras.Rows.Remove(DgvCompras.CurrentRow)
                        btnGrid.Visible = True
                    End If


                    ' The grid is never left empty. A blank row is added, the cursor is placed on
                    ' its code cell and its production date is prefilled.
                    If DgvCompras.RowCount = 0 Then
                        DgvCompras.Rows.Add()
                        ubicarCelda(Ccodigo.Index, 0)
                        fechaProd()
                    End If

                    ' totalProd runs after every confirmed deletion, including when no stored
                    ' movement was involved.
                    totalProd()
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub agregarRenglon()
        ' The label is cleared first so an earlier warning does not remain after a valid row. Code
        ' is checked before warehouse, so only the first missing field is reported.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", MsgIcon.Warning) 'limpiar el label de información
        If DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de producto", MsgIcon.Warning)
            picMensajes.Focus()
        ElseIf DgvCompras(Calmacen.Index, DgvCompras.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de almacén", MsgIcon.Warning)
            picMensajes.Focus()
        Else
            'cuando no quede registro en la última fila y se presione el enter
            DgvCompras.Rows.Add()
            ' Rows.Add appends at the end, and fechaProd writes into the last row, which is the
            ' one just added.
            fechaProd()
            DgvCompras.CurrentCell = DgvCompras(Ccodigo.Index, DgvCompras.CurrentRow.Index + 1)

            columna = DgvCompras.CurrentCell.ColumnIndex
            ' columna is updated so the next key event sees the code column of the new row.
            ubicarCelda(0, DgvCompras.CurrentRow.Index + 1)
        End If
    End Sub

    ''' <summary>
    ''' fAfectaDocto returns a nonzero code on error, which MensajeError displays. Only on success
    ''' is the document marked with fDocumentoImpreso(False), and that result is not checked.
    ''' </summary>
    Private Sub Afecta(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto)
        Dim lError As Integer

        lError = fAfectaDocto(LlaveDocto, True)
        If lError <> 0 Then
            Funciones_Globales.MensajeError(lError)
        Else
            lError = fDocumentoImpreso(False)

        End If
    End Sub

    ''' <summary>
    ''' Runs only when varClienteStock is 1. It adds the configured number of days (setting 14) to
    ''' the order date. For example, an order dated the 10th with a setting of 5 gives the 15th in
    ''' the last row, and the picker is synced to it.
    ''' </summary>
    Private Sub fechaProd()
        'Determinar la fecha de producción cuando se encuentre editando la ultima  fila 
        If varClienteStock = 1 Then
            Dim varGenerales As Integer
            varGenerales = ICLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident = 14", "S")

            DgvCompras(Cfechaext.Index, DgvCompras.RowCount - 1).Value = FormatDateTime(DateAdd(DateInterval.Day, varGenerales, dtpFechaPed.Value), vbShortDate)

            dtpFechaProd.Value = DgvCompras(Cfechaext.Index, DgvCompras.RowCount - 1).Value
        End If
    End Sub

    ''' <summary>
    ''' Scrolling hides the date picker and the grid button. They reappear only when other code
    ''' shows them, such as the Delete path for btnGrid.
    ''' </summary>
    Private Sub DgvCompras_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DgvCompras.Scroll
        If dtpFechaProd.Visible = True Then
            dtpFechaProd.Visible = False
        End If

        If btnGrid.Visible = True Then
            btnGrid.Visible = False
        End If

    End Sub

    Private Sub dtpFechaProd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaProd.CloseUp
        ponerFecha()
    End Sub

    ''' <summary>
    ''' When setting 14 has its Validar flag on, the chosen date is compared with the configured
    ''' minimum of days. For example, with a minimum of 5, an order on the 1st and a pick on the 3rd
    ''' differ by 2, so a warning is shown. In every branch the chosen date is still written to the
    ''' current row, the picker is hidden and focus returns to the grid.
    ''' </summary>
    Private Sub ponerFecha()
        'validacion variable configuracion de días de producción 
        If ICLSdevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 14", "S") Then
            Dim varGenerales As String = ICLSdevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "WHERE ident = 14", "S")

            If Not varGenerales = 0 Or varGenerales <> "NULL" Then
                If DateDiff(DateInterval.Day, dtpFechaPed.Value, dtpFechaProd.Value) < varGenerales Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No cuenta con los " & CInt(varGenerales) & " días de producción", MsgIcon.Warning)
                    picMensajes.Focus()
                    DgvCompras(Cfechaext.Index, DgvCompras.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, vbShortDate)
                Else
                    DgvCompras(Cfechaext.Index, DgvCompras.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, vbShortDate)
                End If
            End If
        Else
            DgvCompras(Cfechaext.Index, DgvCompras.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, vbShortDate)
        End If
        dtpFechaProd.Visible = False
        DgvCompras.Focus()
    End Sub


#End Region


#Region "Boton Aceptar y Cancelar Observaciones"
    Private Sub tsbAceptarObserv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptarObserv.Click
        ' Copies the edited text into the observations cell of the current row and closes the
        ' panel.
        DgvCompras(Cobserv.Index, DgvCompras.CurrentRow.Index).Value = txtObservDet.Text
        pnlObserv.Visible = False
        DgvCompras.Focus()
    End Sub

    Private Sub tsbCancelarObserv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarObserv.Click
        ' Closes the panel without touching the cell.
        pnlObserv.Visible = False
        DgvCompras.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' Blocks a second save of a document that was already marked as saved in arrOrden. It requires
    ''' an exchange rate, a folio and a supplier code, in that order, and stops at the first one
    ''' missing.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try

            'inspeccionar si ya ha sido guardado el documento
            If Not arrOrden Is Nothing Then
                ' lblContDoctos shows a 1-based position, so subtracting one gives the row in
                ' arrOrden; column 0 is the saved mark that the save below writes.
                If arrOrden(CInt(Me.lblContDoctos.Text) - 1, 0) = "SI" Then
                    MsgBox("El documento ya ha sido guardado")
                    Exit Sub
                End If
            End If

            If txtTipo.Text = "" Then
                MsgBox("No existe el tipo de cambio, por favor agregarlo")
                Exit Sub
            End If
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")

            If txtFolio.Text <> "" Then
                If TxtCodigo.Text = "" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido el código de Proveedor", MsgIcon.Warning)
                    picMensajes.Focus()
                    Exit Sub
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido el Folio", MsgIcon.Warning)
                picMensajes.Focus()
                Exit Sub
            End If

            'metodo que guarda desde un pedido de orden de compra
            If dIdPedido = 0 Then
                If varClienteStock = 1 Then
                    iClsFuncionesSDK.iniciaSDK()
                    gravar()
                    iClsFuncionesSDK.terminaSDK()
                Else
                    iClsFuncionesSDK.iniciaSDK()
                    gravar()
                    iClsFuncionesSDK.terminaSDK()
                End If

                'indicar que el documento de debe cargar ya ha sido guardado
                If arrOrden IsNot Nothing Then arrOrden(CInt(Me.lblContDoctos.Text) - 1, 0) = "SI"   'para cuando se guarde un buscador de documentos

                LblEdo.Text = "Documento guardado"
            Else
                iClsFuncionesSDK.iniciaSDK()
                gravarMov(txtFolio.Text)
                iClsFuncionesSDK.terminaSDK()
            End If

            ' After either path the form is cleared, the password box is emptied and llenarPedido
            ' reloads the order.
            limpiar()
            txtPwd.Text = ""
            llenarPedido()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
