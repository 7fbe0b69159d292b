''' <summary>
''' Opens a saved expense-distribution folio from tblDistribucion and shows its rows in
''' dgvProrrateo, grouped by idservic under yellow header rows, with subtotals. It can also delete
''' the folio after undoing its cost effect. Deleting first checks the linked entry movements. It
''' then starts the SDK and, for each distinct (order, product) pair, lowers the entry cost of each
''' movement by the distributed amount, stopping at the first non-zero SDK result. Only on full
''' success are the tblmovcostos and tblDistribucion rows removed. Every query picks AdminPAQ or the
''' other table schema from OdbConnection.sTipoSistema.
''' </summary>
Public Class FrmCos11
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iclsFuncionesSDK As New ClsFuncionesSDK
    Dim iClsManttoTablas As New ClsManttoTablas

    Private Sub FrmCos11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Factor distribución de Gastos")
            Me.BackColor = System.Drawing.SystemColors.Control
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtFolio_Click(sender As Object, e As EventArgs) Handles txtFolio.Click
        ' The search opens only while the box is empty, so clicking into a filled folio does not
        ' reopen it.
        If txtFolio.Text = "" Then buscarFolio()
    End Sub

    Private Sub txtFolio_KeyUp(sender As Object, e As KeyEventArgs) Handles txtFolio.KeyUp
        ' Fires for key codes from Keys.Delete (46) to Keys.NumLock (144) inclusive, which covers
        ' letters, digits, numpad and F-keys. Enter (13), Backspace (8), arrows (37–40) and
        ' Shift/Ctrl fall outside this range and do not open the search.
        If Not e.KeyValue < Keys.Delete And Not e.KeyValue > Keys.NumLock Then buscarFolio()
    End Sub

    Private Sub buscarFolio()
        Try
            ' Grouping by folio and fecha gives one row per folio, shaped as the
            ' codigo/descripcion/identificador columns the F3 search works with.
            Dim itbFolio As DataTable = iCLSdevuelveDts.DevuelveDTS("folio as codigo,fecha as descripcion,0 as identificador", "tblDistribucion", "group by folio,fecha", 0).Tables(0)
            ' The typed text reaches the search through shared state. It is cleared right after so
            ' later searches elsewhere do not inherit it.
            OdbConnection.sTextoF3 = txtFolio.Text
            iclsConfiguraControl.BuscaF3(txtFolio, 0, 3, itbFolio)
            OdbConnection.sTextoF3 = ""
            ' An empty GCodigo means nothing was chosen, so the grid and date stay as they were.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtFolio.Text = FrmGen002_Busquedas.GCodigo.Trim
                ' The date comes back as text from the search. Text that is not a valid date
                ' throws, and the Catch below shows the error.
                dtpFecha.Value = CType(FrmGen002_Busquedas.GDescripcion.Trim, Date)
                llenar_Prorrateo()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenar_Prorrateo()
        Try
            Dim itbProducto As DataTable
            ' Val keeps only the leading number, so the SQL gets a bare numeric literal: " 15 "
            ' gives "15", "12abc" gives "12", and "" gives "0".
            Dim sFolio As String = Val(txtFolio.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Result columns by index: 0 Ordenpro, 1 code, 2 name, 3 idservic, 4 costouni, 5
                ' cantidad, 6 costoord, 7 factor, 8 resultad, 9 composic, 10 distribu. Ordering by
                ' idservic keeps each group's rows together, which the grouping loop relies on.
                itbProducto = iCLSdevuelveDts.DevuelveDTS("Ordenpro,CCODIGOPRODU01,CNOMBREP01,idservic,costouni,cantidad,costoord,factor,resultad,composic,distribu", "tblDistribucion TD inner join mgw10005 M05 on (TD.idprodu01=M05.CIDPRODU01)", "where folio=" & sFolio & " order by idservic", 4).Tables(0)
            Else
                itbProducto = iCLSdevuelveDts.DevuelveDTS("Ordenpro,CCODIGOPRODUCTO,CNOMBREPRODUCTO,idservic,costouni,cantidad,costoord,factor,resultad,composic,distribu", "tblDistribucion TD inner join admProductos M05 on (TD.idprodu01=M05.CIDPRODUCTO)", "where folio=" & sFolio & " order by idservic", 0).Tables(0)
            End If

            ' Holds the idservic of the group being summed. A change in Item(3) starts a new
            ' group.
            Dim prodAnterior As String = Nothing
            Dim unidades_producidas As Double = 0
            Dim Precio As Double = 0
            Dim Costo_Unitario As Double = 0
            Dim factorT As Double = 0
            dgvProrrateo.Rows.Clear()
            For R As Integer = 0 To itbProducto.Rows.Count - 1
                ' A new idservic adds a yellow header row with that id's product code and name,
                ' looked up again in the product table.
                If itbProducto.Rows(R).Item(3) <> prodAnterior Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOP01", "mgw10005", "where CIDPRODU01=" & itbProducto.Rows(R).Item(3), "S").Trim, iCLSdevuelveDts.DevuelveValor("CNOMBREP01", "mgw10005", "where CIDPRODU01=" & itbProducto.Rows(R).Item(3), "S").Trim)
                    Else
                        dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "where CIDPRODUCTO=" & itbProducto.Rows(R).Item(3), "S").Trim, iCLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CIDPRODUCTO=" & itbProducto.Rows(R).Item(3), "S").Trim, "")
                    End If
                    dgvProrrateo.Rows.Item(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow

                    prodAnterior = itbProducto.Rows(R).Item(3)
                    ' The totals of the group that just ended go into columns 6–9 of the next
                    ' group's header row. The last group's totals go into the trailing row after
                    ' the loop.
                    If R > 0 Then
                        ' FormatNumber arguments are leading digit, parentheses for negatives, and
                        ' grouping. With 2 decimals, 1234.5 shows as "1,234.50" here, while
                        ' columns 7 and 8 would show -3 as "(3.00)" with no grouping.
                        dgvProrrateo(6, dgvProrrateo.RowCount - 1).Value = FormatNumber(unidades_producidas, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
                        dgvProrrateo(7, dgvProrrateo.RowCount - 1).Value = FormatNumber(Precio, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
                        dgvProrrateo(8, dgvProrrateo.RowCount - 1).Value = FormatNumber(Costo_Unitario, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
                        dgvProrrateo(9, dgvProrrateo.RowCount - 1).Value = FormatNumber(factorT, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                    End If
                    ' Reset after writing, so each group sums only its own detail rows.
                    unidades_producidas = 0
                    Precio = 0
                    Costo_Unitario = 0
                    factorT = 0
                End If

                ' The sums take source columns 4, 6, 7 and 9 (costouni, costoord, factor,
                ' composic).
                unidades_producidas += CDbl(itbProducto.Rows(R).Item(4))
                Precio += CDbl(itbProducto.Rows(R).Item(6))
                Costo_Unitario += CDbl(itbProducto.Rows(R).Item(7))
                factorT += CDbl(itbProducto.Rows(R).Item(9))
                ' Detail rows put Ordenpro in column 0, the product code in column 1 and the name
                ' in column 2. The delete logic uses column 2 being non-blank to tell detail rows
                ' from header and total rows.
                dgvProrrateo.Rows.Add(itbProducto.Rows(R).Item(0), itbProducto.Rows(R).Item(1), itbProducto.Rows(R).Item(2), itbProducto.Rows(R).Item(4), itbProducto.Rows(R).Item(5), itbProducto.Rows(R).Item(6), itbProducto.Rows(R).Item(7), itbProducto.Rows(R).Item(8), itbProducto.Rows(R).Item(9), itbProducto.Rows(R).Item(10))
            Next R
            ' The trailing total row holds the last group's unformatted sums. With no source rows
            ' it still appears, with zeros.
            dgvProrrateo.Rows.Add("", "", "", "", "", "", unidades_producidas, Precio, Costo_Unitario, factorT)
            dgvProrrateo.Rows.Item(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Dim resp As Integer
        Try
            ' Any answer other than Yes leaves everything unchanged.
            If MsgBox("¿Deseas eliminar el folio seleccionado?. Si eliges <<SI>> se conservarán los costos de las órdenes de producción involucradas en la colección", vbYesNo) = MsgBoxResult.Yes Then
                ' Val turns the folio into a bare numeric literal for the SQL, as in
                ' llenar_Prorrateo.
                Dim sFolio As String = Val(txtFolio.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                Dim sFoliosExistentes As String = ""
                For rtem As Integer = 0 To dgvProrrateo.RowCount - 1
                    ' Only detail rows go through this check. Column 0 is the production order
                    ' matched against the movement's extra text, and column 1 is the product code.
                    If dgvProrrateo.Item(2, rtem).Value <> "" Then
                        Dim itbdocumento_pr As DataTable
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            itbdocumento_pr = iCLSdevuelveDts.DevuelveDTS("CIDMOVIM01,cfolio,cestadoc01", "mgw10008 M08 inner join mgw10010 M10 on M08.CIDDOCUM01=M10.CIDDOCUM01 inner join mgw10005 M05 on M10.CIDPRODU01=M05.CIDPRODU01", "where M10.CTEXTOEX01='" & Replace(dgvProrrateo.Item(0, rtem).Value & "", "'", "''") & "' and M10.CIDDOCUM02=32 and CCODIGOP01='" & Replace(dgvProrrateo.Item(1, rtem).Value & "", "'", "''") & "'", 0).Tables(0)
                        Else
                            itbdocumento_pr = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO,cfolio,CESTADOCONTABLE", "admDocumentos M08 inner join admMovimientos M10 on M08.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO", "where M10.CTEXTOEXTRA1='" & Replace(dgvProrrateo.Item(0, rtem).Value & "", "'", "''") & "' and M10.CIDDOCUMENTODE=32 and CCODIGOPRODUCTO='" & Replace(dgvProrrateo.Item(1, rtem).Value & "", "'", "''") & "'", 0).Tables(0)
                        End If
                        ' Only the first matching movement is checked. If none matches, Rows(0)
                        ' throws and the outer Catch shows it before anything has changed. A state
                        ' other than 1 adds that document folio to the list.
                        If itbdocumento_pr.Rows(0).Item(2) <> 1 Then
                            sFoliosExistentes &= itbdocumento_pr.Rows(0).Item(1) & ControlChars.Cr
                        End If
                    End If
                Next rtem

                ' Any listed folio stops the whole delete before the SDK is started.
                If sFoliosExistentes <> "" Then
                    MsgBox("Los siguientes Folios de documentos de entrada ya se encuentran contabilizados, para realizar esta acción hay que ir a comercial y descontabilizar los folios " & sFoliosExistentes, vbInformation)
                    Exit Sub
                End If

                Dim lstproductos_reverso As New List(Of String)
                For r As Integer = 0 To dgvProrrateo.Rows.Count - 1
                    If dgvProrrateo.Item(2, r).Value <> "" Then
                        Dim bandera As Boolean = False
                        ' Builds "order,productId". The order already has its quotes doubled, so
                        ' the string drops straight into the later SQL.
                        Dim cadena_reverso As String = Replace(dgvProrrateo.Item(0, r).Value & "", "'", "''") & "," & iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", " where ccodigop01='", "where ccodigoproducto='") & Replace(dgvProrrateo.Item(1, r).Value & "", "'", "''") & "'", "I")
                        ' Several detail rows can share an order and product under different
                        ' headers. Keeping each pair once matters because the distributed amount
                        ' is summed over all of that pair's rows, and it must be subtracted only
                        ' once.
                        For i As Integer = 0 To lstproductos_reverso.Count - 1
                            If cadena_reverso = lstproductos_reverso.Item(i) Then
                                bandera = True
                                Exit For
                            End If
                        Next

                        If bandera = False Then
                            lstproductos_reverso.Add(cadena_reverso)
                        End If

                    End If
                Next r
                ' The SDK is started before the loop, and terminaSDK sits in Finally so it runs
                ' even if a query or SDK call throws.
                iclsFuncionesSDK.iniciaSDK()
                Try

                For lim As Integer = 0 To lstproductos_reverso.Count - 1
                    Dim separador As String = lstproductos_reverso.Item(lim)
                    ' Splits at the last comma because the order text may contain commas while the
                    ' numeric id cannot: "OP-1,A,57" gives "OP-1,A" and "57".
                    Dim iSeparador As Integer = separador.LastIndexOf(","c)
                    Dim cadenasep As String() = {separador.Substring(0, iSeparador), Val(separador.Substring(iSeparador + 1)).ToString(System.Globalization.CultureInfo.InvariantCulture)}
                    Dim itbmovimientos_pro As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        itbmovimientos_pro = iCLSdevuelveDts.DevuelveDTS("CIDMOVIM01", "mgw10010", "where CTEXTOEX01='" & cadenasep(0).ToString & "' and CIDDOCUM02=32 and cidprodu01=" & cadenasep(1), 5).Tables(0)
                    Else
                        itbmovimientos_pro = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO", "admMovimientos", "where CTEXTOEXTRA1='" & cadenasep(0).ToString & "' and CIDDOCUMENTODE=32 and cidproducto=" & cadenasep(1), 5).Tables(0)
                    End If

                    ' Total distribu that this folio assigned to the pair, across all of its rows.
                    Dim sumadistrib As String = CDbl(iCLSdevuelveDts.DevuelveValor("sum(distribu)", "tblDistribucion", "where folio=" & sFolio & " and Ordenpro='" & cadenasep(0).ToString & "' and idprodu01=" & cadenasep(1), ""))
                    For idrevrso As Integer = 0 To itbmovimientos_pro.Rows.Count - 1
                        ' The current CIMPRESO is read before being cleared, so the same value can
                        ' be written back after the cost change.
                        Dim impreso As String = iCLSdevuelveDts.DevuelveValor("CIMPRESO", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10008", "admDocumentos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CIDDOCUM01=(select CIDDOCUM01 from mgw10010 where CIDMOVIM01=", "where CIDDOCUMENTO=(select CIDDOCUMENTO from admMovimientos where CIDMOVIMIENTO=") & itbmovimientos_pro.Rows(idrevrso).Item(0) & ")", "I")
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' CIMPRESO is cleared on the movement's document before the cost
                            ' change. It is set back to its earlier value afterwards, and that restore runs before
                            ' resp is checked.
                            iClsManttoTablas.operacion("update M8 set M8.CIMPRESO=0 from mgw10008 M8 INNER JOIN mgw10010 M10 ON M8.CIDDOCUM01=M10.CIDDOCUM01 where M10.CIDMOVIM01=" & itbmovimientos_pro.Rows(idrevrso).Item(0))
                        Else
                            iClsManttoTablas.operacion("update M8 set M8.CIMPRESO=0 from admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO where M10.CIDMOVIMIENTO=" & itbmovimientos_pro.Rows(idrevrso).Item(0))
                        End If
                        ' The new entry cost is the captured cost less sumadistrib; for
                        ' example 1,500 captured with 300 gives 1,200 as the new entry cost.
                        Dim costoEntrada As String = iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccostoca01", "CCOSTOCAPTURADO"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10010", "admmovimientos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidmovim01=", "WHERE cidmovimiento=") & itbmovimientos_pro.Rows(idrevrso).Item(0), "I") - sumadistrib
                        Dim mov As String = itbmovimientos_pro.Rows(idrevrso).Item(0)
                        ' Zero means success. Any other value is an SDK error code, later passed
                        ' to MensajeError.
                        resp = SDK_ADMW.fModificaCostoEntrada(mov, costoEntrada)

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            iClsManttoTablas.operacion("update M8 set M8.CIMPRESO=" & impreso & " from mgw10008 M8 INNER JOIN mgw10010 M10 ON M8.CIDDOCUM01=M10.CIDDOCUM01 where M10.CIDMOVIM01=" & mov)
                        Else
                            iClsManttoTablas.operacion("update M8 set M8.CIMPRESO=" & impreso & " from admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO where M10.CIDMOVIMIENTO=" & mov)
                        End If

                        ' This stops the remaining movements of this pair; the check after this
                        ' loop stops the later pairs.
                        If resp <> 0 Then
                            Exit For
                        End If
                    Next
                    ' resp is shared across pairs, so after a failure the SDK is released. Changes
                    ' already made to earlier movements remain, and the folio's rows are kept.
                    If resp <> 0 Then
                        Exit For
                    End If
                Next lim
                Finally
                    iclsFuncionesSDK.terminaSDK()
                End Try

                ' If no pairs or movements were processed, resp is still 0 and the deletion goes
                ' ahead.
                If resp = 0 Then
                    ' The idmovcosto values are read before tblDistribucion is deleted, because
                    ' that deletion removes the only link to them. Null ids are skipped.
                    Dim itbmovcostos As DataTable = iCLSdevuelveDts.DevuelveDTS("idmovcosto", "tblDistribucion", "where folio=" & sFolio, 0).Tables(0)
                    For lim1 As Integer = 0 To itbmovcostos.Rows.Count - 1
                        If Not itbmovcostos(lim1).Item(0) Is DBNull.Value Then
                            ' Only concepto 99 entries for each linked id are removed.
                            iClsManttoTablas.operacion("DELETE FROM tblmovcostos where idmovcosto=" & itbmovcostos(lim1).Item(0) & " and concepto=99")
                        End If
                    Next
                    iClsManttoTablas.operacion("DELETE FROM tblDistribucion where folio=" & sFolio)
                    MsgBox("La transación se realizo de forma exitosa")
                    ' Clears the grid, folio and date so the deleted folio cannot be acted on
                    ' again.
                    dgvProrrateo.Rows.Clear()
                    txtFolio.Clear()
                    dtpFecha.Value = Now
                Else
                    Funciones_Globales.MensajeError(resp)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub FrmCos11_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        ' Disposes the form when its handle goes away for any reason other than an explicit
        ' Dispose already in progress.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        ' Opens the search whatever the folio box holds, unlike the click handler on the box.
        buscarFolio()
    End Sub
End Class
