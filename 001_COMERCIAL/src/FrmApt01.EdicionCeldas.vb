' Handles quantity edits and sub-product clicks on the production entry form. Each check first
' reads the product's control type with iclsDevuelveDts.DevuelveValor, choosing the table and
' column names from OdbConnection.sTipoSistema. Edits to DgvEntradas are checked against dValAnt,
' treated as the quantity before the edit, and accepted changes are mirrored into the shared
' OdbConnection.lstCapas. A click on cAmarre either opens another form's catalog, calls ponerCapa,
' or opens pnlCapasMulti. ToolStripButton16 closes that panel, re-enables the form and empties
' lstCapas.
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.Odbc

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub DgvEntradas_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEntradas.CellEndEdit
        If e.ColumnIndex = cCantidadAt.Index Then
            Dim iProd As Integer
            ' Single quotes in the product code are doubled so the code can sit inside the SQL
            ' string literal that forms the WHERE clause.
            iProd = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Replace(Convert.ToString(DgvEntradas.Item(cCodigoP.Index, e.RowIndex).Value), "'", "''") & "'", "I")
            ' Products of control types 1, 2 and 4 cannot have their quantity typed here, so the
            ' cell is reset to the prior quantity and nothing else changes.
            If iProd = 1 Or iProd = 2 Or iProd = 4 Then
                MsgBox("No se puede cambiar la cantidad, a un producto con criterio de control", MsgBoxStyle.Information)
                DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value = FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
            Else
                ' A zero quantity is rejected and reverted before any configuration or
                ' authorization check runs.
                If CDbl(DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value) = 0 Then
                    MsgBox("No se puede guardar un documento con cantidad Cero", MsgBoxStyle.Information)
                    DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value = FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                Else
                    ' Configuration row 47 for document type 102 decides whether the quantity is
                    ' locked to its prior value.
                    Dim iCantAnter As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S")
                    If iCantAnter = True Then
                        ' The comparison is numeric after CDbl, so a prior 5 with a typed "5.00"
                        ' passes; any other value is reverted and the handler leaves before
                        ' lstCapas is touched.
                        If (CDbl(DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value) = dValAnt) = False Then
                            MsgBox("No se permite capturar un valor diferente a: " & FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True), MsgBoxStyle.Information)
                            DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value = FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                            Exit Sub
                        End If
                    Else
                        ' Only an increase needs authorization. A decrease skips it and copies the
                        ' typed value into cDiferencia before the write-back below.
                        If dValAnt < DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value Then
                            Dim iUsr As Integer
                            ' Result 1 accepts the change and 2 means the user lacks privileges.
                            ' Any other result is treated as a wrong password.
                            iUsr = iclsLlenaControl.AutorizaProceso(txtPwd.Text, 199)
                            If iUsr = 1 Then
                                DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value = FormatNumber(DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                            Else
                                If iUsr = 2 Then
                                    ' On refusal cDiferencia receives the prior quantity, so the
                                    ' write-back below restores the cell to it.
                                    DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value = FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True)
                                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", 3)
                                    PicMsg.Focus()
                                Else
                                    DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value = FormatNumber(dValAnt, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
                                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", 1)
                                    PicMsg.Focus()
                                End If
                            End If
                            ' The password box is emptied after every authorization attempt,
                            ' whatever the result, so each increase needs the password typed
                            ' again.
                            txtPwd.Text = ""
                        Else
                            DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value = FormatNumber(DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                        End If
                    End If
                    ' cDiferencia is the staging value and the quantity cell is always rewritten
                    ' from it. Example: prior 5, typed 8, wrong password gives cDiferencia 5 and
                    ' the cell shows 5 again; typed 3 needs no password and the cell shows 3.
                    DgvEntradas.Item(cCantidadAt.Index, e.RowIndex).Value = FormatNumber(DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                    Dim iTipoProduc As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The product type is read again from the same table as the first lookup,
                        ' with the same quoting of the code.
                        iTipoProduc = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & Replace(Convert.ToString(DgvEntradas.Item(cCodigoP.Index, e.RowIndex).Value), "'", "''") & "'", "I")
                    Else
                        iTipoProduc = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(Convert.ToString(DgvEntradas.Item(cCodigoP.Index, e.RowIndex).Value), "'", "''") & "'", "I")
                    End If
                    ' Matching layer entries get the new unit count from cDiferencia, so lstCapas
                    ' stays in step with the grid.
                    If iTipoProduc = 2 Or iTipoProduc = 1 Or iTipoProduc = 3 Then
                        For i As Integer = 0 To OdbConnection.lstCapas.Count - 1
                            ' Partida numbers are one-based row positions, so row index 0 matches
                            ' iPartida 1; every entry matching both code and partida is updated.
                            If OdbConnection.lstCapas(i).sCodigoP = DgvEntradas.Item(cCodigoP.Index, e.RowIndex).Value And OdbConnection.lstCapas(i).iPartida = (e.RowIndex + 1) * 1 Then
                                OdbConnection.lstCapas(i).dUnidades = DgvEntradas.Item(cDiferencia.Index, e.RowIndex).Value
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvSubProd_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubProd.CellEndEdit
    End Sub

    Private Sub dgvSubProd_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubProd.CellClick
        Try
            If e.ColumnIndex = S_BotonSub.Index Then
                ' The check cell holds the string "0" or "1". Any value other than "0" is treated
                ' as selected and switched back to "0", with the matching image.
                If dgvSubProd.CurrentRow.Cells(S_Check.Index).Value = "0" Then
                    dgvSubProd.CurrentRow.Cells(S_BotonSub.Index).Value = My.Resources.si
                    dgvSubProd.CurrentRow.Cells(S_Check.Index).Value = "1"
                Else
                    dgvSubProd.CurrentRow.Cells(S_BotonSub.Index).Value = My.Resources.nada
                    dgvSubProd.CurrentRow.Cells(S_Check.Index).Value = "0"
                End If
            Else
                If e.ColumnIndex = cAmarre.Index Then
                    Dim iProd As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The code column differs by system: cCodigoPSub is read for AdminPAQ and
                        ' S_CodigoP otherwise.
                        iProd = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & Replace(Convert.ToString(dgvSubProd.Item(cCodigoPSub.Index, e.RowIndex).Value), "'", "''") & "'", "I")
                    Else
                        iProd = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(Convert.ToString(dgvSubProd.Item(S_CodigoP.Index, e.RowIndex).Value), "'", "''") & "'", "I")
                    End If
                    ' Types 1 and 2 hand over to ponerCapa, which receives the row through iRenSub
                    ' rather than as an argument.
                    If iProd = 2 Or iProd = 1 Then
                        iRenSub = dgvSubProd.CurrentRow.Index
                        ponerCapa()
                    ElseIf iProd = 3 Then
                        ' Frmvts09 is prepared through its public fields before catalogoF3 uses
                        ' it, and the unit of measure and order text come from this form.
                        Frmvts09.renglonGrid = 4
                        Frmvts09.Label1.Text = dgvSubProd.Item(UnidadM.Index, e.RowIndex).Value
                        Frmvts09.lblElimina.Text = CmbOrdPro.Text.Trim
                        Frmvts09.banderaG = 3
                        OdbConnection.GCampo1 = dgvSubProd.Item(S_CodigoP.Index, e.RowIndex).Value
                        r.Height = 10
                        r.Width = 10
                        r.X = 0
                        r.Y = 0

                        Dim sAuxIdm As String
                        ' A missing movement id comes back as the text "NULL" and is turned into
                        ' "0" before it is stored in iIdMov.
                        sAuxIdm = iclsDevuelveDts.DevuelveValor("cidmovim01", "planea_produccion", "WHERE ident=" & identif, "S").Trim
                        If sAuxIdm = "NULL" Then sAuxIdm = "0"
                        OdbConnection.iIdMov = sAuxIdm
                        OdbConnection.sTipo = "ALMACEN"
                        ' sTipo is set to "ALMACEN" only for the catalogoF3 call, and the Finally
                        ' block clears it even if that call throws.
                        Try
                            dgvSubProd.Item(Cantidad.Index, e.RowIndex).Value = FormatNumber(catalogoF3(dgvSubProd.Item(cAlmacen.Index, e.RowIndex).Value, "", "", "", "", Frmvts09), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
                        Finally
                            OdbConnection.sTipo = ""
                        End Try
                        ' Frmvts09 is disposed after each lookup, so each later click must set its
                        ' fields again.
                        Frmvts09.Dispose()
                    ElseIf iProd = 4 Then
                        ' The panel's position depends on whether pnlSubProd is showing.
                        If pnlSubProd.Visible = True Then
                            pnlCapasMulti.Location = New Point(5, 180)
                        Else
                            pnlCapasMulti.Location = New Point(24, 264)
                        End If
                        pnlCapasMulti.Visible = True
                        grbDetalle.Enabled = False
                        grbEncabezado.Enabled = False
                        tstMenu.Enabled = True
                        cSerieM.Visible = True
                        If pnlSubProd.Visible = True Then
                            pnlSubProd.Enabled = True
                        End If
                        cPedimentoM.HeaderText = "Lote Operat"
                        cFechaM.HeaderText = "Lote Prod."
                        cLoteM.HeaderText = "Lote Comercial"
                        ' Configuration row 67 for document type 102 chooses which lot column is
                        ' visible: "Lote Prod." when set, "Lote Comercial" otherwise.
                        Dim iLotComer As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim
                        If iLotComer = True Then
                            cFechaM.Visible = True
                            cLoteM.Visible = False
                        Else
                            cFechaM.Visible = False
                            cLoteM.Visible = True
                        End If
                        cPedimentoM.Visible = True
                        ' Later assignments win, so cFabricacionM and cCaducidadM end up hidden
                        ' and not read-only, while cLoteM and cPedimentoM stay read-only.
                        cFechaM.ReadOnly = False
                        cPedimentoM.ReadOnly = True
                        cFabricacionM.Visible = False
                        cFabricacionM.ReadOnly = False
                        cCaducidadM.Visible = False
                        cCaducidadM.ReadOnly = True
                        cDisponibleM.Visible = True
                        cSelecMulti.Visible = False
                        tsbMasivoCarga.Visible = False
                        cLoteM.ReadOnly = True
                        cFabricacionM.ReadOnly = False
                        cCaducidadM.ReadOnly = False
                        cCantidadM.Visible = True
                        lblTitCapa.Text = "Asignación de serie y lote"
                        ' One starting row is added with the order number, today's date in two
                        ' columns as dd/MM/yyyy, a quantity of "1" and the blank image.
                        dgvCapaMulti.Rows.Add("", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in the click logic is shown to the user and not rethrown, so the grid
            ' stays usable.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dtpFechaLote_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpFechaLote.ValueChanged
    End Sub

    Private Sub FrmApt01_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim bsino As Boolean = False
        ' Closing asks for confirmation only when nothing was saved and DgvEntradas has rows; an
        ' empty grid or a saved document closes without a prompt.
        If bGuardar = False Then
            If DgvEntradas.Rows.Count > 0 Then
                bsino = True
            End If
        End If
        If bsino = True Then
            ' Answering No cancels the close and leaves the form open.
            If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo) = vbNo Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvCapaMulti_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCapaMulti.CellContentClick
    End Sub

    Private Sub pnlCapasMulti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlCapasMulti.MouseDown
        ' The press point is stored in the panel's own coordinates together with the dragging
        ' flag.
        dragging = True
        posicionX = e.X
        posicionY = e.Y
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        pnlCapasMulti.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        tstMenu.Enabled = True
        TxtProd.Text = ""
        txtDescrip.Text = ""
        ' The production quantity boxes are reset to zero using the configured number of decimals.
        txtCantProd.Text = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        txtCantRes.Text = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
        dgvCapaMulti.Rows.Clear()
        ' Clearing the shared lstCapas drops every layer held in OdbConnection, including entries
        ' for other rows.
        OdbConnection.lstCapas.Clear()
        If pnlSubProd.Visible = True Then
            pnlSubProd.Enabled = True
            dgvSubProd.EndEdit()
            ' The pending edit is committed first, then whichever sub-product cell is current,
            ' whatever its column, is set to zero.
            dgvSubProd.Item(dgvSubProd.CurrentCell.ColumnIndex, dgvSubProd.CurrentCell.RowIndex).Value = FormatNumber("0", OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
        End If
    End Sub
End Class
