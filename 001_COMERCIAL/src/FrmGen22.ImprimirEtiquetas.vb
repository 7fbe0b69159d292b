' Builds a printable coupon report for the operation folio typed in txtFolio. Each coupon row is
' written into a template of labels according to captions stored in tblEtiqueta, then copied into
' one of three label slots. Every three slots, the content panel is drawn to a bitmap and stored
' as a dttImagen row. The first coupon's production order then selects the warehouse rows for
' dttReportes, the customer name and RFC, and optional characteristic text, which go to
' FrmReportes02 with the images. limpiaPanel runs before filling and after each snapshot, so each
' page starts with blank slots.
Imports Microsoft.VisualBasic.FileIO
Imports COMERCIAL.DtsReportes
Imports System.Drawing.Imaging

Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure below ends in the Catch, which only shows the exception message; this includes
    ''' an out-of-range row or column index and a failed cast. Tables already filled in dtsR are
    ''' then dropped with it.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Dim barcode As Image
            Dim dtsR As DtsReportes = New DtsReportes()
            Dim dtsInfo As DataTable
            Dim dtsFte As DataTable = New DataTable
            Dim bCB As Byte()
            Dim iRow As Integer = 0
            limpiaPanel()
            ' Only row 0 of the template is read. Column iCol holds the caption that decides what
            ' label lblCol{iCol} shows, and an empty caption blanks that label.
            dtsFte = iCLSdevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Id = 1", 40).Tables(0)

            Dim dtsAlmacen As DataTable
            Dim cCliente As String
            Dim caract As DataTable

            ' Both branches fetch the same twelve columns for the folio, and Val turns non-numeric
            ' text into 0. Only the second branch aliases them. The matching below compares
            ' captions with column names after turning underscores into spaces, so
            ' "Codigo_de_barras" matches the caption "Codigo de barras". In both branches column 6
            ' holds the production order key and column 8 holds minactiv, and later code reads
            ' them by position.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsInfo = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,IIF(seriedoc='', allTRIM(STR(PP.orden)) + allTRIM(PP.folio) + '->' + PP.tipodoc,allTRIM(STR(PP.orden)) + allTRIM(PP.folio) + '->' + allTRIM(PP.tipodoc)+'_'+allTRIM(seriedoc)) as Ord_prod,Fecha_crea,minactiv,id,horacap,cancela", "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblcapturaoper on tblcupones.id=tblcapturaoper.cupones", "where tblcapturaoper.folio=" & CLng(Val(Me.txtFolio.Text)), 80).Tables(0)
            Else
                dtsInfo = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO as Codigo_del_producto,codactiv as Codigo_actividad,nomactiv as Nombre_actividad,Num_piezas as Piezas,Num_bulto as Bultos,Cod_barra as Codigo_de_barras,CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as Orden_de_produccion,Fecha_crea as Fecha,minactiv,id,horacap,cancela", "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblcapturaoper on tblcupones.id=tblcapturaoper.cupones", "where tblcapturaoper.folio=" & CLng(Val(Me.txtFolio.Text)), 59).Tables(0)
            End If

            Dim cB As String
            Dim iCol As Integer
            Dim art As Double

            'Pre-carga y recorre cada renglón del Datatable
            For iRowA As Integer = 0 To (dtsInfo.Rows.Count - 1)
                ' art is reset for each coupon. lblCol5 gets this coupon's barcode value only when
                ' the "Codigo de barras" caption sits in template column 5 or earlier; if it sits
                ' in column 7, convert_barcode is called with 0.
                art = 0
                For iCol = 0 To dtsFte.Columns.Count - 1
                    ' Find searches pnlEti0 and its children, and template columns with no
                    ' matching lblCol label are skipped.
                    Dim oP1 As Label = DirectCast(pnlEti0.Controls.Find("lblCol" & iCol, True).FirstOrDefault, Label)

                    If IsNothing(oP1) = False Then
                        ' The caption is encoded with the ISO-8859-8 code page and the bytes are
                        ' read back as UTF-8. The comparison below uses this round-tripped text,
                        ' not the raw cell.
                        bCB = System.Text.Encoding.GetEncoding("ISO-8859-8").GetBytes(dtsFte.Rows(0)(iCol).ToString.Trim())
                        cB = System.Text.Encoding.UTF8.GetString(bCB)
                        ' iRowC counts columns until the first name that matches, and an empty
                        ' caption stops it at 0. When nothing matches it ends equal to the column
                        ' count, so reading that index below throws and control goes to the Catch.
                        Dim iRowC As Integer = 0
                        For Each col As DataColumn In dtsInfo.Columns
                            Dim nomCol As String = col.ColumnName.Trim
                            nomCol = nomCol.Replace("_", " ")
                            If cB.Equals(nomCol) Or cB = "" Then
                                Exit For
                            End If
                            iRowC += 1
                        Next

                        If cB = "Codigo de barras" Then
                            ' The cell is converted implicitly to Double, so a non-numeric barcode
                            ' raises an InvalidCastException.
                            art = dtsInfo.Rows(iRowA)(iRowC)
                        End If

                        ' This code sets no text on lblCol5, whatever its caption says; it calls
                        ' convert_barcode with art instead.
                        Select Case oP1.Name
                            Case "lblCol5"
                                convert_barcode(art)
                            Case Else
                                If cB = "" Then
                                    oP1.Text = ""
                                Else
                                    Select Case cB
                                        Case "Bultos"
                                            oP1.Text = "Bulto: " & dtsInfo.Rows(iRowA)(iRowC).ToString.Trim()
                                        Case "Piezas"
                                            oP1.Text = "PZAS : " & dtsInfo.Rows(iRowA)(iRowC).ToString.Trim()
                                        Case "Fecha"
                                            ' CDate parses the cell text with the current culture,
                                            ' so the label shows the machine's short date format.
                                            oP1.Text = FormatDateTime(CDate(dtsInfo.Rows(iRowA)(iRowC).ToString.Trim()), DateFormat.ShortDate)

                                        Case Else
                                            oP1.Text = dtsInfo.Rows(iRowA)(iRowC).ToString.Trim()
                                    End Select

                                End If

                        End Select
                    End If
                Next
                ' A slot index above 2 means the previous coupons filled all three slots. The
                ' content panel is captured, stored as one dttImagen row and cleared before this
                ' coupon goes into slot 0. Example: with 7 coupons, snapshots happen before
                ' coupons 3 and 6 (zero-based), and the last coupon is flushed after the loop,
                ' giving 3 images.
                If iRow > 2 Then
                    Dim dttNewImg As dttImagenRow
                    dttNewImg = dtsR.dttImagen.NewdttImagenRow
                    iRow = 0
                    ' The bitmap takes the panel's full size, while DrawToBitmap copies only its
                    ' client rectangle into it.
                    barcode = New Bitmap(pnlEtiContent.Width, pnlEtiContent.Height)
                    Dim bmg As Graphics = Graphics.FromImage(barcode)
                    pnlEtiContent.DrawToBitmap(barcode, pnlEtiContent.ClientRectangle)
                    bmg.Dispose()
                    dttNewImg.cImagen = ImageToByte(barcode)
                    dtsR.dttImagen.AdddttImagenRow(dttNewImg)
                    limpiaPanel()
                End If

                ' Copies the 11 template labels into slot iRow. Only index 2, 6 or 10 of the slot
                ' also receives the image.
                For idL = 0 To lblFte1.Count - 1
                    ' lblFte1 is the source for every slot, so each lblDst array must hold at
                    ' least as many labels as lblFte1.
                    If iRow = 0 Then
                        If idL = 2 Then
                            lblDst1(idL).Text = lblFte1(idL).Text
                            lblDst1(idL).Image = lblFte1(idL).Image

                        Else
                            lblDst1(idL).Text = lblFte1(idL).Text
                        End If

                    ElseIf iRow = 1 Then
                        If idL = 6 Then
                            lblDst2(idL).Text = lblFte1(idL).Text
                            lblDst2(idL).Image = lblFte1(idL).Image
                        Else
                            lblDst2(idL).Text = lblFte1(idL).Text
                        End If
                    ElseIf iRow = 2 Then
                        If idL = 10 Then
                            lblDst3(idL).Text = lblFte1(idL).Text
                            lblDst3(idL).Image = lblFte1(idL).Image
                        Else
                            lblDst3(idL).Text = lblFte1(idL).Text
                        End If
                    End If


                Next
                iRow += 1

            Next

            'Imprime si se generó un label menos de 3
            If iRow > 0 Then
                ' After the loop iRow is between 1 and 3 whenever at least one coupon was read, so
                ' the remaining slots are always flushed here. With no coupons nothing is stored,
                ' and the reads of dtsInfo.Rows(0) below throw.
                Dim dttNewImg As dttImagenRow
                dttNewImg = dtsR.dttImagen.NewdttImagenRow
                iRow = 0
                barcode = New Bitmap(pnlEtiContent.Width, pnlEtiContent.Height)
                Dim bmg As Graphics = Graphics.FromImage(barcode)
                pnlEtiContent.DrawToBitmap(barcode, pnlEtiContent.ClientRectangle)
                bmg.Dispose()
                dttNewImg.cImagen = ImageToByte(barcode)
                dtsR.dttImagen.AdddttImagenRow(dttNewImg)
                limpiaPanel()
            End If

            ' Warehouse rows are the planning rows whose order key, built with the same expression
            ' as the coupon query, equals column 6 of the first coupon. Single quotes are doubled
            ' to keep the SQL literal intact. Only the first coupon's order is used, even if the
            ' folio holds coupons of several orders.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsAlmacen = iCLSdevuelveDts.DevuelveDTS("CCODIGOP01,mgw10005.CNOMBREP01,CNOMBREU01,cantidad,producir,cidmovim01,tipodoc,orden,seriedoc", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01 inner join mgw10026 on planea_produccion.unidad=mgw10026.CIDUNIDAD", "where IIF(seriedoc='', allTRIM(STR(orden)) + allTRIM(folio) + '->' + tipodoc,allTRIM(STR(orden)) + allTRIM(folio) + '->' + allTRIM(tipodoc)+'_'+allTRIM(seriedoc))='" & dtsInfo.Rows(0)(6).ToString.Trim().Replace("'", "''") & "'", 0).Tables(0)
            Else
                dtsAlmacen = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CNOMBREUNIDAD,cantidad,producir,cidmovim01,tipodoc,orden,seriedoc", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO inner join admUnidadesMedidaPeso on planea_produccion.unidad=admUnidadesMedidaPeso.CIDUNIDAD", "where CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END" & " = '" & dtsInfo.Rows(0)(6).ToString.Trim().Replace("'", "''") & "'", 0).Tables(0)
            End If

            ' Columns are read by position: 1 product name, 2 unit name, 3 cantidad, 4 producir, 5
            ' cidmovim01, 7 orden.
            For lRow As Integer = 0 To dtsAlmacen.Rows.Count - 1
                Dim dttNewRow2 As dttReportesRow = dtsR.dttReportes.NewdttReportesRow
                dttNewRow2.Col1 = Convert.ToString(dtsAlmacen.Rows(lRow)(2).ToString.Trim())
                dttNewRow2.Col2 = Convert.ToString(dtsAlmacen.Rows(lRow)(1))
                ' The setting's text is converted implicitly to Boolean, so it must read as True,
                ' False or a number (nonzero is True); other text throws. True puts cantidad in
                ' Col3, otherwise producir. The setting is queried again for each warehouse row.
                If iCLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim() Then
                    dttNewRow2.Col3 = Convert.ToString(dtsAlmacen.Rows(lRow)(3))
                Else
                    dttNewRow2.Col3 = Convert.ToString(dtsAlmacen.Rows(lRow)(4))
                End If
                dttNewRow2.Col4 = Convert.ToString(dtsAlmacen.Rows(lRow)(5))
                dtsR.dttReportes.AdddttReportesRow(dttNewRow2)
            Next


            ' The first warehouse row's orden value picks the customer source. "P" reads it from
            ' the document and movement tables, and any other value reads it from the transaction
            ' tables. Each query returns the name and RFC joined by "$".
            If dtsAlmacen.Rows(0)(7).ToString.Trim() = "P" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cCliente = iCLSdevuelveDts.DevuelveValor("ALLTRIM(crazonso01)+'$'+ALLTRIM(crfc)", "mgw10008 inner join mgw10010 on mgw10008.CIDDOCUM01=mgw10010.CIDDOCUM01 inner join planea_produccion on mgw10010.CIDMOVIM01=planea_produccion.cidmovim01", "where planea_produccion.cidmovim01=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and mgw10010.CIDDOCUM02=2 and padre='0'", "S").Trim()
                Else
                    cCliente = iCLSdevuelveDts.DevuelveValor("Rtrim(CRAZONSOCIAL)+'$'+Rtrim(CRFC)", "admDocumentos inner join admMovimientos on admDocumentos.CIDDOCUMENTO=admMovimientos.CIDDOCUMENTO inner join planea_produccion on admMovimientos.CIDMOVIMIENTO=planea_produccion.cidmovim01", "where cidmovim01=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and admDocumentos.CIDDOCUMENTODE=2 and padre='0'", "S").Trim()
                End If
            ElseIf OdbConnection.sTipoSistema = "AdminPAQ" Then
                cCliente = iCLSdevuelveDts.DevuelveValor("trim(CRAZONSO01)+'$'+trim(CRFC)", "transacciodocto inner join transacciomovi on transacciodocto.iddocto=transacciomovi.iddocto inner join planea_produccion on transacciomovi.idmovi=planea_produccion.cidmovim01 inner join mgw10002 on transacciodocto.codcteprov=mgw10002.ccodigoc01", "where idmovi=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and tipomov='OrdProd' and concep='OP' and padre='0'", "S").Trim()
            Else
                cCliente = iCLSdevuelveDts.DevuelveValor("Rtrim(CRAZONSOCIAL)+'$'+Rtrim(CRFC)", "transacciodocto inner join transacciomovi on transacciodocto.iddocto=transacciomovi.iddocto inner join planea_produccion on transacciomovi.idmovi=planea_produccion.cidmovim01 inner join admClientes on transacciodocto.codcteprov=admClientes.CCODIGOCLIENTE", "where idmovi=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and tipomov='OrdProd' and concep='OP' and padre='0'", "S").Trim()
            End If
            ' caract stays Nothing, leaving the Caracteristica parameter empty, unless the
            ' product's flag reads "1" and orden is "P". The lookup key is column 0 of the first
            ' warehouse row.
            caract = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If iCLSdevuelveDts.DevuelveValor("CBANCARA01", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01", "where cidmovim01=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and padre='0'", "S").Trim() = "1" Then
                    If dtsAlmacen.Rows(0)(7).ToString.Trim() = "P" Then
                        caract = iCLSdevuelveDts.DevuelveDTS("CVALORCA01 + ' = ' + ltrim(str(CUNIDADES))", "mgw10010 inner join MGW10004 on mgw10010.CIDPRODU01=Mgw10004.cidprodu01 inner join MGW10022 on MGW10004.cidvalor01=MGW10022.cidvalor01", "where CIDMOVTO02=" & dtsAlmacen.Rows(0)(0).ToString.Trim(), 0).Tables(0)
                    End If
                End If
            Else
                If iCLSdevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "where cidmovim01=" & dtsAlmacen.Rows(0)(5).ToString.Trim() & " and padre='0'", "S").Trim() = "1" Then
                    If dtsAlmacen.Rows(0)(7).ToString.Trim() = "P" Then
                        caract = iCLSdevuelveDts.DevuelveDTS("CVALORCARACTERISTICA + ' = ' + ltrim(str(CUNIDADES))", "admMovimientos inner join admProductosDetalles on admMovimientos.CIDPRODUCTO=admProductosDetalles.CIDPRODUCTO inner join admCaracteristicasValores on admProductosDetalles.CIDVALORCARACTERISTICA1=admCaracteristicasValores.CIDVALORCARACTERISTICA", "WHERE CIDMOVTOOWNER=" & dtsAlmacen.Rows(0)(0).ToString.Trim(), 0).Tables(0)
                    End If
                End If
            End If

            ' Example: rows "Rojo = 5" and "Azul = 3" give "Rojo = 5  Azul = 3  ", ending with two
            ' spaces.
            Dim cadenainfo As String = ""
            If Not caract Is Nothing Then
                For lRow As Integer = 0 To caract.Rows.Count - 1
                    cadenainfo &= caract.Rows(lRow)(0).ToString.Trim() & "  "
                Next
            End If

            Dim rep As FrmReportes02 = New FrmReportes02("RptOrdCup.rdlc", "DtsReportes_dttReportes", dtsR.Tables("dttReportes"), "DtsReportes_dttImagen", dtsR.Tables("dttImagen"))
            rep.addParametros("NombreEmp", FrmPrincipal.PNomEmpresa)
            ' Lote comes from column 8 of the first coupon, which is minactiv in both coupon
            ' queries.
            rep.addParametros("Lote", dtsInfo.Rows(0)(8).ToString.Trim())
            ' The text is split at the first "$", so "NAME$CODE" gives Cliente "NAME" and Rfc
            ' "CODE". Without a "$", IndexOf returns -1, Substring(0, -1) throws, and control goes
            ' to the Catch.
            rep.addParametros("Cliente", cCliente.Substring(0, cCliente.IndexOf("$")))
            rep.addParametros("Rfc", cCliente.Substring(cCliente.IndexOf("$") + 1))
            rep.addParametros("Nombre", txtNomOper.Text)
            rep.addParametros("Caracteristica", cadenainfo)
            ' activaReporte is called again as long as it leaves OdbConnection.bErrorRep at 1. The
            ' flag is reset before each retry, and there is no limit on attempts.
            Do
                iCLSdevuelveDts.activaReporte(rep)
                If OdbConnection.bErrorRep = 1 Then
                    OdbConnection.bErrorRep = 0
                Else
                    Exit Do
                End If
            Loop

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the text of the 11 labels in all three slots. Index 2 is the exception: its image is
    ''' cleared and its text is kept.
    ''' </summary>
    Private Sub limpiaPanel()
        Dim idL As Integer
        ' The loop bound comes from lblDst1, so lblDst2 and lblDst3 must hold at least as many
        ' labels.
        For idL = 0 To lblDst1.Count - 1
            If idL = 2 Then
                lblDst1(idL).Image = Nothing
                lblDst2(idL).Image = Nothing
                lblDst3(idL).Image = Nothing
            Else
                lblDst1(idL).Text = ""
                lblDst2(idL).Text = ""
                lblDst3(idL).Text = ""
            End If
        Next
    End Sub


End Class
