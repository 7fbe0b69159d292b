' Runs a form that groups selected orders into one grouped order. It also opens, saves and deletes
' such groups. Every long action follows the same cycle: the UI thread shows a message, locks the
' form, sets Operacion, clears ExError and starts BW. BW_DoWork then branches on Operacion, and
' BW_RunWorkerCompleted reports success or ExError and unlocks the form. The checkbox handlers
' keep the "Agrega" cells, the master checkbox and the folios list in step, and tsbAgrupar_Click
' relies on that list. For add and update, the SDK must be started before the worker runs, and it
' is ended in the completion handler.
Option Compare Text

Partial Public Class FRMPLN04
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"

#End Region

#Region "PROCEDIMIENTOS"

    Private Sub FRMPLN04_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ICLSConfiguraControl.InicializaForm(Me, "Pedidos Agrupados")

        ' Document type "2" is passed here, in tsbNuevo_Click and in the e_Renovacion branch, so
        ' folio, series and reloaded document all refer to the same document type.
        txtFolio.Text = iCLSDocumento.getSiguienteFolio("2")
        Me.Txtserie.Text = iCLSDocumento.getSerie("2")
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Cargando Información", CLSLlenaControl.msgIcono.INFORMACION)
        ' The form stays locked until BW_RunWorkerCompleted, which unlocks it at its end whatever
        ' the outcome.
        Me.ICLSLlenaControl.BloqueaControl(Me, True)

        ' Both bounds come from configuration rows of ctipodoc 101 (ident 28 and 29). CInt throws
        ' if the stored text is not a whole number. tsbNuevo_Click derives the line length from
        ' these bounds.
        inivalue = CInt(Me.ICLSdevuelveDTS.DevuelveValor("valor ", "tblconfiguraciontk", "WHERE ctipodoc=101 AND ident=28", "S").Trim)
        finvalue = CInt(Me.ICLSdevuelveDTS.DevuelveValor("valor ", "tblconfiguraciontk", "WHERE ctipodoc=101 AND ident=29", "S").Trim)
        ' Both branches read the client code whose id is stored in configuration row ident 25.
        ' Only the table and column names differ by system type.
        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            CodStock = Me.ICLSdevuelveDTS.DevuelveValor("M2.CCODIGOCLIENTE",
                                                        "tblconfiguraciontk CONFIG INNER JOIN admClientes M2 " &
                                                        "ON (M2.CIDCLIENTEPROVEEDOR=CONFIG.valor AND ident=25)",
                                                        "", "S").Trim
        Else
        CodStock = Me.ICLSdevuelveDTS.DevuelveValor("CCODIGOC01",
                                                    "tblconfiguraciontk CONFIG INNER JOIN MGW10002 M2 " &
                                                    "ON (M2.cidclien01=CONFIG.valor AND ident=25)",
                                                    "", "S").Trim
        End If
        ' The configured value is a day offset. For example, a stored "3" sets the delivery date
        ' three days after now. CDbl also accepts fractional days.
        Me.dtpFechaEnt.Value = Date.Now.AddDays(CDbl(Me.ICLSdevuelveDTS.DevuelveValor("valor ", "tblconfiguraciontk", "WHERE ctipodoc=101 AND ident=14", "S").Trim))
        dgvDetallesNP.Columns.Add(New CalendarColumn() With {.Name = "Fecha"})

        ' Completion treats an empty ExError as success, so it is cleared before each worker run.
        ExError = ""
        Me.BW.RunWorkerAsync()
    End Sub

    Private Sub FRMPLN04_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        Me.BW.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub BW_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BW.DoWork

        ' This runs on the worker thread. e_Add and e_Upd take the same path, with grouping
        ' followed by a data reload.
        Select Case Operacion

            Case e_Nothing
                getDatos()
            Case e_Add
                AgrupaPedidos()
                getDatos()
            Case e_Upd
                AgrupaPedidos()
                getDatos()
            Case e_Del

                ' The grouping is removed before the document itself is deleted. If deletion is
                ' refused, the document's own message becomes the warning shown on completion.
                If Me.iCLSDocumento.isRemovable = True Then
                    EliminaAgrupacion(iCLSDocumento.lFolio, iCLSDocumento.idDocumento)
                    Me.iCLSDocumento.Delete()
                    getDatos()
                Else
                    ExError = Me.iCLSDocumento.getMessage
                End If

            Case e_Renovacion
                ' Only the document object is rebuilt here. Its grid is filled on the UI thread by
                ' cargaPedidoAgrupado in the completion handler.
                iCLSDocumento = New CLSDocumento("2", Me.txtFolio.Text, Me.Txtserie.Text)
        End Select

    End Sub

    Private Sub BW_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here as e.Error. Copying its message into ExError
        ' makes the branches below show it as a warning.
        If e.Error IsNot Nothing Then ExError = e.Error.Message
        ' This ends the SDK session that tsbAceptar_Click starts, which is the only place that
        ' starts one before an add or update.
        If Operacion = e_Add Or Operacion = e_Upd Then Call New ClsFuncionesSDK().terminaSDK()
        Select Case Operacion
            Case e_Nothing
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes)
                ' After the first load, Operacion is left at e_Add.
                Operacion = e_Add

                Me.cbSelectTodos.Checked = False

            Case e_Add

                Me.txtFolio.Text = ""
                Me.txtFolio.Text = iCLSDocumento.lFolio

                If ExError = "" Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "El nuevo pedido se creó correctamente", CLSLlenaControl.msgIcono.INFORMACION)
                Else
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ExError, CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                End If

            Case e_Upd
                If ExError = "" Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "El pedido " & iCLSDocumento.lFolio & " se actualizó correctamente", CLSLlenaControl.msgIcono.INFORMACION)
                Else
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ExError, CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                End If
            Case e_Del
                If ExError = "" Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "El pedido se eliminó correctamente", CLSLlenaControl.msgIcono.INFORMACION)
                    txtFolio.Text = ""
                Else
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ExError, CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                End If

            Case e_Renovacion
                cargaPedidoAgrupado()
                If ExError = "" Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Se cargó el Pedido con el Folio: " & iCLSDocumento.lFolio, CLSLlenaControl.msgIcono.INFORMACION)
                Else
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ExError, CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                End If
        End Select

        ' Unlocking sits after the Select, so the form is released on every outcome, including
        ' errors.
        Me.ICLSLlenaControl.BloqueaControl(Me, False)
    End Sub

    Private Sub dgvPedidos_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPedidos.SelectionChanged
        getDetalles()
    End Sub

    Private Sub cbSelectTodos_CheckedChanged(sender As Object, e As EventArgs) Handles cbSelectTodos.CheckedChanged

        ' Only Checked or Unchecked is pushed into each row's "Agrega" cell. The Indeterminate
        ' state set by SetCheckState leaves the rows as they are.
        If (cbSelectTodos.CheckState = CheckState.Indeterminate) = False Then
            For Each row As DataGridViewRow In dgvPedidos.Rows
                row.Cells("Agrega").Value = cbSelectTodos.CheckState
            Next
        End If
        getFolios()
    End Sub
    Private Sub dgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellContentClick
        ' The box just clicked is committed first, so the folio list below counts it.
        dgvPedidos.CommitEdit(DataGridViewDataErrorContexts.Commit)
        ' After the commit above, a click in column index 5 inverts that cell's current value.
        If e.ColumnIndex = 5 Then
            If dgvPedidos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True Then
                dgvPedidos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False
            ElseIf dgvPedidos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False Then
                dgvPedidos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True
            End If
        End If
        SetCheckState()
    End Sub

    Private Sub SetCheckState()
        getFolios()
        ' Checking runs only when the current cell is below the first row. Each row's value is
        ' compared with the previous one. For example, True, True, False hits the mismatch at the
        ' third row and sets Indeterminate.
        If dgvPedidos.CurrentCell.RowIndex > 0 Then
            Dim beforevalue As Boolean = dgvPedidos.Rows(0).Cells("Agrega").Value
            For Each row As DataGridViewRow In dgvPedidos.Rows
                If beforevalue <> row.Cells("Agrega").Value Then
                    cbSelectTodos.CheckState = CheckState.Indeterminate
                    Exit Sub
                Else
                    beforevalue = row.Cells("Agrega").Value
                End If
            Next

            ' When all rows agree, the master box follows their shared value. Changing between
            ' Checked and Unchecked raises CheckedChanged, which writes that same value back into
            ' every row.
            If beforevalue Then
                cbSelectTodos.CheckState = CheckState.Checked
            ElseIf beforevalue = False Then
                cbSelectTodos.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub

    Private Sub tsbAgrupar_Click(sender As Object, e As EventArgs) Handles tsbAgrupar.Click
        ' folios is filled by getFolios from the checked rows. isNewPedido decides which grouping
        ' routine builds the detail grid.
        If folios.Count > 0 Then
            If isNewPedido = True Then
                agruparEnGridPrueba()
            Else
                agruparEnGridPrueba1()
            End If
        Else
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "No ha seleccionado pedidos para procesar", CLSLlenaControl.msgIcono.INFORMACION)
        End If
    End Sub


    Private Sub cmdF3Produccion_Click(sender As Object, e As EventArgs) Handles cmdF3Produccion.Click
        ConsultaFoliosAgrupados()
    End Sub

    Private Sub txtFolio_KeyUp(sender As Object, e As KeyEventArgs) Handles txtFolio.KeyUp
        If e.KeyCode = Keys.F3 Then
            ConsultaFoliosAgrupados()
        End If
    End Sub
    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ' Deletion is offered only for a group that was opened, not for one still being created.
        If isNewPedido = False Then
            ' The second button (No) is the default, so pressing Enter does not delete.
            If MsgBox("¿Borrar el pedido " & Me.iCLSDocumento.lFolio & "?", vbYesNo + vbDefaultButton2) = MsgBoxResult.Yes Then
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", CLSLlenaControl.msgIcono.INFORMACION)
                Me.ICLSLlenaControl.BloqueaControl(Me, True)
                Operacion = e_Del
                ExError = ""
                BW.RunWorkerAsync()
            End If
        Else
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Debe de abrir un Pedido", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
        End If
    End Sub

    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        ' EndEdit commits a cell still being edited, so the row count and date check below see the
        ' latest value.
        dgvDetallesNP.EndEdit()
        If dgvDetallesNP.Rows.Count > 0 Then
            If ValidaFechasGrid() = True Then
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", CLSLlenaControl.msgIcono.INFORMACION)
                Me.ICLSLlenaControl.BloqueaControl(Me, True)
                If isNewPedido = True Then
                    Operacion = e_Add
                Else
                    Operacion = e_Upd
                End If
                ExError = ""
                ' The host's SDK is opened on this thread; the worker thread has no company path of its own.
                Call New ClsFuncionesSDK().iniciaSDK()
                BW.RunWorkerAsync()
            Else
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Ningún Movimiento puede tener una fecha mayor a la de la fecha de entrega del pedido.", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            End If
        Else
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Debe de definir una agrupación.", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
        End If
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        txtFolio.Text = iCLSDocumento.getSiguienteFolio("2")
        Me.Txtserie.Text = iCLSDocumento.getSerie("2")
        Me.txtLinea.Text = ""

        ' The line box is enabled only when the start bound is positive and the end bound is
        ' larger. For example, 3 and 7 give LongLinevalue = 7 - 3 + 1 = 5. Otherwise the box is
        ' disabled and the length is 0.
        If inivalue > 0 And finvalue > inivalue Then
            Me.txtLinea.Enabled = True
            LongLinevalue = finvalue - inivalue + 1
        Else
            Me.txtLinea.Enabled = False
            LongLinevalue = 0
        End If
        ' This flag makes later actions create a group rather than update one, and it blocks
        ' deletion.
        isNewPedido = True

        getPedidos()
        getDetalles()

        ' The grouped detail grid is emptied, so tsbAceptar_Click refuses to save until a new
        ' grouping is built.
        dgvDetallesNP.Rows.Clear()
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Escriba la Linea y seleccione los pedidos a agregar a esta agrupación.", CLSLlenaControl.msgIcono.INFORMACION)
    End Sub
#End Region

End Class
