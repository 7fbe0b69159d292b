' Handles the raw-material grid and concept selection of a form that distributes material
' quantities and assigns lots or customs-entry layers. Button2_Click builds a permission filter
' for the system type in sTipoSistema, writes it to the shared G* search fields and opens the F3
' search, then takes the chosen code, description and warehouse. The grid events check each edited
' quantity against the row's consumption and, by the product's stock-control type, open the
' multiple-layer panel or the pnlMovCapas lot/customs panel. iRenEnter, sTipoCapa, tipoMovimiento
' and iDecimalesUnidades are form-level state shared with the layer routines.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    Private Sub dgvMateriaPrima_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMateriaPrima.CellEndEdit
        Try
            ' The quantity is kept only when consumption is at least the entered amount. For
            ' example, consumption 10 and quantity 12 resets the cell to 0 with iDecimalesUnidades
            ' decimals, while 8 is kept and reformatted.
            If CDbl(dgvMateriaPrima.Item("cConsumos", e.RowIndex).Value) >= CDbl(dgvMateriaPrima.Item("cantidadMP", e.RowIndex).Value) = True Then
                dgvMateriaPrima.Item("cantidadMP", e.RowIndex).Value = FormatNumber(dgvMateriaPrima.Item("cantidadMP", e.RowIndex).Value, iDecimalesUnidades)
            Else
                MsgBox("La cantidad a distribuir debe ser menor que los consumos")
                dgvMateriaPrima.Item("cantidadMP", e.RowIndex).Value = FormatNumber(0, iDecimalesUnidades)
            End If

        Catch ex As Exception
            ' A cell value that CDbl cannot convert ends up here, and the cell keeps its
            ' unformatted text.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sFiltro As String = Nothing
        ' Clears the info label before the search, so a message from an earlier action is not left
        ' showing.
        ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "")
        LblInfo.Focus()
        ' Picks the code, name, table and third column the F3 search reads. GCampo3 becomes the
        ' identifier that later fills sIdAlmacen.
        If sTipoSistema = "AdminPAQ" Then
            GCampo1 = "Ccodigoc01"
            GCampo2 = "Cnombrec01"
            Gtabla = "Mgw10006"
            GCampo3 = "CIDALMASUM"
        ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
            GCampo1 = "CCODIGOCONCEPTO"
            GCampo2 = "CNOMBRECONCEPTO"
            Gtabla = "admConceptos"
            GCampo3 = "CIDALMASUM"
        Else

            GCampo1 = "ID"
            GCampo2 = "Value"
            Gtabla = "vwcboDocumentType"
            GCampo3 = "0"
        End If

        If sTipoSistema = "AdminPAQ" Then
            ' Configuration 68 selects the permission source: the user's stored concept list
            ' (ctipodoc 1002) or the one ElaboraFiltro reads for the user (ctipodoc 1000).
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I") = True Then
                ' The stored list is comma-separated. "A1,B2" becomes "Ccodigoc01 in ('A1','B2')"
                ' after the replace on the next lines.
                sFiltro = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1002", "S").Trim
                ' "0" marks that the user has no allowed concepts and picks the fallback condition
                ' below.
                If sFiltro = "NULL" Then
                    sFiltro = "0"
                Else
                    sFiltro = sFiltro.Replace(",", "','")
                    sFiltro = "Ccodigoc01 in ('" & sFiltro & "')"
                End If
            Else
                sFiltro = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "Ccodigoc01", "'", "")
                If sFiltro = "NULL" Then sFiltro = "0"

            End If

        ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I") = True Then
                ' Same as the first branch, except an empty list is also treated as having no
                ' concepts.
                sFiltro = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1002", "S").Trim
                If sFiltro = "NULL" Or sFiltro = "" Then
                    sFiltro = "0"
                Else
                    sFiltro = sFiltro.Replace(",", "','")
                    sFiltro = "CCODIGOCONCEPTO in ('" & sFiltro & "')"
                End If
            Else
                sFiltro = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "CCODIGOCONCEPTO", "'", "")
                If sFiltro = "NULL" Then sFiltro = "0"

            End If
        Else
            ' Other system types take their permitted document-type IDs from a stored procedure
            ' instead of from the user.
            sFiltro = ICLSLlenacontrol.ElaboraFiltro("EXEC stp_DevuelvePermisosTipoDocumento 4001", "ID", "'", "")
        End If

        ' With a filter, the condition limits results to the allowed codes and, for the two
        ' concept tables, document type 32. The string ends in "AND " and is only stored in
        ' GCondicion.
        If sFiltro <> "0" Then
            If sTipoSistema = "AdminPAQ" Then
                GCondicion = "WHERE " & sFiltro & " AND Ciddocum01 = 32 AND "
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                GCondicion = "WHERE " & sFiltro & " AND CIDDOCUMENTODE = 32 AND "
            Else
                GCondicion = "WHERE " & sFiltro & " AND "
            End If
        Else
            ' Without a filter, document type 0 takes the place of 32, and the view is limited to
            ' ID 17.
            If sTipoSistema = "AdminPAQ" Then
                GCondicion = "WHERE Ciddocum01 = 0 AND "
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "
            Else
                GCondicion = "WHERE ID = 17 AND "
            End If
        End If

        ' GCampo1–3, Gtabla and GCondicion must already be set when the search opens. The three
        ' values below are read only after it returns.
        IClsConfiguraControl.BuscaF3(txtCodConcep)

        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        sIdAlmacen = FrmGen002_Busquedas.Gidentificador

        ' When configuration 66 is on, a concept with no warehouse only gets a warning and
        ' sIdAlmacen keeps "0" or empty. Otherwise it falls back to warehouse "1".
        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=66", "S").Trim = True Then
            If sIdAlmacen = "0" Or sIdAlmacen = "" Then
                MsgBox("Es forzoso que al concepto seleccionado, se le configure el almacén en el sistema Administrativo...", MsgBoxStyle.Exclamation)
            End If
        Else
            If sIdAlmacen = "0" Or sIdAlmacen = "" Then sIdAlmacen = "1"
        End If
    End Sub

    ''' <summary>
    ''' Starts a new capture. The distribution, totals and layer list are emptied, but the
    ''' raw-material grid is left as it is.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        txtCodConcep.Clear()
        txtDesConcep.Clear()
        dgvDistribucion.Rows.Clear()
        dgvTotales.Rows.Clear()
        dtpFecha.Value = Now
        lstCapas.Clear()
    End Sub
    Private Sub dgvMateriaPrima_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvMateriaPrima.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter

                    ' Only Enter on column 3 is handled. The row goes into the form-level
                    ' iRenEnter, not a local.
                    Dim columna As Integer = dgvMateriaPrima.CurrentCell.ColumnIndex
                    iRenEnter = dgvMateriaPrima.CurrentRow.Index
                    If columna = 3 Then
                        Dim iTipoControl As String
                        If sTipoSistema = "AdminPAQ" Then
                            ' For any other system type no lookup runs, iTipoControl stays Nothing
                            ' and no panel opens.
                            iTipoControl = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Convert.ToString(dgvMateriaPrima.Item(0, dgvMateriaPrima.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                        ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                            iTipoControl = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(dgvMateriaPrima.Item(1, dgvMateriaPrima.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                        End If
                        ' Control types 28, 12, 20 and 25 use the multiple-layer panel: first the
                        ' layers are loaded, then the panel is shown for that type.
                        If iTipoControl = "28" Or iTipoControl = "12" Or iTipoControl = "20" Or iTipoControl = "25" Then
                            ponerCapasMultiples(iTipoControl)
                            visualizaPanelMultiple(iTipoControl)
                        End If
                    End If

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvMateriaPrima_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvMateriaPrima.CellBeginEdit
        Try
            ' Runs only when editing starts in the cantidadMP column. Other columns edit without
            ' any layer check.
            If e.ColumnIndex = cantidadMP.Index Then
                Dim iTipoControl As Integer
                iRenEnter = dgvMateriaPrima.CurrentRow.Index

                If sTipoSistema = "AdminPAQ" Then
                    ' AdminPAQ takes the product code from column 0 and the Comercial system from
                    ' column 1 (codigoMP). Quotes are doubled so the code stays inside the SQL literal.
                    iTipoControl = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Convert.ToString(dgvMateriaPrima.Item(0, dgvMateriaPrima.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    iTipoControl = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(dgvMateriaPrima.Item(1, dgvMateriaPrima.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                End If

                ' Same multiple-layer handling as Enter on column 3, so it also fires when
                ' quantity editing starts.
                If iTipoControl = "28" Or iTipoControl = "12" Or iTipoControl = "20" Or iTipoControl = "25" Then
                    ponerCapasMultiples(iTipoControl)
                    visualizaPanelMultiple(iTipoControl)
                End If

                ' Type 17 works with lots and type 9 with customs entries (pedimentos). Both use
                ' pnlMovCapas with columns C01–C05.
                If iTipoControl = "17" Or iTipoControl = "9" Then
                    Dim rleft As Rectangle

                    iRenEnter = dgvMateriaPrima.CurrentRow.Index
                    rleft = dgvMateriaPrima.GetCellDisplayRectangle(dgvMateriaPrima.CurrentCell.ColumnIndex, dgvMateriaPrima.CurrentCell.RowIndex, True)
                    Dim rRight As Rectangle = dgvMateriaPrima.GetCellDisplayRectangle(dgvMateriaPrima.CurrentCell.ColumnIndex, dgvMateriaPrima.CurrentCell.RowIndex, False)

                    ' The panel is placed from the cell's screen rectangle. A cell at X 300, Y 50
                    ' gives pos 260, and for entries the panel goes to (485, 395).
                    Dim pos As Integer = rleft.X - 40 ' columna 3


                    ' The panel is only moved and brought to the front for entries. For entries
                    ' C01 is read-only, C02 and C03 can be edited, and no new layer can be added.
                    If tipoMovimiento = "Entrada" Then
                        tsbAgregaCapa.Visible = False
                        C01.ReadOnly = True
                        C02.ReadOnly = False
                        C03.ReadOnly = False
                        pnlMovCapas.Location = New Point(pos + 225, rleft.Y + 345)
                        pnlMovCapas.BringToFront()
                    End If

                    If iTipoControl = "17" Then
                        C01.HeaderText = "Lote"
                        C02.HeaderText = "F. Fabricación"
                        C03.HeaderText = "F. Caducidad"
                        C04.HeaderText = "Existencias"
                        sTipoCapa = "LOTES"
                        lblCapa.Text = "Asignación de Lotes"
                        C05.HeaderText = "Cantidad"
                    ElseIf iTipoControl = "9" Then
                        C01.HeaderText = "Pedimento"
                        C02.HeaderText = "F. Pedimento"
                        C03.HeaderText = "No Aduana"


                        ' For a customs entry, column C04 can be edited only on an exit
                        ' ("Salida"), where it holds the available amount.
                        If tipoMovimiento = "Salida" Then
                            C04.HeaderText = "Disponible"
                            C04.ReadOnly = False
                        Else
                            C04.HeaderText = "Aduana"
                            C04.ReadOnly = True
                        End If
                        sTipoCapa = "PEDIMENTOS"
                        lblCapa.Text = "Asignación de Pedimentos"
                        C05.HeaderText = "Cantidad"
                        ' This sets the panel visible before the consumption check, so for type 9
                        ' a row without consumption shows the panel briefly before it is hidden
                        ' again.
                        pnlMovCapas.Visible = True
                    End If

                    ' The consumption must be positive. Otherwise the method exits before enabling
                    ' PnlRango or loading layers.
                    If dgvMateriaPrima.Item(cConsumos.Index, dgvMateriaPrima.CurrentRow.Index).Value > 0 Then
                        pnlMovCapas.Visible = True
                    Else
                        pnlMovCapas.Visible = False
                        MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Reached only when the row has positive consumption, so the range panel stays
                    ' disabled otherwise.
                    PnlRango.Enabled = True

                    If tipoMovimiento = "Entrada" Then
                        ' Layers are loaded only for entries, using the row's code and warehouse.
                        llenarCapas(dgvMateriaPrima.Item(1, dgvMateriaPrima.CurrentRow.Index).Value, dgvMateriaPrima.Item(3, dgvMateriaPrima.CurrentRow.Index).Value, sTipoCapa)
                    End If

                End If
            End If

        Catch ex As Exception
            ' Errors from the lookups, or from comparing the consumption cell, are shown here, and
            ' the edit still starts.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
