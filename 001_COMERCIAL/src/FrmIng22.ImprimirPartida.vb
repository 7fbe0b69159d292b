' Prints the coupons selected in the grid: it collects their barcodes and coupon types, reads
' every matching active coupon, and writes one row per coupon into the external cupon table. A
' coupon's fields are placed into the panel's lblCol labels according to a layout row from
' tblEtiqueta. Each filled label set is also saved into lstEtiqueta. After the writes succeed,
' each selected coupon's Impreso counter is raised and a log entry is recorded. Finally the grid
' is refilled and the shared label list and page counters are reset.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only with a selection and the right password, and only after the user confirms. Any
    ''' exception ends the handler in the Catch at the bottom.
    ''' </summary>
    Private Sub btnImprimirPartida_Click(sender As Object, e As EventArgs) Handles btnImprimirPartida.Click
        Dim cod_barras As String = ""
        Dim id_tipo_cupon As String = ""
        Dim arrBytDatDec() As Byte
        Dim dtDatos As New DataTable
        Dim dtOperaciones As New DataTable
        Dim dtMinutosImproductivos As New DataTable
        Dim dtTblEtiqueta As New DataTable
        Dim ColCodBarras As Double
        Dim columna As Integer
        Try
            ' Checks selected cells, not rows, so selecting a single cell in a row is enough to
            ' include that row.
            If DgvCupones.SelectedCells.Count() > 0 Then
                ' The password typed in txtPwd must match claveUser exactly. Otherwise nothing is
                ' queried or written.
                If (txtPwd.Text = claveUser) Then
                    If MsgBox("Deseas imprimir los cupones seleccionados", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' A row with several selected cells adds its barcode once per cell. The
                        ' SQL IN lists built from these strings return each coupon once
                        ' regardless.
                        For i As Integer = 0 To DgvCupones.SelectedCells.Count - 1 Step +1
                            Dim Iact = DgvCupones.SelectedCells(i).RowIndex
                            Dim idact As Integer
                            ' Iact is turned into a string and then assigned to an Integer through
                            ' implicit conversion, giving the same row index back.
                            idact = Iact.ToString()
                            ' Each value is followed by a comma, and the last comma is cut off
                            ' below. For example, barcodes 101 and 102 build "101,102," and then
                            ' become "101,102".
                            cod_barras &= ValorNumerico(DgvCupones.Rows(idact).Cells("cod_barra").Value) & ","
                            id_tipo_cupon &= ValorNumerico(DgvCupones.Rows(idact).Cells("id_cupon").Value) & ","
                        Next
                        ' LastIndexOf always finds a comma here, because the loop ran at least
                        ' once for the non-empty selection.
                        cod_barras = cod_barras.Substring(0, cod_barras.LastIndexOf(","))
                        id_tipo_cupon = id_tipo_cupon.Substring(0, id_tipo_cupon.LastIndexOf(","))
                        ' Loads every layout row for the selected coupon types, ordered by Tipo.
                        ' Row 0 sets the starting panel size, and its Tipo is compared against
                        ' each coupon below.
                        dtTblEtiqueta = iClsDevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Tipo in ( " & id_tipo_cupon & " ) order by Tipo", 0).Tables(0)
                        pnlEtiqueta.Width = dtTblEtiqueta(0).Item("Ancho")
                        pnlEtiqueta.Height = dtTblEtiqueta(0).Item("Alto")

                        resize_control(pnlEtiqueta)
                        ' Both branches run the same three queries with the same 15 column aliases
                        ' in the same order, so the three tables can be merged. The first branch
                        ' uses IIF, mgw10005 and a raw Fecha_crea. The second uses CASE with a
                        ' NULL check, admProductos, and Fecha_crea converted to yyyy-mm-dd text
                        ' with style 120.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' orden_de_produccion joins order number and folio, then "->" and the
                            ' document type, then "_" and the series when one exists. For example,
                            ' orden 5, folio A, tipodoc OP, with an empty series gives "5A->OP";
                            ' with series B it gives "5A->OP_B". STR pads the number with leading
                            ' spaces, which LTRIM removes.
                            dtDatos = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 1", 0).Tables(0)
                            ' Type 2 coupons carry an unproductive concept, department and Min_CI
                            ' duration. Because these tables are inner-joined, a type 2 coupon
                            ' with no matching concept or department is left out. Types 1 and 3
                            ' fill these columns with empty text and 0.
                            dtMinutosImproductivos = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, ci.codigo as codigo_min_imp, ci.nombre as nombre_min_imp, c.Min_CI as duracion, d.nombre as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblConceptos_Improductivos ci on c.Id_ConImp = ci.id inner join tblDepartamentos d on ci.id_depto = d.id inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 2", 0).Tables(0)
                            dtOperaciones = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 3", 0).Tables(0)
                        Else
                            dtDatos = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 1", 0).Tables(0)
                            dtMinutosImproductivos = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, ci.codigo as codigo_min_imp, ci.nombre as nombre_min_imp, c.Min_CI as duracion, d.nombre as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblConceptos_Improductivos ci on c.Id_ConImp = ci.id inner join tblDepartamentos d on ci.id_depto = d.id inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 2", 0).Tables(0)
                            dtOperaciones = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                                   "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                                   "Where c.Cod_barra in ( " & cod_barras & ") and c.estatus = 1 and c.Tipo_cupon = 3", 0).Tables(0)
                        End If

                        ' Merge adds the rows of the other two tables to dtDatos by matching
                        ' column names. This works because all three queries produce the same
                        ' aliases.
                        dtDatos.Merge(dtMinutosImproductivos)
                        dtDatos.Merge(dtOperaciones)
                        ' The loop below reads the sorted copy, so coupons go out in barcode order.
                        dtDatos.DefaultView.Sort = "codigo_de_barras asc"
                        dtDatos = dtDatos.DefaultView.ToTable()

                        Dim cnxn As New OleDbConnection
                        ' The connection is opened before the Try. The Finally block closes it
                        ' whether the writes succeed or fail.
                        cnxn = New OleDbConnection("Provider=VFPOLEDB.1;Data Source=\\tsclient\C\cuponprod;mode=share deny Read;BackGroudFetch=Yes")
                        cnxn.Open()
                        Try

                        Dim objCommand As OleDbCommand
                        ' Empties cupon first, so it holds only the coupons from this run.
                        objCommand = New OleDbCommand("delete from cupon", cnxn)
                        objCommand.ExecuteNonQuery()
                        For i As Integer = 0 To dtDatos.Rows.Count - 1 Step +1
                            ' Reset for each coupon. If this coupon's layout has no barcode
                            ' caption, or the caption sits after column 5, the barcode image is
                            ' built from 0.
                            ColCodBarras = 0
                            ' The barcode sort can mix coupon types. The layout and panel size are
                            ' reloaded each time a coupon's type differs from the Tipo in row 0 of
                            ' the layout currently loaded.
                            If dtTblEtiqueta(0).Item("Tipo") <> dtDatos.Rows(i).Item("id_tipo_cupon") Then
                                dtTblEtiqueta = iClsDevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Tipo = " & ValorNumerico(dtDatos.Rows(i).Item("id_tipo_cupon")), 0).Tables(0)
                                pnlEtiqueta.Width = dtTblEtiqueta(0).Item("Ancho")
                                pnlEtiqueta.Height = dtTblEtiqueta(0).Item("Alto")

                                resize_control(pnlEtiqueta)
                            End If
                            ' columna2 holds bultos and columna holds piezas for the INSERT. Both
                            ' start at 0 for each coupon, so a layout without those captions
                            ' writes 0.
                            Dim columna2 As Integer = 0
                            columna = 0
                            ' Layout column j (from 1 up, skipping column 0) feeds the label named
                            ' lblColj, searched for anywhere inside the panel. Columns with no
                            ' matching label are skipped.
                            For j As Integer = 1 To dtTblEtiqueta.Columns.Count - 1 Step +1
                                Dim lbltemp As Label = pnlEtiqueta.Controls.Find("lblCol" & j, True).FirstOrDefault()
                                If Not IsNothing(lbltemp) Then
                                    ' The caption comes from row index 1 of the layout table,
                                    ' column j, trimmed. It is turned into ISO-8859-8 bytes, read
                                    ' back as UTF-8, and lowercased so it can be compared with the
                                    ' column names below.
                                    arrBytDatDec = Encoding.GetEncoding("ISO-8859-8").GetBytes(dtTblEtiqueta(1).Item(j).ToString().Trim)
                                    Dim ValorEtiqueta As String = Encoding.UTF8.GetString(arrBytDatDec).ToLower()
                                    Dim item As Integer = 0
                                    ' Finds the dtDatos column whose lowercased name, with
                                    ' underscores read as spaces, equals the caption. For example,
                                    ' "Codigo de barras" matches codigo_de_barras at index 1. An
                                    ' empty caption stops the search at index 0.
                                    For Each row As DataColumn In dtDatos.Columns
                                        Dim fn As String = row.ColumnName.Trim.ToLower()
                                        fn = fn.Replace("_", " ")
                                        If ValorEtiqueta.Equals(fn) Or ValorEtiqueta = "" Then
                                            Exit For
                                        End If
                                        item += 1
                                    Next
                                    If ValorEtiqueta = "codigo de barras" Then
                                        ColCodBarras = dtDatos.Rows(i).Item(item)
                                    End If
                                    ' lblCol5 always receives the barcode image from ColCodBarras,
                                    ' whatever its own caption says. This is why the barcode
                                    ' caption has to appear in an earlier column.
                                    If lbltemp.Name = "lblCol5" Then
                                        convert_barcode(ColCodBarras)
                                    ElseIf ValorEtiqueta = "" Then
                                        lbltemp.Text = ""
                                    ElseIf ValorEtiqueta = "bultos" Then
                                        ' The label shows a "Bulto: " prefix, while the raw value
                                        ' is kept for the bulto field in the INSERT. Piezas below
                                        ' follows the same pattern.
                                        lbltemp.Text = "Bulto: " & dtDatos.Rows(i).Item(item).ToString.Trim
                                        columna2 = dtDatos.Rows(i).Item(item)
                                    ElseIf ValorEtiqueta = "piezas" Then
                                        lbltemp.Text = "Pzas : " & dtDatos.Rows(i).Item(item).ToString.Trim
                                        columna = dtDatos.Rows(i).Item(item)
                                    ElseIf ValorEtiqueta = "duracion" Then
                                        lbltemp.Text = "Min : " & dtDatos.Rows(i).Item(item).ToString.Trim
                                    Else
                                        lbltemp.Text = dtDatos.Rows(i).Item(item).ToString.Trim
                                    End If
                                End If
                            Next
                            ' Records the texts of all label columns and the lblCol5 image for
                            ' this coupon in lstEtiqueta. The list is cleared at the end of the
                            ' handler.
                            Dim DataEtiqueta As New strEtiqueta
                            DataEtiqueta.sLbl01 = lblCol1.Text
                            DataEtiqueta.sLbl02 = lblCol2.Text
                            DataEtiqueta.sLbl03 = lblCol3.Text
                            DataEtiqueta.sLbl04 = lblCol4.Text
                            DataEtiqueta.bLbl05 = lblCol5.Image
                            DataEtiqueta.sLbl06 = lblCol6.Text
                            DataEtiqueta.sLbl07 = lblCol7.Text
                            DataEtiqueta.sLbl08 = lblCol8.Text
                            DataEtiqueta.sLbl09 = lblCol9.Text
                            DataEtiqueta.sLbl10 = lblCol10.Text
                            DataEtiqueta.sLbl11 = lblCol11.Text

                            lstEtiqueta.Add(DataEtiqueta)
                            ' lblCol3 is converted to a Date implicitly, using the current
                            ' culture. The layout must therefore place a date-shaped value in
                            ' column 3, or the conversion throws.
                            Dim fechaApertura As Date = lblCol3.Text
                            ' N3, N8, N9 and N10 are fixed values, and bulto and piezas are
                            ' written inline. The date is written with the provider's strict
                            ' {^yyyy/MM/dd} literal. The remaining ? placeholders are positional.
                            Dim insert As String = "INSERT INTO cupon (TIKET,Qm,N3,N_operacio,descripcio,bulto,piezas,N8,N9,N10,Fecha,Modelo) VALUES(" +
                            "?,?,'VISTAS',?,?," & columna2 & "," & columna & ",0,'N.E.',0,{^" + fechaApertura.ToString("yyyy/MM/dd") + "},?" +
                            ")"
                            objCommand = New OleDbCommand(insert, cnxn)
                            ' The parameters must be added in placeholder order: TIKET, Qm,
                            ' N_operacio, descripcio, Modelo. TIKET requires lblCol2 to hold text
                            ' that parses as a decimal.
                            objCommand.Parameters.AddWithValue("?", Convert.ToDecimal(lblCol2.Text.Trim()))
                            objCommand.Parameters.AddWithValue("?", lblCol1.Text)
                            objCommand.Parameters.AddWithValue("?", lblCol6.Text)
                            objCommand.Parameters.AddWithValue("?", lblCol7.Text)
                            objCommand.Parameters.AddWithValue("?", lblCol8.Text)
                            objCommand.ExecuteNonQuery()
                        Next
                        Finally
                            ' If any write fails, the exception passes through here to the outer
                            ' Catch. The success message, the Impreso updates and the resets below
                            ' are then skipped.
                            cnxn.Close()
                        End Try

                        MsgBox("El proceso concluyo de froma correcta!!!", MsgBoxStyle.OkOnly)

                        '--ACTUALIZACION DE EL COUNT DE impreso EN TBLCUPONES
                        ' Unlike the collection loop, each selected row is handled once.
                        For Each idActTemp As Integer In FilasSeleccionadas()
                            '--new calc impreso
                            Dim tcImpreso As String = iClsDevuelveDts.DevuelveValor("max(impreso) + 1", "tblCupones", "where Cod_barra = " & ValorNumerico(DgvCupones.Item("cod_barra", idActTemp).Value) & " and Estatus = 1", "S")
                            ' tcImpreso is one more than the highest Impreso among the active rows
                            ' with this barcode. Every one of those rows is set to that value.
                            IClsManttoTablas.operacion("update tblCupones set Impreso = " & ValorNumerico(tcImpreso) & " where cod_barra = " & ValorNumerico(DgvCupones.Item("cod_barra", idActTemp).Value) & " and Estatus = 1")
                            '--new Bitacora
                            Dim Accion As String = ""
                            ' The string tcImpreso is compared as a number. For example, a highest
                            ' count of 0 gives 1 and "IMPRESIÓN DE CUPÓN", while a highest count
                            ' of 1 gives 2 and "REIMPRESIÓN DE CUPÓN".
                            If tcImpreso > 1 Then
                                Accion = "REIMPRESIÓN DE CUPÓN"
                            Else
                                Accion = "IMPRESIÓN DE CUPÓN"
                            End If
                            ' Logs the document id, folio, user and the row's activity, barcode,
                            ' coupon type, process and unproductive concept, along with the chosen
                            ' action.
                            Generar_Bitacora(CInt(TxtIdDocto.Text.Trim), TxtFolio.Text.Trim, IdUser, DgvCupones.Item("id_act", idActTemp).Value, DgvCupones.Item("cod_barra", idActTemp).Value, DgvCupones.Item("id_cupon", idActTemp).Value, Accion, DgvCupones.Item("id_proceso", idActTemp).Value, DgvCupones.Item("id_conimp", idActTemp).Value)
                        Next
                        ' Refills the grid after the counters change, so the selection indexes
                        ' used above are no longer valid after this call.
                        llenar_grid()
                        ' Clears the collected labels and the mPageNumber and imgNumber counters,
                        ' so the next print run starts from zero.
                        lstEtiqueta.Clear()
                        mPageNumber = 0
                        imgNumber = 0

                    End If
                Else
                    ' On a wrong password the field is cleared and focused so the user can retype
                    ' it. Nothing has been queried or written at this point.
                    Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 7)
                    txtPwd.Text = ""
                    txtPwd.Focus()
                End If
            Else
                ' Shown when no grid cell is selected.
                Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 1)
            End If

        Catch ex As Exception
            ' The cupon table is written before any Impreso update. A failure during the writes
            ' therefore leaves the print counters and log unchanged.
            MessageBox.Show(ex.Message)
        End Try
    End Sub



End Class
