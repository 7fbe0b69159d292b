''' <summary>
''' The form records numbered label ranges (start, end, count) against a production-plan document
''' and keeps a running pending count for that document. The user picks a document through the
''' shared search form in desplegarVentana, which fills the document id, product fields and total to
''' produce. llenar then loads the saved ranges into the grid and recomputes pending as the total to
''' produce minus the sum of saved range totals. Clicking a grid row copies its values into the edit
''' boxes, so tsbGuardar updates that row instead of inserting and tsbEliminar deletes it; both
''' reload through llenar and clear the range boxes through limpiar. Every query's SQL dialect and
''' product table depend on OdbConnection.sTipoSistema.
''' </summary>
Public Class FrmIng21

#Region "Variables"
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim iClsDevuelveDts As New CLSdevuelveDts
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim r As New Rectangle
    Dim columna As Integer
    Dim idPedido As Integer
    Dim renglon As Integer
    ''' <summary>
    ''' marbIni and marbFin are parsed from the start and end boxes whenever either box changes, and
    ''' nuevo and limpiar reset them to 0.
    ''' </summary>
    Dim marbIni As Double = 0
    Dim marbFin As Double = 0
    Dim totalMarb As Double = 0
    ''' <summary>
    ''' Set by desplegarVentana and llenar to the total to produce minus the summed marb_total of
    ''' saved ranges. The save check reads txtPendientes rather than this field.
    ''' </summary>
    Dim Pendientes As Integer = 0
#End Region

    Private Sub FrmIng21_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IClsConfiguraControl.InicializaForm(Me, "Marbetes")
            Me.BackColor = System.Drawing.SystemColors.Control
            ' This call, with an empty message and code 4, is how the form resets its message area
            ' on load, on reset, on row click and on every hover.
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TsbNuevo_Click(sender As Object, e As EventArgs) Handles TsbNuevo.Click
        Try
            nuevo()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets everything, including the chosen document and product, unlike limpiar, which clears
    ''' only the range inputs.
    ''' </summary>
    Private Sub nuevo()
        Try
            Dim dt As New DataTable
            marbIni = 0
            marbFin = 0
            totalMarb = 0
            TxtIdMarbete.Clear()
            TxtIdDocto.Clear()
            TxtFolio.Clear()
            TxtIdProd.Clear()
            TxtCodigoProducto.Clear()
            TxtNombreProducto.Clear()
            TxtMarbeteInicio.Clear()
            TxtMarbeteFin.Clear()
            TxtTotalMarbetes.Clear()
            txtObservOp.Clear()
            txtPendientes.Clear()
            TxtTotalProducir.Clear()
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
            If DgvPedidos.RowCount > 0 Then
                For i As Integer = 0 To DgvPedidos.Rows.Count - 1
                    DgvPedidos.Rows.Remove(DgvPedidos.CurrentRow)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the range and observation inputs and focuses the start box. The document,
    ''' product, id boxes and grid stay as they are, so another range can be entered for the same
    ''' document.
    ''' </summary>
    Private Sub limpiar()
        TxtMarbeteInicio.Focus()
        marbIni = 0
        marbFin = 0
        totalMarb = 0
        TxtMarbeteInicio.Text = ""
        TxtMarbeteFin.Text = ""
        TxtTotalMarbetes.Text = ""
        txtObservOp.Text = ""
    End Sub

    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Accepts only digits and Backspace. Any other key is marked handled so it never reaches the
    ''' box.
    ''' </summary>
    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Try
            Dim c As Char = e.KeyChar
            If Char.IsDigit(c) Or c = ChrW(Keys.Back) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Sub desplegarVentana()
        Try
            Dim ident As String
            Dim codd As String = Nothing
            Dim dr As DataTable
            ' The G* globals are assigned before BuscaF3 runs, and the chosen code and id are then
            ' read back from FrmGen002_Busquedas. Both branches filter on section 1, top-level
            ' rows (padre '0') and tracking state 22 or higher.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The display key is order plus folio, then "->" and the document type, then "_"
                ' and the series only if a series exists. For example, order 15, folio "A", type
                ' "OP" and series "B" give "15A->OP_B".
                GCampo1 = "IIF (pp.seriedoc='', RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)), RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)))"
                GCampo2 = "pp.cnombrep01"
                GCampo3 = "pp.ident"
                Gtabla = "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident"
                GCondicion = "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 AND "
            Else
                ' Same key as above, written with CASE, and a NULL series is treated like an empty
                ' one.
                GCampo1 = "CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END"
                GCampo2 = "pp.cnombrep01"
                GCampo3 = "pp.ident"
                Gtabla = "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident"
                GCondicion = "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 AND "
            End If
            IClsConfiguraControl.BuscaF3(TxtFolio, 0, COL_FROM_NOMBREPROD, Nothing)
            codd = Trim(My.Forms.FrmGen002_Busquedas.GCodigo)
            ident = Trim(My.Forms.FrmGen002_Busquedas.Gidentificador)

            ' This is a string comparison, true for any non-empty code. An empty code from the
            ' search leaves every box unchanged.
            If codd > "" Then
                ' Clearing the label id makes the next save an insert for the newly chosen
                ' document.
                TxtIdMarbete.Text = ""
                TxtIdDocto.Text = ident
                TxtFolio.Text = codd
                Dim dPend As Integer
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The quantity to produce falls back to cantidad when producir is 0. For
                    ' example, cantidad 500 with producir 0 shows 500.
                    dr = iClsDevuelveDts.DevuelveDTS("ap.CIDPRODU01, ap.CCODIGOP01, ap.CNOMBREP01, IIF(pp.producir = 0, pp.cantidad, pp.producir) as producir", "planea_produccion pp inner join MGW10005 ap on pp.idprodu01 = ap.CIDPRODU01", "where ident =" + ident, 0).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dr = iClsDevuelveDts.DevuelveDTS("ap.CIDPRODUCTO, ap.CCODIGOPRODUCTO, ap.CNOMBREPRODUCTO, case when pp.producir = 0 then pp.cantidad else pp.producir end as producir", "planea_produccion pp inner join admProductos ap on pp.idprodu01 = ap.CIDPRODUCTO", "where ident =" + ident, 0).Tables(0)
                Else
                    dr = iClsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                End If
                If dr.Rows.Count > 0 Then
                    TxtIdProd.Text = dr(0)(0).ToString.Trim
                    TxtCodigoProducto.Text = dr(0)(1).ToString.Trim
                    TxtNombreProducto.Text = dr(0)(2).ToString.Trim
                    TxtTotalProducir.Text = dr(0)(3).ToString.Trim
                End If
                ' The summed marb_total comes back as text and is converted to Integer on
                ' assignment.
                dPend = iClsDevuelveDts.DevuelveValor("sum(marb_total) as sumaMarbetes ", "tblMarbetes ", "where id_docto= " & TxtIdDocto.Text.Trim, "I").Trim
                ' Pending is the total to produce minus the ranges already saved. For example, 500
                ' to produce with saved ranges of 120 and 80 gives 300. If no product row was
                ' found, the total box is empty, CInt throws, and the Catch reports it.
                Pendientes = CInt(TxtTotalProducir.Text.Trim) - dPend
                txtPendientes.Text = Pendientes.ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: pick the document, load its ranges and pending count, then clear the
    ''' range inputs for new entry.
    ''' </summary>
    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        Try
            desplegarVentana()
            llenar()
            limpiar()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The column names match the aliases in llenar's SELECT. Filling TxtIdMarbete switches
    ''' tsbGuardar to update mode. Setting the start and end boxes fires their TextChanged handlers,
    ''' which recompute the total.
    ''' </summary>
    Private Sub DgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellClick
        If DgvPedidos.RowCount > 0 Then
            TxtIdMarbete.Text = DgvPedidos.Item("Id_marbete", DgvPedidos.CurrentRow.Index).Value.ToString.Trim
            TxtMarbeteInicio.Text = DgvPedidos.Item("cmarbeteinicio", DgvPedidos.CurrentRow.Index).Value.ToString.Trim
            TxtMarbeteFin.Text = DgvPedidos.Item("cmarbetefin", DgvPedidos.CurrentRow.Index).Value.ToString.Trim
            TxtTotalMarbetes.Text = DgvPedidos.Item("ctotalmarbete", DgvPedidos.CurrentRow.Index).Value.ToString.Trim
            txtObservOp.Text = DgvPedidos.Item("cobservaciones", DgvPedidos.CurrentRow.Index).Value.ToString.Trim
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
        End If
    End Sub

    ''' <summary>
    ''' The count is inclusive: start 101 and end 150 give 50. An end below the start gives zero or
    ''' a negative count, which tsbGuardar rejects. For example, 150 to 101 gives -48.
    ''' </summary>
    Private Sub TxtMarbeteInicio_TextChanged(sender As Object, e As EventArgs) Handles TxtMarbeteInicio.TextChanged
        Try
            If TxtMarbeteInicio.Text > "" And TxtMarbeteFin.Text > "" Then
                marbIni = Convert.ToDouble(TxtMarbeteInicio.Text)
                marbFin = Convert.ToDouble(TxtMarbeteFin.Text)
                TxtTotalMarbetes.Text = (marbFin - marbIni) + 1
            End If

        Catch ex As Exception
            MessageBox.Show("2" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the start box handler so the total follows whichever box changes last. The "1" and
    ''' "2" message prefixes tell the two handlers apart.
    ''' </summary>
    Private Sub TxtMarbeteFin_TextChanged(sender As Object, e As EventArgs) Handles TxtMarbeteFin.TextChanged
        Try
            If TxtMarbeteFin.Text > "" And TxtMarbeteInicio.Text > "" Then
                marbIni = Convert.ToDouble(TxtMarbeteInicio.Text)
                marbFin = Convert.ToDouble(TxtMarbeteFin.Text)
                TxtTotalMarbetes.Text = (marbFin - marbIni) + 1
            End If
        Catch ex As Exception
            MessageBox.Show("1" & ex.Message)
        End Try

    End Sub

    Private Sub grbEncabezado_MouseHover(sender As Object, e As EventArgs) Handles grbEncabezado.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
    End Sub

    ''' <summary>
    ''' A label id exists only after a grid row is clicked. The id goes through ValorNumerico before
    ''' being joined into the SQL, and after deletion the grid and pending count are reloaded.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If TxtIdMarbete.Text > "" Then
            If MsgBox("¿Deseas eliminar el registro seleccionado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "LORLEREL i Producción") = MsgBoxResult.Yes Then
                IClsManttoTablas.operacion("DELETE FROM tblMarbetes WHERE ID=" + ValorNumerico(TxtIdMarbete.Text))
                MsgBox("El registro se eliminó correctamente")
                llenar() : limpiar()
            End If
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existen datos para eliminar", 3)
        End If
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            If TxtIdDocto.Text > "" And TxtIdProd.Text > "" And TxtMarbeteInicio.Text > "" And TxtMarbeteFin.Text > "" Then
                ' A range may not hold more labels than are pending. Both sides go through CDbl,
                ' so empty or non-numeric text throws here and the Catch below reports it.
                ' On an update, the row's own saved total counts as available again.
                Dim totalPrevio As Double = If(TxtIdMarbete.Text = "", 0, ClsFuncionesTK.ConsultaParametros("SELECT marb_total FROM tblMarbetes WHERE id = @p0", CLng(TxtIdMarbete.Text)).AsEnumerable().Sum(Function(f) CDbl(f(0))))
                ' For example, with 300 pending and an edited row saved at 50, a new total of 80
                ' passes, because 300 + 50 >= 80.
                If CDbl(txtPendientes.Text) + totalPrevio >= CDbl(TxtTotalMarbetes.Text) Then
                    ' Reached only after the pending check, and rejects zero or negative counts
                    ' produced by an end below the start.
                    If Convert.ToDouble(TxtTotalMarbetes.Text) > 0 Then
                        Dim FechaG As String = DateTime.Now.ToShortDateString
                        Dim fechaB As String = DateTime.Now.ToString("yyy/MM/dd")
                        If TxtIdMarbete.Text = "" Then
                            ' An insert stamps today's date as yyyy-MM-dd. Numeric fields pass
                            ' through ValorNumerico, and single quotes in the observation are
                            ' doubled so the text stays one SQL literal.
                            IClsManttoTablas.operacion("INSERT INTO tblMarbetes(Fecha,Id_docto,Id_prod,marb_ini,marb_fin,marb_total,observac)values('" + DateTime.Now.ToString("yyyy-MM-dd") + "', " +
                                                   ValorNumerico(TxtIdDocto.Text) + ", " + ValorNumerico(TxtIdProd.Text) + ", " +
                                                   ValorNumerico(TxtMarbeteInicio.Text) + ", " + ValorNumerico(TxtMarbeteFin.Text) + ", " + ValorNumerico(TxtTotalMarbetes.Text) + ", '" + txtObservOp.Text.Trim.Replace("'", "''") + "')")
                            MsgBox("Guardado correctamente", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                        Else
                            ' An update keeps the original date, document and product, and changes
                            ' only the range, total and observation of the selected row.
                            IClsManttoTablas.operacion("UPDATE tblMarbetes set marb_ini = " + ValorNumerico(TxtMarbeteInicio.Text) + ", marb_fin = " + ValorNumerico(TxtMarbeteFin.Text) + ", marb_total = " + ValorNumerico(TxtTotalMarbetes.Text) + ", observac = '" + txtObservOp.Text.Trim.Replace("'", "''") + "' where id = " + ValorNumerico(TxtIdMarbete.Text))
                            MsgBox("Guardado correctamente", MsgBoxStyle.OkOnly, "Actualizado correctamente")
                        End If
                        ' Reloading recomputes pending from the database, so the next save is
                        ' checked against the new sum.
                        llenar()
                        limpiar()
                    Else : MsgBox("Datos incorrectos el total de marbetes no puede ser negativo o 0", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    End If
                Else : MsgBox("No se pueden cargar mas marbetes de los pendientes", vbExclamation, "LORLEREL i Producción")
                End If
            Else : MsgBox("Faltan datos necesarios para la operación", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Parses with the current culture and writes with the invariant culture, so the SQL always
    ''' gets "." as the decimal separator. For example, "12,5" under a comma culture becomes "12.5".
    ''' Non-numeric text throws FormatException.
    ''' </summary>
    Private Function ValorNumerico(texto As String) As String
        Return Convert.ToDouble(texto.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub Panel5_Paint(sender As Object, e As PaintEventArgs) Handles Panel5.Paint

    End Sub

    Private Sub TxtTotalMarbetes_TextChanged(sender As Object, e As EventArgs) Handles TxtTotalMarbetes.TextChanged

    End Sub

    Private Sub grbEncabezado_Enter(sender As Object, e As EventArgs) Handles grbEncabezado.Enter

    End Sub

    Private Sub Panel6_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStrip1_MouseHover(sender As Object, e As EventArgs) Handles ToolStrip1.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
    End Sub

    Private Sub grbDetalle_MouseHover(sender As Object, e As EventArgs) Handles grbDetalle.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
    End Sub

    Private Sub pnlMsg_MouseHover(sender As Object, e As EventArgs) Handles pnlMsg.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
    End Sub

    ''' <summary>
    ''' Hovering over the form or any of its main areas resets the message area, in the same way as
    ''' the handlers above.
    ''' </summary>
    Private Sub FrmIng21_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
    End Sub

    ''' <summary>
    ''' Both range boxes share the digit-only filter in Valid.
    ''' </summary>
    Private Sub TxtMarbeteInicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMarbeteInicio.KeyPress
        Valid(sender, e)
    End Sub

    Private Sub TxtMarbeteFin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMarbeteFin.KeyPress
        Valid(sender, e)
    End Sub

    ''' <summary>
    ''' Does nothing until a document is chosen. The aliased column names are the ones
    ''' DgvPedidos_CellClick reads, and rows are ordered by label id.
    ''' </summary>
    Private Sub llenar()
        Try
            If TxtIdDocto.Text > "" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    DgvPedidos.DataSource = iClsDevuelveDts.DevuelveDTS("m.id as Id_marbete, pp.ident as ciddocumento, IIF(pp.seriedoc='', RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)), RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as ccodigodocumento, p.ccodigop01 as ccodigoproducto, p.cnombrep01 as cnombreproducto, IIF(pp.producir = 0, pp.cantidad, pp.producir) as ctotalproducir, m.marb_ini as cmarbeteinicio, m.marb_fin as cmarbetefin, m.marb_total as ctotalmarbete, m.observac as cobservaciones", "planea_produccion pp inner join MGW10005 p on pp.idprodu01 = p.cidprodu01 inner join tblMarbetes m on pp.ident = m.Id_docto", "where pp.ident = " + TxtIdDocto.Text.Trim + " order by m.id", 0).Tables(0)
                    Dim obs As String = iClsDevuelveDts.DevuelveValor("observac ", "tblmarbetes", "", "S")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    DgvPedidos.DataSource = iClsDevuelveDts.DevuelveDTS("m.id as Id_marbete, pp.ident as ciddocumento, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as ccodigodocumento, p.CCODIGOPRODUCTO as ccodigoproducto, p.CNOMBREPRODUCTO as cnombreproducto, case when pp.producir = 0 then pp.cantidad else pp.producir end as ctotalproducir, m.marb_ini as cmarbeteinicio, m.marb_fin as cmarbetefin, m.marb_total as ctotalmarbete, m.observac as cobservaciones", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO inner join tblMarbetes m on pp.ident = m.Id_docto", "where pp.ident = " + TxtIdDocto.Text.Trim + "  order by m.id", 0).Tables(0)
                Else
                    DgvPedidos.DataSource = iClsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                End If
                ' The pending quantity follows the ranges just saved or deleted, as when the order is chosen.
                Pendientes = CInt(TxtTotalProducir.Text.Trim) - iClsDevuelveDts.DevuelveValor("sum(marb_total) as sumaMarbetes ", "tblMarbetes ", "where id_docto= " & TxtIdDocto.Text.Trim, "I")
                txtPendientes.Text = Pendientes.ToString
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub FrmIng21_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Checking Disposing keeps a handle destroyed during disposal from starting a second
        ' dispose or close.
        If Not Disposing Then Dispose(True)
        If Not Disposing Then Me.Close()
    End Sub
End Class
