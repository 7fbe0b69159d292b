' Prints production coupons for one document. The handler first checks that the grid has rows and
' that the password is right. It then loads coupon types 1, 2 and 3 with SQL that depends on the
' system type, merges them and sorts them by barcode. For each row it fills the lblCol labels on
' pnlEtiqueta according to the field names stored in tblEtiqueta, and convert_barcode draws the
' barcode into lblCol5.Image. It then copies the labels into lstEtiqueta and inserts one row into
' the OLE DB table cupon. Afterwards it raises the Impreso counter, logs each grid row and resets
' the shared print state.
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Drawing
Imports System.Security.Cryptography
Imports iTextSharp.text.pdf
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every failure inside, including bad input, SQL errors and file access errors, reaches the
    ''' Catch at the end and is shown as a message box; nothing is retried.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Try

            Dim dtCampos, dtDatos, dtDatosMin, dtDatosPro As New DataTable
            ' The layout row for coupon type 1 is loaded first. It drives the panel size and field
            ' mapping until a row of another type makes the loop reload it.
            dtCampos = iClsDevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Tipo = 1").Tables(0)

            pnlEtiqueta.Width = dtCampos(0).Item("Ancho")
            pnlEtiqueta.Height = dtCampos(0).Item("Alto")
            ' Called after each change of pnlEtiqueta size; the loop repeats this same pair of
            ' steps whenever the layout changes.
            resize_control(pnlEtiqueta)

            Dim vExiste As Boolean
            ' An empty grid counts as "no valid production order selected", and the message at the
            ' end of the handler is shown instead.
            vExiste = (DgvCupones).Rows.Count > 0


            If vExiste Then
                Dim vClaveUsuario As Boolean
                ' The typed password must equal claveUser exactly; otherwise the field is cleared
                ' and refocused below.
                vClaveUsuario = txtPwd.Text = claveUser
                If vClaveUsuario = True Then
                    ' CInt normalises the typed id, so " 0042 " becomes "42"; non-numeric text
                    ' throws here and ends in the message box. The result is concatenated into
                    ' every WHERE clause below.
                    Dim sIdDocto As String = CInt(TxtIdDocto.Text.Trim).ToString
                    ' The two branches return the same column names and order. They differ only in
                    ' SQL dialect (IIF versus CASE), the product table joined, and the date
                    ' format.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' orden_de_produccion is built as orden+folio, then "->", then tipodoc,
                        ' with "_" and seriedoc appended only when seriedoc is not empty. For
                        ' example, orden 5, folio "A1", tipodoc "OP" and seriedoc "B" give
                        ' "5A1->OP_B"; LTRIM removes the padding that STR adds.
                        dtDatos = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 1").Tables(0)
                        '2da etiqueta
                        dtDatosMin = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, ci.codigo as codigo_min_imp, ci.nombre as nombre_min_imp, c.Min_CI as duracion, d.nombre as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblConceptos_Improductivos ci on c.Id_ConImp = ci.id inner join tblDepartamentos d on ci.id_depto = d.id inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 2").Tables(0)
                        '3ra etiqueta
                        dtDatosPro = iClsDevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOP01 as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, c.Fecha_crea as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join mgw10005 pr on c.Id_prod = pr.CIDPRODU01 left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 3").Tables(0)
                    Else
                        ' This CASE also treats a NULL seriedoc as empty. CONVERT style 120 cut to
                        ' varchar(10) turns the date into "yyyy-mm-dd" text, which lblCol3 later
                        ' parses back into a Date.
                        dtDatos = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 1").Tables(0)
                        '2da etiqueta
                        dtDatosMin = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, ci.codigo as codigo_min_imp, ci.nombre as nombre_min_imp, c.Min_CI as duracion, d.nombre as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblConceptos_Improductivos ci on c.Id_ConImp = ci.id inner join tblDepartamentos d on ci.id_depto = d.id inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 2").Tables(0)
                        '3ra etiqueta
                        dtDatosPro = iClsDevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as orden_de_produccion, c.cod_barra as codigo_de_barras, pr.CCODIGOPRODUCTO as codigo_del_producto, a.codactiv as codigo_actividad, rtrim(ltrim(a.nomactiv)) as nombre_actividad, c.num_piezas as piezas, c.num_bulto as bultos, CONVERT(varchar(10),c.Fecha_crea, 120) as fecha, '' as codigo_min_imp, '' as nombre_min_imp, 0 as duracion, '' as depto_responsable, p.clave as proceso, e.Tipo as id_tipo_cupon, e.Abrevia as tipo_de_cupon",
                                                         "tblCupones c inner join tblActividades a on c.id_act = a.idactivid inner join procesos p on c.id_proceso = p.id_pross inner join planea_produccion pp on c.Id_docto = pp.ident inner join admProductos pr on c.Id_prod = pr.CIDPRODUCTO left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                                                         "Where c.id_docto = " + sIdDocto + " and c.estatus = 1 and c.Tipo_cupon = 3").Tables(0)
                    End If
                    ' Types 1 and 3 return '' and 0 placeholders for the unproductive-concept
                    ' columns, so all three tables share one column set and Merge lines them up by
                    ' name. Type-2 coupons appear only when their concept and department exist,
                    ' because of the inner joins.
                    dtDatos.Merge(dtDatosMin)
                    dtDatos.Merge(dtDatosPro)
                    dtDatos.DefaultView.Sort = "codigo_de_barras asc"
                    ' ToTable materialises the sorted view, so the row index ped below walks the
                    ' coupons in barcode order, not grouped by type.
                    dtDatos = dtDatos.DefaultView.ToTable()

                    ' Returned as text. A max of 0 gives "1", which is logged as a first printing;
                    ' 1 or more gives 2 or more, which is logged as a reprint.
                    Dim sImpreso As String = iClsDevuelveDts.DevuelveValor("max(impreso) + 1", "tblCupones", "where Id_docto = " + sIdDocto, "S")

                    lstEtiqueta.Clear()


                    Dim cnx As New OleDb.OleDbConnection
                    cnx = New OleDb.OleDbConnection("Provider=VFPOLEDB.1;Data Source=\\tsclient\C\cuponprod;mode=share deny Read;BackGroudFetch=Yes")


                    cnx.Open()
                    Try
                    ' The cupon table is emptied at the start of each run, so afterwards it holds
                    ' only this document's coupons.
                    Dim cmd9 As New OleDb.OleDbCommand("delete from cupon", cnx)
                    cmd9.ExecuteNonQuery()

                    Dim ped, pedidos As Integer
                    ' With no rows the upper bound is -1 and the loop body never runs.
                    pedidos = dtDatos.Rows.Count - 1
                    For ped = 0 To pedidos
                        ' Reset for every coupon. If the layout maps no field to "codigo de
                        ' barras", convert_barcode receives 0.
                        Dim codBarras = 0.0
                        Dim vTipoCupon As Boolean
                        ' Because rows are sorted by barcode, types can interleave, and the layout
                        ' may be reloaded several times in one run.
                        vTipoCupon = dtCampos(0).Item("Tipo") <> dtDatos(ped).Item("id_tipo_cupon")
                        If vTipoCupon = True Then
                            dtCampos = iClsDevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Tipo = " & dtDatos(ped).Item("id_tipo_cupon")).Tables(0)
                            pnlEtiqueta.Width = dtCampos(0).Item("Ancho")
                            pnlEtiqueta.Height = dtCampos(0).Item("Alto")

                            resize_control(pnlEtiqueta)
                        End If
                        ' These defaults go into the bulto and piezas columns of the insert when
                        ' the layout maps no "bultos" or "piezas" field.
                        Dim vbTikets As Integer = 7
                        Dim vbboxes As Integer = 1
                        ' The last five columns of tblEtiqueta are not treated as field names.
                        ' With 16 columns, iCol runs from 0 to 10, and column iCol drives label
                        ' lblCol + iCol.
                        For iCol = 0 To dtCampos.Columns.Count - 6
                            Dim ctrl As Label
                            ' The search is recursive through the panel's child containers.
                            ' Layouts with fewer labels simply have no control for the higher
                            ' indexes.
                            ctrl = pnlEtiqueta.Controls.Find("lblCol" & iCol, True).FirstOrDefault
                            Dim vExiste2 As Boolean = IsNothing(ctrl) = True 'esto es para las etiquetas que sólo tienen 11 columnas
                            If vExiste2 = False Then
                                ' The layout cell holds the name of the data column to show. After
                                ' re-encoding and lowercasing, it must equal that column name with
                                ' underscores turned into spaces, for example "codigo de barras".
                                Dim enviarbyte() As Byte = System.Text.Encoding.GetEncoding("ISO-8859-8").GetBytes(dtCampos(0).Item(iCol).ToString.Trim())
                                Dim campos As String
                                campos = System.Text.Encoding.UTF8.GetString(enviarbyte).ToLower()
                                Dim sCol As Integer = 0

                                ' Linear search for the position of the matching data column. An
                                ' empty field name stops at index 0. If nothing matches, sCol ends
                                ' equal to the column count, one past the last index.
                                For Each column As DataColumn In dtDatos.Columns
                                    Dim vNomCol As String = column.ColumnName.Trim.ToLower
                                    vNomCol = vNomCol.Replace("_", " ")
                                    If campos.Equals(vNomCol) Or campos = "" Then
                                        Exit For
                                    End If
                                    sCol += 1
                                Next

                                ' The barcode value is captured in the same iteration before the
                                ' lblCol5 test, so a layout that maps the barcode to lblCol5 gets
                                ' the current row's code.
                                If campos = "codigo de barras" Then
                                    codBarras = dtDatos(ped).Item(sCol)
                                End If

                                Dim vExisteTxt As Boolean
                                vExisteTxt = ctrl.Name = "lblCol5"
                                ' lblCol5 is always rendered as a barcode image, whatever field it
                                ' maps to, using the codBarras value held at that point.
                                If vExisteTxt = True Then
                                    convert_barcode(codBarras)
                                Else
                                    Dim vVacia As Boolean
                                    vVacia = campos = ""
                                    If vVacia Then
                                        ctrl.Text = ""
                                    Else
                                        Dim vBultos As Boolean
                                        vBultos = campos = "bultos"
                                        If vBultos Then
                                            ' Besides the label text, the bundle number is kept
                                            ' for the bulto column of the cupon insert.
                                            ctrl.Text = "Bulto: " & dtDatos(ped).Item(sCol).ToString.Trim
                                            vbTikets = dtDatos(ped).Item(sCol)
                                        Else
                                            Dim vPzas As Boolean
                                            vPzas = campos = "piezas"
                                            If vPzas = True Then
                                                ctrl.Text = "Pzas : " & dtDatos(ped).Item(sCol).ToString.Trim
                                                ' The piece count is kept in vbboxes, which is
                                                ' written to the piezas column.
                                                vbboxes = dtDatos(ped).Item(sCol)
                                            Else
                                                Dim vMin As Boolean
                                                vMin = campos = "duracion"
                                                If vMin Then
                                                    ctrl.Text = "Min : " & dtDatos(ped).Item(sCol).ToString.Trim
                                                Else
                                                    ctrl.Text = dtDatos(ped).Item(sCol).ToString.Trim
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        ' The label texts and the lblCol5 image reference are copied after all
                        ' fields are filled. Each call to convert_barcode assigns a new Bitmap, so
                        ' each entry keeps its own image.
                        Dim x As New strEtiqueta
                        x.sLbl01 = lblCol1.Text
                        x.sLbl02 = lblCol2.Text
                        x.sLbl03 = lblCol3.Text
                        x.sLbl04 = lblCol4.Text
                        x.bLbl05 = lblCol5.Image
                        x.sLbl06 = lblCol6.Text
                        x.sLbl07 = lblCol7.Text
                        x.sLbl08 = lblCol8.Text
                        x.sLbl09 = lblCol9.Text
                        x.sLbl10 = lblCol10.Text
                        x.sLbl11 = lblCol11.Text

                        lstEtiqueta.Add(x)

                        ' This conversion relies on the layout putting the date in lblCol3. Text
                        ' that is not a date throws here and aborts the remaining inserts.
                        Dim fechavbpaq As Date = lblCol3.Text
                        ' OLE DB binds "?" placeholders by position, not by name, so the Add calls
                        ' below must stay in this order. N3, N8, N9 and N10 are fixed literals.
                        Dim sSqlCupon As String = "INSERT INTO cupon (TIKET,Qm,N3,N_operacio,descripcio,bulto,piezas,N8,N9,N10,Fecha,Modelo) VALUES(?,?,'VISTAS',?,?,?,?,0,'N.E.',0,?,?)"
                        Dim cmd11 As New OleDb.OleDbCommand(sSqlCupon, cnx)
                        ' Parsed with the invariant culture and float style, so "1234.0" becomes
                        ' 1234 on any regional setting.
                        cmd11.Parameters.Add("TIKET", OleDb.OleDbType.Decimal).Value = Decimal.Parse(lblCol2.Text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
                        cmd11.Parameters.Add("Qm", OleDb.OleDbType.VarChar).Value = lblCol1.Text
                        cmd11.Parameters.Add("N_operacio", OleDb.OleDbType.VarChar).Value = lblCol6.Text
                        cmd11.Parameters.Add("descripcio", OleDb.OleDbType.VarChar).Value = lblCol7.Text
                        cmd11.Parameters.Add("bulto", OleDb.OleDbType.Integer).Value = vbTikets
                        cmd11.Parameters.Add("piezas", OleDb.OleDbType.Integer).Value = vbboxes
                        cmd11.Parameters.Add("Fecha", OleDb.OleDbType.DBDate).Value = fechavbpaq.Date
                        cmd11.Parameters.Add("Modelo", OleDb.OleDbType.VarChar).Value = lblCol8.Text
                        cmd11.ExecuteNonQuery()

                    Next
                    Finally
                        ' The connection is closed even when an insert throws; that exception
                        ' still propagates to the outer Catch, and the Impreso update is skipped.
                        cnx.Close()
                    End Try

                    MsgBox("El proceso concluyo de froma correcta!!!")

                    ' All active coupons of the document receive the same new print count, which
                    ' becomes the next run's max.
                    IClsManttoTablas.operacion("update tblCupones set Impreso = " + sImpreso + " where Id_docto = " + sIdDocto + " and Estatus = 1")
                    Dim impresion As String = ""
                    If CDbl(sImpreso) > 1 Then
                        impresion = "REIMPRESIÓN DE CUPÓN"
                    Else
                        impresion = "IMPRESIÓN DE CUPÓN"
                    End If
                    ' One log entry is written per grid row, not per printed coupon, using the ids
                    ' and barcode held in the grid columns.
                    For i = 0 To DgvCupones.Rows.Count - 1
                        Generar_Bitacora(TxtIdDocto.Text.Trim, TxtFolio.Text.Trim, IdUser, DgvCupones.Item("id_act", i).Value, DgvCupones.Item("cod_barra", i).Value, DgvCupones.Item("id_cupon", i).Value, impresion, DgvCupones.Item("id_proceso", i).Value, DgvCupones.Item("id_conimp", i).Value)
                    Next
                    llenar_grid()

                    ' Shared print state is reset so that the next run starts with empty lists and
                    ' page 0 and image 1 counters.
                    MyBitmaps.Clear()
                    lstEtiqueta.Clear()
                    mPageNumber = 0
                    imgNumber = 1

                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 4)
                    txtPwd.Text = ""
                    txtPwd.Focus()
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Code 128 image of the given number and puts it on lblCol5; the only call site
    ''' ignores the return value.
    ''' </summary>
    Private Function convert_barcode(ByVal codigo As Double) As Double

        Try
            Dim codigo39 As New Barcode128

            codigo39.BarHeight = 50
            ' The Double is implicitly converted to text, so 1234 becomes "1234".
            codigo39.Code = codigo
            codigo39.GenerateChecksum = True
            codigo39.CodeType = iTextSharp.text.pdf.Barcode128.CODE128
            Dim imgCodigo As System.Drawing.Image = codigo39.CreateDrawingImage(Color.Black, Color.White)
            ' The Bitmap constructor copies the pixels, so the source image can be disposed right
            ' away.
            Dim bm As New Bitmap(imgCodigo)
            imgCodigo.Dispose()
            Dim newImage As Image = New Bitmap(bm.Width, bm.Height)
            Dim graphic As Graphics
            graphic = Graphics.FromImage(newImage)

            graphic.FillRectangle(Brushes.White, 0, 0, bm.Width, bm.Height)
            ' The copy is drawn 35 px left and 10 px down on a canvas of the same size. The left
            ' 35 px and bottom 10 px of the original are cut off, and the top 10 px stay white.
            graphic.DrawImage(bm, -35, 10)
            lblCol5.Text = ""
            lblCol5.ImageAlign = ContentAlignment.MiddleLeft
            ' The label keeps newImage, so only the Graphics object and the intermediate bitmap
            ' are disposed here.
            lblCol5.Image = newImage
            graphic.Dispose()
            bm.Dispose()

        Catch ex As Exception
            ' If image creation fails, lblCol5 keeps whatever image it already had, and that image
            ' is what the snapshot copies.
            MessageBox.Show(ex.Message)
        End Try
    End Function

End Class
