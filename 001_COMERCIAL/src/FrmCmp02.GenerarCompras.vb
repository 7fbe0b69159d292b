' Turns the rows ticked in dgvResumen into purchase lines for the caller and handles the form's
' filters, grid editing and Excel export. tstCompras_Click looks up every supplier price for each
' ticked product with a positive suggested quantity, then fills the shared lists
' OdbConnection.lDatosComp and OdbConnection.sCodProv, using busca to keep supplier codes unique.
' It sorts the lines by supplier and closes the form. Separate handlers keep the date and folio
' filters exclusive, load the end-order list from the chosen start order, and restrict and format
' the edited quantity cell.
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    Private Sub tstCompras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstCompras.Click
        Try

            Dim sMensajes As String = Nothing
            ' Commits the cell still being edited so a quantity just typed is the value read
            ' below.
            dgvResumen.EndEdit()

            For Each Fila As DataGridViewRow In dgvResumen.Rows
                If Fila.Cells.Item(Cselec.Index).Value Then
                    If Fila.Cells.Item(cSugerido.Index).Value <> Nothing Or Fila.Cells.Item(cSugerido.Index).Value <> "" Then
                        If CDbl(Fila.Cells.Item(cSugerido.Index).Value) > 0 Then
                            Dim sCodProducto As String = Fila.Cells.Item("Codigo").Value.ToString.Trim
                            Dim dtPrecios As DataTable
                            ' Both queries alias their columns to ccodigoc01 and Cprecioc01, so
                            ' the loop below reads either schema the same way.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                dtPrecios = ICLSdevuelveDTS.DevuelveDTS("mgw10002.ccodigoc01,mgw10014.Cprecioc01", "mgw10014 " &
                                                                         "INNER JOIN mgw10005 ON mgw10014.cidprodu01 = mgw10005.cidprodu01 " &
                                                                         "INNER JOIN mgw10002 ON mgw10014.cidprove01 = mgw10002.cidclien01",
                                                                         "WHERE mgw10005.ccodigop01 ='" & sCodProducto.Trim.Replace("'", "''") & "'", OdbConnection.iDBctimeout).Tables.Item(0)
                            Else
                                dtPrecios = ICLSdevuelveDTS.DevuelveDTS("CCODIGOCLIENTE ccodigoc01,CPRECIOCOMPRA Cprecioc01", "admPreciosCompra INNER JOIN admproductos ON admPreciosCompra.CIDPRODUCTO = admproductos.CIDPRODUCTO INNER JOIN admClientes ON admPreciosCompra.CIDPROVEEDOR = admClientes.CIDCLIENTEPROVEEDOR",
                                                                         "WHERE admproductos.CCODIGOPRODUCTO ='" & sCodProducto.Trim.Replace("'", "''") & "'", OdbConnection.iDBctimeout).Tables.Item(0)
                            End If
                            ' A product with several supplier prices yields one line per supplier,
                            ' each with the full suggested quantity; for example, two price rows
                            ' for one product with a quantity of 10 give two lines of 10.
                            If dtPrecios.Rows.Count > 0 Then
                                For I = 0 To dtPrecios.Rows.Count - 1
                                    Dim sProvs As String = dtPrecios(I).Item("ccodigoc01").ToString.Trim
                                    ' busca returns 0 when the code is already listed, so each
                                    ' supplier code is added only once.
                                    If busca(sProvs) <> 0 Then OdbConnection.sCodProv.Add(dtPrecios(I).Item("ccodigoc01").ToString.Trim)
                                    Dim DatosComp As New ClsCompMRP
                                    DatosComp.sCodPro_CompMRP = dtPrecios(I).Item("ccodigoc01").ToString.Trim
                                    DatosComp.sCodigo_CompMRP = Fila.Cells.Item("Codigo").Value.ToString.Trim
                                    DatosComp.sDescrip_CompMrp = Fila.Cells.Item("Materia").Value.ToString.Trim
                                    DatosComp.dCantidad_CompMRP = Fila.Cells.Item(cSugerido.Index).Value
                                    DatosComp.sAlta_CompMRP = "SI"
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        DatosComp.sCodAlm_CompMRP = ICLSdevuelveDTS.DevuelveValor("ccodigoa01", "MGW10003", "WHERE cnombrea01='" & cmbAlmacen.Text.Replace("'", "''") & "'", "S").Trim
                                    Else
                                        DatosComp.sCodAlm_CompMRP = ICLSdevuelveDTS.DevuelveValor("ccodigoalmacen", "admalmacenes", "WHERE cnombrealmacen='" & cmbAlmacen.Text.Replace("'", "''") & "'", "S").Trim
                                    End If

                                    Dim cprecio As String = dtPrecios(I)("Cprecioc01")
                                    ' The price cell is read as a string and a literal "NULL" is
                                    ' treated as a price of 0.
                                    If cprecio <> "NULL" Then DatosComp.dPrecio_CompMRP = CDbl(cprecio) Else DatosComp.dPrecio_CompMRP = 0.0
                                    OdbConnection.lDatosComp.Add(DatosComp)

                                Next
                            Else
                                ' Products with no price rows produce no lines and are only listed
                                ' in the warning shown after the loop.
                                sMensajes &= Fila.Cells.Item("Codigo").Value.ToString.Trim & vbCr
                            End If

                        End If
                    End If
                End If
            Next

            If sMensajes <> "" Then
                MsgBox("Las siguientes Materias primas no cuentan con precio de compra:" & vbCr & sMensajes)
            End If

            ' The sorted copy is copied back into the same list object rather than replacing it,
            ' so any holder of OdbConnection.lDatosComp sees the grouped order by supplier code.
            ' An exception before this point skips the sort and the Close, and any lines already
            ' added stay in the list.
            Dim lOrdenada As List(Of ClsCompMRP) = OdbConnection.lDatosComp.OrderBy(Function(ClsCompMRP) ClsCompMRP.sCodPro_CompMRP).ToList()
            OdbConnection.lDatosComp.Clear()
            OdbConnection.lDatosComp.AddRange(lOrdenada)

            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 1 if codProv is not in OdbConnection.sCodProv, or if that list is Nothing, and 0 if
    ''' it matches any entry; it scans the whole list and does not change codProv.
    ''' </summary>
    Public Function busca(ByRef codProv As String) As Byte
        busca = 1
        If Not OdbConnection.sCodProv Is Nothing Then

            For I = 0 To OdbConnection.sCodProv.Count - 1
                If codProv = OdbConnection.sCodProv(I) Then
                    busca = 0
                End If
            Next

        End If
    End Function
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub chkSelec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelec.CheckedChanged
        ' Only checking the box ticks every row; unchecking it leaves the row ticks as they are.
        If chkSelec.CheckState = 1 Then
            For Each fila As DataGridViewRow In dgvResumen.Rows
                fila.Cells.Item(0).Value = chkSelec.CheckState
            Next
        End If
    End Sub

    Private Sub rdbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFecha.CheckedChanged
        ' Setting rdbFolio here raises its own handler, which sets rdbFecha to the value it
        ' already has, so the pair settles with one filter enabled.
        If rdbFecha.Checked = True Then
            rdbFolio.Checked = 0
            pnlFolio.Enabled = 0
        Else
            rdbFolio.Checked = 1
            pnlFolio.Enabled = 1
        End If
        ' The grid is cleared because rows loaded under the other filter no longer match.
        dgvResumen.Rows.Clear()
    End Sub

    Private Sub rdbFolio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFolio.CheckedChanged
        If rdbFolio.Checked = True Then
            rdbFecha.Checked = 0
            pnlFecha.Enabled = 0
        Else
            rdbFecha.Checked = 1
            pnlFecha.Enabled = 1
        End If
    End Sub

    Private Sub CmbOrdProdIni_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOrdProdIni.SelectedIndexChanged
        Dim sClave As String = ICLSdevuelveDTS.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
        Dim iIdentMayor As String = CmbOrdProdIni.Text
        ' The text before the first "-" (the one in "->") is kept and the concept key is removed
        ' from it; for example, "X1203->Y" with key "X" gives "1203". The text must contain a "-",
        ' and the remainder is placed unquoted into a numeric comparison in the query.
        iIdentMayor = iIdentMayor.Substring(0, iIdentMayor.IndexOf("-"))
        iIdentMayor = iIdentMayor.Replace(sClave, "")


        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Fills the end list with open top-level orders (estado of at least 21, bcierrecos 0,
            ' padre '0') whose number, made from orden plus folio without its first character, is
            ' not below the start order.
            CmbOrdProdFin.DataSource = ICLSdevuelveDTS.DevuelveDTS("IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc))) orden,ident", "planea_produccion inner join seguimiento on planea_produccion.orden=seguimiento.cfolio and planea_produccion.tipodoc=seguimiento.tipodoc", "where seguimiento.estado>=21 and bcierrecos=0 and padre='0' and val(ltrim(rtrim(str(orden,50))) + ltrim(rtrim(SUBSTR(folio,2,len(folio)))))>=" & iIdentMayor & " order by orden,folio,planea_produccion.tipodoc", OdbConnection.iDBctimeout).Tables.Item(0)
        Else
            ' This join also matches the series and takes the line number from folio characters
            ' 2–3; in this branch the IIf always picks SUBSTRING.
            CmbOrdProdFin.DataSource = ICLSdevuelveDTS.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)) ELSE LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)) END orden,ident", "planea_produccion inner join seguimiento on (planea_produccion.orden=seguimiento.cfolio and planea_produccion.tipodoc=seguimiento.tipodoc and planea_produccion.SERIEDOC=seguimiento.SERIE and CAST(SUBSTRING(planea_produccion.folio,2,2) as int)=seguimiento.partida )", "where" & " seguimiento.estado>=21 and bcierrecos=0 and padre='0' and cast(ltrim(rtrim(str(orden,50))) + ltrim(rtrim(" & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "SUBSTR", "SUBSTRING") & "(folio,2,len(folio))))as float)>=" & iIdentMayor & " order by orden,folio,planea_produccion.tipodoc", OdbConnection.iDBctimeout).Tables.Item(0)
        End If


    End Sub

    Private Sub dgvResumen_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResumen.CellEndEdit
        If e.ColumnIndex = cSugerido.Index Then
            ' Non-numeric text is left as typed. Numbers get iDecimalesUnidades decimals with no
            ' leading zero and no grouping; for example, 0.5 with 2 decimals becomes ".50".
            If IsNumeric(dgvResumen(e.ColumnIndex, e.RowIndex).Value) Then dgvResumen(e.ColumnIndex, e.RowIndex).Value = FormatNumber(dgvResumen(e.ColumnIndex, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
        End If
    End Sub


    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    Private Sub tstExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstExcel.Click
        Dim iMsg As Integer
        Try
            Dim RptCls As New ClsAutomatizacionOffice
            If dgvResumen.Rows.Count > 0 Then
                iMsg = RptCls.ExportarGridAExcel(dgvResumen, "Proyección de compra", "", "", "")
                ' Code 0 calls Mensaje with no text, and any return other than 0, 1 or 2 shows
                ' nothing.
                Select Case iMsg
                    Case 0
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
                    Case 1
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error al tratar de exportar a MS Excel", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                    Case 2
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Esta computadora no tiene instalado MS Excel", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                End Select
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No hay datos para mostrar", 3)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dtp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp1.ValueChanged
        ' Stops the end date from being set before the start date; an earlier end value is raised
        ' to the new minimum.
        dtp2.MinDate = dtp1.Value
    End Sub

    Private Sub dgvResumen_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvResumen.EditingControlShowing
        ' The grid reuses its editing control, so removing before adding keeps exactly one Valid
        ' handler attached.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub
    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim caracter As Char = e.KeyChar
        ' Only column index 3 is restricted, to digits, Backspace and '.'; more than one '.' can
        ' still be typed, and IsNumeric in CellEndEdit then leaves such text unformatted.
        If dgvResumen.CurrentCell.ColumnIndex = 3 Then  ' columna numérica
            If Char.IsDigit(caracter) Or caracter = Chr(Keys.Back) Or caracter = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
End Class
