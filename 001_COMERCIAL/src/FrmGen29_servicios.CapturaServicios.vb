' Edits the services attached to a production order. A lookup picks the top-level order and loads
' its service rows into dgvServicios. A side panel then captures new services, either as a total
' for the order or per unit produced, and converts one into the other using the order's quantity.
' Adding a row, editing a quantity and removing a row stay in memory, and removed saved rows are
' queued in lEliminados. tstguardar deletes the queued rows, inserts rows that have no ident,
' updates the rest and reloads the grid, so dtOrden must be loaded before capture or save.
Partial Public Class FrmGen29_servicios
    Inherits System.Windows.Forms.Form

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only hides the capture panel. Its fields keep their text until abrePanelServicio clears
    ''' them.
    ''' </summary>
    Private Sub tlbCancel_Click(sender As Object, e As EventArgs) Handles tlbCancel.Click
        pnlServicios.Visible = False
    End Sub

    Private Sub txtCantidadServ_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidadServ.KeyPress
        Call ICLSLlenaControl.numeros(e, txtCantidadServ, 10, OdbConnection.iDecimalesUnidades)
    End Sub
#Region "Servicios de la orden"
    ' Los servicios de una orden son renglones de planea_produccion con seccion 7 colgados del
    ' renglón padre de la orden (padre = su código), como los lee ClsFuncionesTK.dCostoEst.
    Dim dtOrden As DataTable
    ''' <summary>
    ''' Holds the idents of already-saved service rows removed from the grid. They are deleted from
    ''' the database only on save, and the list is emptied after a save or on tstNuevo.
    ''' </summary>
    Dim lEliminados As New List(Of Integer)
    ''' <summary>
    ''' Keeps the two quantity TextChanged handlers from recalculating while one of them is writing
    ''' into the other box.
    ''' </summary>
    Dim bCalculando As Boolean

    Private Sub pnlMenuStrip_Paint(sender As Object, e As PaintEventArgs) Handles pnlMenuStrip.Paint
    End Sub

    ''' <summary>
    ''' Resets the order and all pending edits. In this code datoSelec -1 means no grid row is
    ''' chosen. datoGuardado is set to 0 after each change and to 1 after a save, and datoSelcBoton
    ''' holds the capture mode, 1 per order and 2 per unit.
    ''' </summary>
    Private Sub tstNuevo_Click(sender As Object, e As EventArgs) Handles tstNuevo.Click
        txtOrden.Text = "" : txtOrdenProd.Text = ""
        dtOrden = Nothing
        dgvServicios.Rows.Clear()
        lEliminados.Clear()
        pnlServicios.Visible = False
        datoSelec = -1 : datoGuardado = 0 : datoSelcBoton = 0
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "")
    End Sub

    'Busca la orden de producción (F3) y carga sus servicios
    Private Sub btnProd_Click(sender As Object, e As EventArgs) Handles btnProd.Click
        Try
            ' Only top-level orders are listed: padre '0' and section 1.
            Dim dtOrdenes As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT orden, folio, tipodoc, seriedoc, cnombrep01, ident FROM planea_produccion WHERE padre='0' AND seccion=1 ORDER BY orden")
            Dim dtBusca As New DataTable
            dtBusca.Columns.Add("codigo") : dtBusca.Columns.Add("descripcion") : dtBusca.Columns.Add("identificador")
            For Each r As DataRow In dtOrdenes.Rows
                ' The code is the order number, then the folio, "->" and tipodoc, with "_" and the
                ' series appended when the series is not blank. For example, orden 12, folio "A",
                ' tipodoc "OP" and an empty series give "12A->OP". Appending "" turns a null
                ' column into an empty string before Trim, and the identifier column carries
                ' ident.
                dtBusca.Rows.Add(CStr(r("orden")).Trim & CStr(r("folio") & "").Trim & "->" & CStr(r("tipodoc") & "").Trim & IIf(CStr(r("seriedoc") & "").Trim = "", "", "_" & CStr(r("seriedoc") & "").Trim), r("cnombrep01"), r("ident"))
            Next
            ICLSConfiguraControl.BuscaF3(txtOrden, 13, 3, dtBusca)
            ' An empty code is treated as a cancelled lookup, so the loaded order stays as it is.
            ' The reset runs before the lookup values are copied, because it clears txtOrden.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                Call tstNuevo_Click(sender, e)
                txtOrden.Text = FrmGen002_Busquedas.GCodigo
                txtOrdenProd.Text = FrmGen002_Busquedas.Gidentificador
                cargaServicios()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cargaServicios()
        ' The order row is reread by its ident, and every later step uses only Rows(0). If that
        ' ident no longer exists, Rows(0) throws into the caller's Catch.
        dtOrden = ClsFuncionesTK.ConsultaParametros("SELECT orden, folio, tipodoc, seriedoc, codigo, producto, grupo, subgrupo, cantidad FROM planea_produccion WHERE ident=@p0", CInt(txtOrdenProd.Text))
        Dim o As DataRow = dtOrden.Rows(0)
        ' Services match the order on orden, folio, tipodoc and series (a null series compares as
        ' ''), on padre equal to the order's codigo, and on section 7. A non-null idgtoext from
        ' the tblgextras join marks the row PRODUCCION; otherwise it is COMERCIAL. The unit id is
        ' cast to text because pp.unidad is compared as text.
        Dim dtServ As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT pp.idprodu01, pp.codigo, pp.cnombrep01, u.CABREVIATURA, pp.cantidad, pp.subgrupo, pp.ident, pp.padre, pp.producto, pp.grupo, g.idgtoext, pp.unidad " &
            "FROM planea_produccion pp LEFT JOIN tblgextras g ON g.idgtoext=pp.idprodu01 AND g.codgtoext=pp.codigo LEFT JOIN admUnidadesMedidaPeso u ON CAST(u.CIDUNIDAD AS varchar(100))=pp.unidad " &
            "WHERE pp.orden=@p0 AND pp.folio=@p1 AND pp.tipodoc=@p2 AND COALESCE(pp.seriedoc,'')=@p3 AND pp.padre=@p4 AND pp.seccion=7 ORDER BY pp.ident",
            o("orden"), o("folio") & "", o("tipodoc") & "", o("seriedoc") & "", o("codigo") & "")
        dgvServicios.Rows.Clear()
        For Each r As DataRow In dtServ.Rows
            ' Values are added in grid column order, and other methods read them back by column
            ' index, so the two must stay aligned. FormatNumber uses no digit grouping, so CDbl
            ' can read the quantity back on save.
            Dim i As Integer = dgvServicios.Rows.Add(r("idprodu01"), CStr(r("codigo")).Trim, CStr(r("cnombrep01") & "").Trim, CStr(r("CABREVIATURA") & "").Trim, FormatNumber(r("cantidad"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False),
                                                     CStr(r("codigo")).Trim, r("subgrupo"), r("ident"), r("padre"), r("producto"), r("grupo"), IIf(IsDBNull(r("idgtoext")), "COMERCIAL", "PRODUCCION"))
            ' The cell shows the unit abbreviation, while its Tag keeps the raw unit id that an
            ' insert stores as unidad.
            dgvServicios.Rows(i).Cells(colUnid.Index).Tag = r("unidad")
        Next
        ' The rows were replaced, so any earlier selection index is dropped.
        datoSelec = -1
    End Sub

    'Captura del servicio para toda la orden o por unidad producida
    Private Sub tstServOrd_Click(sender As Object, e As EventArgs) Handles tstServOrd.Click
        abrePanelServicio(1)
    End Sub

    Private Sub tstServUnid_Click(sender As Object, e As EventArgs) Handles tstServUnid.Click
        abrePanelServicio(2)
    End Sub

    Private Sub abrePanelServicio(ByVal iBoton As Integer)
        ' Capture needs a loaded order, because the conversions and the new row read dtOrden.
        If dtOrden Is Nothing Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione una orden de producción", 1) : Exit Sub
        End If
        datoSelcBoton = iBoton
        txtCodMon.Text = "" : TxtDescrip.Text = "" : TxtUnidMed.Text = "" : txtIdProdServ.Text = "" : txtMonto.Text = ""
        txtCantidadServ.Text = "" : txtUnidad.Text = ""
        ' Only the box for the chosen mode is editable; the TextChanged handlers fill the other.
        txtCantidadServ.Enabled = (iBoton = 1)
        txtUnidad.Enabled = (iBoton = 2)
        lblServicio.Text = IIf(iBoton = 1, "Servicio por orden", "Servicio por unidad")
        pnlServicios.Visible = True
        pnlServicios.BringToFront()
    End Sub

    'Busca el servicio (F3): gasto extra de producción o servicio (tipo 3) del catálogo comercial
    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        Try
            ' The OdbConnection G* fields are set just before BuscaF3 is called with no table.
            ' Production searches tblgextras; commercial searches admproductos limited to
            ' CTIPOPRODUCTO 3.
            If rdbProduccion.Checked Then
                OdbConnection.GCampo1 = "codgtoext"
                OdbConnection.GCampo2 = "nomgtoext"
                OdbConnection.GCampo3 = "idgtoext"
                OdbConnection.Gtabla = "tblgextras"
                OdbConnection.GCondicion = "WHERE "
            Else
                OdbConnection.GCampo1 = "CCODIGOPRODUCTO"
                OdbConnection.GCampo2 = "CNOMBREPRODUCTO"
                OdbConnection.GCampo3 = "CIDPRODUCTO"
                OdbConnection.Gtabla = "admproductos"
                OdbConnection.GCondicion = "WHERE CTIPOPRODUCTO=3 and "
            End If
            ICLSConfiguraControl.BuscaF3(txtCodMon, 1, 3, Nothing)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodMon.Text = FrmGen002_Busquedas.GCodigo
                TxtDescrip.Text = FrmGen002_Busquedas.GDescripcion
                txtIdProdServ.Text = FrmGen002_Busquedas.Gidentificador
                Dim dt As DataTable
                If rdbProduccion.Checked Then
                    ' The amount for a production item is its most recent tblmonext entry, the one
                    ' with the highest idmonto. A commercial item takes its standard cost.
                    dt = ClsFuncionesTK.ConsultaParametros("SELECT g.iunigtoext, u.CABREVIATURA, (SELECT TOP 1 monto FROM tblmonext m WHERE m.idgtoext=g.idgtoext ORDER BY idmonto DESC) FROM tblgextras g LEFT JOIN admUnidadesMedidaPeso u ON g.iunigtoext=u.CIDUNIDAD WHERE g.idgtoext=@p0", CInt(txtIdProdServ.Text))
                Else
                    dt = ClsFuncionesTK.ConsultaParametros("SELECT p.CIDUNIDADBASE, u.CABREVIATURA, p.CCOSTOESTANDAR FROM admProductos p LEFT JOIN admUnidadesMedidaPeso u ON p.CIDUNIDADBASE=u.CIDUNIDAD WHERE p.CIDPRODUCTO=@p0", CInt(txtIdProdServ.Text))
                End If
                If dt.Rows.Count > 0 Then
                    ' The unit id is normalised to integer text, so a stored 5.0 becomes "5" and
                    ' matches how cargaServicios joins pp.unidad. A null unit gives "".
                    TxtUnidMed.Tag = If(IsDBNull(dt.Rows(0)(0)), "", CStr(CLng(dt.Rows(0)(0))))
                    TxtUnidMed.Text = CStr(dt.Rows(0)(1) & "").Trim
                    txtMonto.Text = FormatNumber(IIf(IsDBNull(dt.Rows(0)(2)), 0, dt.Rows(0)(2)), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'La cantidad por orden y la cantidad por unidad se calculan una de la otra con lo que produce la orden
    Private Sub txtCantidadServ_TextChanged(sender As Object, e As EventArgs) Handles txtCantidadServ.TextChanged
        ' Runs only in per-order mode. Per unit is the total divided by the order quantity,
        ' rounded to 6 decimals: 150 over an order of 40 gives 3.75. IIf evaluates both branches,
        ' so the division also runs when the condition fails, and the inner IIf keeps it from
        ' dividing by zero. A non-numeric total or a zero quantity blanks the box.
        If bCalculando Or datoSelcBoton <> 1 Or dtOrden Is Nothing Then Exit Sub
        bCalculando = True
        Dim dProducir As Double = Val(dtOrden.Rows(0)("cantidad") & "")
        txtUnidad.Text = IIf(IsNumeric(txtCantidadServ.Text) And dProducir > 0, Math.Round(Val(txtCantidadServ.Text) / IIf(dProducir = 0, 1, dProducir), 6), "")
        bCalculando = False
    End Sub

    Private Sub txtUnidad_TextChanged(sender As Object, e As EventArgs) Handles txtUnidad.TextChanged
        If bCalculando Or datoSelcBoton <> 2 Or dtOrden Is Nothing Then Exit Sub
        bCalculando = True
        ' The reverse conversion multiplies without rounding: 3.75 per unit on an order of 40
        ' gives 150. Non-numeric text blanks the total.
        txtCantidadServ.Text = IIf(IsNumeric(txtUnidad.Text), Val(txtUnidad.Text) * Val(dtOrden.Rows(0)("cantidad") & ""), "")
        bCalculando = False
    End Sub

    'Agrega el servicio capturado al grid (se graba con Guardar)
    Private Sub tlbAceptar_Click(sender As Object, e As EventArgs) Handles tlbAceptar.Click
        ' A service must be chosen and the total must be positive. In per-unit mode the total is
        ' the value computed from the unit box.
        If txtIdProdServ.Text = "" Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione el servicio", 1) : Exit Sub
        End If
        If Not IsNumeric(txtCantidadServ.Text) OrElse CDbl(txtCantidadServ.Text) <= 0 Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Capture la cantidad del servicio", 1) : Exit Sub
        End If
        ' A duplicate needs both the same code and the same type, so one code can appear once as
        ' PRODUCCION and once as COMERCIAL.
        For Each r As DataGridViewRow In dgvServicios.Rows
            If CStr(r.Cells(colCodServicio.Index).Value) = txtCodMon.Text.Trim And CStr(r.Cells(colTipo.Index).Value) = IIf(rdbProduccion.Checked, "PRODUCCION", "COMERCIAL") Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El servicio ya está en la orden", 1) : Exit Sub
            End If
        Next
        Dim o As DataRow = dtOrden.Rows(0)
        ' A new row has an empty ident, which is how save tells an insert from an update. The
        ' padre column takes the order's codigo.
        Dim i As Integer = dgvServicios.Rows.Add(txtIdProdServ.Text, txtCodMon.Text.Trim, TxtDescrip.Text.Trim, TxtUnidMed.Text, FormatNumber(txtCantidadServ.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False),
                                                 txtCodMon.Text.Trim, o("subgrupo"), "", o("codigo"), o("producto"), o("grupo"), IIf(rdbProduccion.Checked, "PRODUCCION", "COMERCIAL"))
        dgvServicios.Rows(i).Cells(colUnid.Index).Tag = TxtUnidMed.Tag
        datoGuardado = 0
        pnlServicios.Visible = False
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "")
    End Sub

    Private Sub dgvServicios_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.CellContentClick
        ' A selection is recorded only when cell content is clicked; tstEliminar falls back to the
        ' current row.
        If e.RowIndex >= 0 Then datoSelec = e.RowIndex
    End Sub

    Private Sub dgvServicios_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.CellEndEdit
        ' Only the required-quantity column is checked. A non-numeric or non-positive value is
        ' replaced with 1 and a message is shown.
        If e.ColumnIndex <> colRequer.Index Then Exit Sub
        Dim celda As DataGridViewCell = dgvServicios.Item(e.ColumnIndex, e.RowIndex)
        If Not IsNumeric(celda.Value) OrElse CDbl(celda.Value) <= 0 Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "La cantidad requerida debe ser mayor a cero", 1)
            celda.Value = FormatNumber(1, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        Else
            celda.Value = FormatNumber(celda.Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        End If
        datoGuardado = 0
    End Sub

    'Quita el servicio seleccionado (si ya estaba grabado se borra al guardar)
    Private Sub tstEliminar_Click(sender As Object, e As EventArgs) Handles tstEliminar.Click
        If dgvServicios.CurrentRow IsNot Nothing And datoSelec < 0 Then datoSelec = dgvServicios.CurrentRow.Index
        If datoSelec < 0 Or datoSelec >= dgvServicios.RowCount Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione el servicio a eliminar", 1) : Exit Sub
        End If
        ' Only rows that have an ident were saved before, so only they are queued for deletion.
        ' Unsaved rows just leave the grid.
        If CStr(dgvServicios.Item(colIdent.Index, datoSelec).Value & "") <> "" Then lEliminados.Add(CInt(dgvServicios.Item(colIdent.Index, datoSelec).Value))
        dgvServicios.Rows.RemoveAt(datoSelec)
        datoSelec = -1
        datoGuardado = 0
    End Sub

    ''' <summary>
    ''' Queued deletes run first and are limited to section 7. Then each grid row is inserted or has
    ''' only its quantities updated; code, unit and name are not changed on update.
    ''' </summary>
    Private Sub tstguardar_Click(sender As Object, e As EventArgs) Handles tstguardar.Click
        Try
            If dtOrden Is Nothing Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione una orden de producción", 1) : Exit Sub
            End If
            Dim o As DataRow = dtOrden.Rows(0)
            Dim dProducir As Double = Val(o("cantidad") & "")
            For Each iIdent As Integer In lEliminados
                ClsFuncionesTK.ConsultaParametros("DELETE FROM planea_produccion WHERE ident=@p0 AND seccion=7", iIdent)
            Next
            For Each r As DataGridViewRow In dgvServicios.Rows
                Dim dCantidad As Double = CDbl(r.Cells(colRequer.Index).Value)
                ' The per-unit quantity is recalculated from the grid total: 150 on an order of 40
                ' stores cantidad_u 3.75. A zero order quantity divides by 1 instead.
                Dim dCantidadU As Double = Math.Round(dCantidad / IIf(dProducir = 0, 1, dProducir), 6)
                If CStr(r.Cells(colIdent.Index).Value & "") = "" Then
                    ' A new service row starts with reservado, salida_act and ent_prod at 0, and
                    ' padre set to the order's codigo.
                    ClsFuncionesTK.ConsultaParametros("INSERT INTO planea_produccion (padre, codigo, producto, idprodu01, seccion, unidad, cantidad, cantidad_u, orden, folio, tipodoc, seriedoc, grupo, subgrupo, cnombrep01, reservado, salida_act, ent_prod) " &
                        "VALUES (@p0, @p1, @p2, @p3, 7, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, 0, 0, 0)",
                        o("codigo") & "", r.Cells(colCodServicio.Index).Value, o("producto") & "", CInt(r.Cells(colProdID.Index).Value), r.Cells(colUnid.Index).Tag & "", dCantidad, dCantidadU,
                        o("orden"), o("folio") & "", o("tipodoc") & "", o("seriedoc") & "", o("grupo"), o("subgrupo"), r.Cells(colNombre.Index).Value)
                Else
                    ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET cantidad=@p0, cantidad_u=@p1 WHERE ident=@p2", dCantidad, dCantidadU, CInt(r.Cells(colIdent.Index).Value))
                End If
            Next
            lEliminados.Clear()
            ' Reloading gives newly inserted rows their ident, so saving again updates them
            ' instead of inserting them a second time.
            cargaServicios()
            datoGuardado = 1
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Transacción realizada con éxito", 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
End Class
