' Fills the dgvReporte grid with a cost report for production orders, one block of rows per order.
' It first collects the orders by running two queries and merging them: one joined to 'OP'
' transactions and one joined to documents of type 2. The queries use the mgw tables or the adm
' tables depending on OdbConnection.sTipoSistema, and either the caller's condition or the
' dtpFechaI–dtpFechaF range when rdbFecha is checked. For each order it reads its cost movements
' from tblmovcostos, looks up a code and name for each, subtracts returned units and adds a grid
' row, followed by rows for sub-products whose parent is that movement's product.
Partial Public Class FrmRpCos01
    Inherits Form

    ''' <summary>
    ''' scondicion must already contain a WHERE clause, because the method only appends " AND ..."
    ''' text to it; the date-range branch ignores it. Rows are added to dgvReporte without clearing
    ''' it first.
    ''' </summary>
    Private Sub rptServicios(scondicion As String)
        Dim i As Integer

        Dim servicios, devoluciones As DataTable
        Dim fini, ffin As Date
        Dim archivo, archivo2 As String
        Dim xini As String
        Dim dtReporte As DataTable
        Try
            i = 0
            ' Format 2 is the short date, so converting the string back to Date drops the time of
            ' day and the range compares whole days.
            fini = FormatDateTime(dtpFechaI.Value, 2)
            ffin = FormatDateTime(dtpFechaF.Value, 2)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' ordprod is built as trimmed STR(orden)+folio, then "->" and tipodoc, plus "_"
                ' and seriedoc when a series exists; orden 15, folio "A", tipodoc "OP", seriedoc
                ' "X" gives "15A->OP_X". The fecha expression swaps the first two two-character
                ' parts of the text before CTOD.
                archivo = "IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,IIF(bcierrecos,'Cerrada','Abierta')as estatus,CTOD(SUBSTR(fecha,4,2)+'/' + SUBSTR(fecha,1,2)+ '/' + SUBSTR(fecha,7,4)) fecha,planea_produccion.serie"
                archivo2 = "planea_produccion inner join transacciodocto td on planea_produccion.orden = td.folio and planea_produccion.seriedoc=td.serie"
                scondicion = scondicion & " AND padre='0'"
                Dim str As String = archivo & archivo2 & scondicion
                ' When the combined query text is longer than 4000 characters, the report stops
                ' with a message and no query runs.
                If str.Length > 4000 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino")
                    Exit Sub
                End If
                ' Orders are matched to their transaction on order number and series, and only
                ' concept 'OP' is kept.
                servicios = iCLSdevuelveDts.DevuelveDTS(archivo, archivo2, scondicion & " and td.concep='OP' order by orden", 0).Tables(0)
                archivo = "IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,IIF(bcierrecos,'Cerrada','Abierta')as estatus,cfecha fecha,planea_produccion.serie"
                archivo2 = "planea_produccion inner join MGW10008 M08 on planea_produccion.orden = M08.cfolio and planea_produccion.seriedoc=M08.cseriedo01"
                devoluciones = iCLSdevuelveDts.DevuelveDTS(archivo, archivo2, scondicion & " and M08.ciddocum02=2 order by orden", 0).Tables(0)
                servicios.Merge(devoluciones)
            Else
                If rdbFecha.Checked = True Then
                    ' In date mode, the range is sent as yyyyMMdd text and compared with
                    ' cfechaex01 parsed as dd/mm/yyyy (style 103). Only seccion up to 2 and padre
                    ' '0' rows are kept.
                    servicios = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,CASE WHEN bcierrecos=1 THEN 'Cerrada' ELSE'Abierta'END as estatus,cfechaex01", "planea_produccion INNER JOIN transacciodocto td on planea_produccion.orden = td.folio and planea_produccion.seriedoc=td.serie and planea_produccion.seriedoc=TD.serie and planea_produccion.tipodoc=TD.concep", " WHERE planea_produccion.seccion<=2 AND td.concep = 'OP' and planea_produccion.padre='0' and CONVERT(date,cfechaex01,103) between '" & fini.ToString("yyyyMMdd") & "' and '" & ffin.ToString("yyyyMMdd") & "'", 1).Tables(0)
                    devoluciones = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,CASE WHEN bcierrecos=1 THEN 'Cerrada' ELSE'Abierta'END as estatus,cfechaex01", "planea_produccion INNER JOIN admdocumentos M08 on planea_produccion.orden = M08.cfolio and planea_produccion.seriedoc=M08.cseriedocumento", " WHERE planea_produccion.seccion<=2 AND M08.CIDDOCUMENTODE = 2 and planea_produccion.padre='0' and CONVERT(date,cfechaex01,103) between '" & fini.ToString("yyyyMMdd") & "' and '" & ffin.ToString("yyyyMMdd") & "'", 1).Tables(0)
                Else

                    ' Here scondicion is used as given and the transaction join also requires
                    ' tipodoc to equal the concept. td.fecha is parsed with style 103.
                    servicios = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,CASE WHEN bcierrecos=1 THEN 'Cerrada' ELSE'Abierta'END as estatus,CONVERT(date,td.fecha,103) fecha,  planea_produccion.serie", "planea_produccion inner join transacciodocto TD on planea_produccion.orden=TD.folio and planea_produccion.seriedoc=TD.serie and planea_produccion.seriedoc=TD.serie and planea_produccion.tipodoc=TD.concep", scondicion & " AND padre='0' and  TD.concep='OP'  order by orden", 0).Tables(0)
                    ' Type-2 documents are only kept when a seguimiento row with tipodoc 'P'
                    ' exists for the same folio and series.
                    devoluciones = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,CASE WHEN bcierrecos=1 THEN 'Cerrada' ELSE'Abierta'END as estatus,cfecha fecha,  planea_produccion.serie", "planea_produccion  inner join admdocumentos M08 on planea_produccion.orden=M08.cfolio and planea_produccion.seriedoc=M08.cseriedocumento inner join seguimiento SG on M08.CFOLIO=SG.cfolio and SG.SERIE=M08.CSERIEDOCUMENTO", scondicion & " AND padre='0' and M08.CIDDOCUMENTODE = 2 and SG.tipodoc='P' order by orden", 0).Tables(0)
                End If

                servicios.Merge(devoluciones)
            End If
            Dim xdevol As Double
            Dim xcosto As Double

            Dim clave, producto As String
            ' Each order is processed on its own: its movements are fetched, then each movement
            ' and its sub-products become grid rows.
            For i1 As Integer = 0 To servicios.Rows.Count - 1
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Movements are linked to the order through the movement's extra text, which
                    ' must equal the same ordprod expression. GROUP BY collapses duplicate rows
                    ' produced by the joins.
                    dtReporte = iCLSdevuelveDts.DevuelveDTS("costo,tblmovcostos.idprodu01,tblmovcostos.cantidad,tipo,concepto,cfolio,seriedoc,' ' as cobserva01,iddocto, SUBSTR(fecha, 4, 2) + '/' + SUBSTR(fecha,1 , 2) + '/' + SUBSTR(fecha, 7, 4) as fecha,idmovim", "tblmovcostos inner join mgw10008 on tblmovcostos.iddocto=mgw10008.ciddocum01 INNER JOIN mgw10010 ON tblmovcostos.idmovim=mgw10010.cidmovim01 inner join planea_produccion ON (planea_produccion.idprodu01=mgw10010.cidprodu01 AND IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01)", "where ordprod='" & servicios(i1)("ordprod").ToString.Trim & "' group by costo,tblmovcostos.idprodu01,tblmovcostos.cantidad,tipo,concepto,cfolio,seriedoc,iddocto,fecha,idmovim order by idmovim,tipo", 3).Tables(0)
                Else

                    dtReporte = iCLSdevuelveDts.DevuelveDTS("costo,tblmovcostos.idprodu01,tblmovcostos.cantidad,tipo,concepto,cfolio,seriedoc,'' as cobservamov,iddocto, format(CONVERT(date, fecha, 101), 'dd/MM/yyyy') as fecha,CIDMOVIMIENTO", "tblmovcostos inner join admDocumentos on tblmovcostos.iddocto=admDocumentos.ciddocumento inner join admMovimientos on tblmovcostos.idmovim=admMovimientos.CIDMOVIMIENTO inner join planea_produccion ON (planea_produccion.idprodu01=admMovimientos.cidproducto AND CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1)", "where ordprod='" & servicios(i1)("ordprod") & "' and admDocumentos.CIDDOCUMENTODE <> 33 group by costo,tblmovcostos.idprodu01,tblmovcostos.cantidad,tipo,concepto,cfolio,seriedoc,iddocto,fecha,CIDMOVIMIENTO order by CIDMOVIMIENTO,TIPO", 0).Tables(0)
                End If

                ' banres is reset once per order. Once a catalog product row in the adm branch
                ' sets it True, it stays True for later rows of that order until an MP row clears
                ' it.
                Dim banres As Boolean = False
                For y1 As Integer = 0 To dtReporte.Rows.Count - 1

                    xcosto = 0
                    ' The movement type decides the code and name: SP rows read tblgextras, MP and
                    ' DV get fixed labels, and any other type reads the product catalog of the
                    ' active system.
                    If dtReporte(y1)("tipo") = "SP" Then

                        clave = iCLSdevuelveDts.DevuelveValor("codgtoext", "tblgextras", "where idgtoext=" & dtReporte(y1)("idprodu01"), "S").Trim
                        producto = iCLSdevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "where idgtoext=" & dtReporte(y1)("idprodu01"), "S").Trim
                    ElseIf dtReporte(y1)("tipo") = "MP" Then
                        clave = "0999"
                        producto = "Materia Prima"
                        banres = False
                    ElseIf dtReporte(y1)("tipo") = "DV" Then
                        clave = "0888"
                        producto = "Devolución"
                    Else
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            clave = iCLSdevuelveDts.DevuelveValor("ccodigop01", "mgw10005", "where cidprodu01=" & dtReporte(y1)("idprodu01"), "S").Trim
                            producto = iCLSdevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "where cidprodu01=" & dtReporte(y1)("idprodu01"), "S").Trim
                        Else
                            clave = iCLSdevuelveDts.DevuelveValor("ccodigoproducto", "admproductos", "where cidproducto=" & dtReporte(y1)("idprodu01"), "S").Trim
                            producto = iCLSdevuelveDts.DevuelveValor("cnombreproducto", "admproductos", "where cidproducto=" & dtReporte(y1)("idprodu01"), "S").Trim
                            banres = True
                        End If
                    End If

                    ' Concept "99" marks a prorated cost, and everything else is labelled as a
                    ' normal movement.
                    If dtReporte(y1)("concepto") = "99" Then
                        xini = "Prorrateo"
                    Else
                        xini = "Movimiento normal"
                    End If

                    Dim devoluc As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Returned units are the sum of cunidades on type-33 movements tagged
                        ' 'DEV' that carry this order's ordprod and product.
                        devoluc = iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "mgw10010", "where ctextoex01='" & servicios(i1)("ordprod").ToString.Trim & "' and cimporte03 = " & servicios(i1)("idmovim") & " and cidprodu01=" & dtReporte(y1)("idprodu01") & " and ciddocum02=33 and ctextoex02='DEV'", "S")
                    Else
                        devoluc = iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "admmovimientos", "where ctextoextra1='" & servicios(i1)("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & servicios(i1)("idmovim") & " and cidproducto=" & dtReporte(y1)("idproducto") & " and ciddocumentode=33 and ctextoextra2='DEV'", "S")
                    End If
                    ' An empty or "NULL" result becomes "0" so CDbl below gets a number.
                    If devoluc = "" Or devoluc = "NULL" Then devoluc = "0"
                    ' DV rows add no main row of their own, but their sub-products are still
                    ' listed below.
                    If dtReporte(y1)("tipo") <> "DV" Then

                        If banres Then
                            ' Net quantity is the movement quantity minus returns, rounded to
                            ' iDecimalesUnidades; with quantity 10 and returns 3 it is 7. When
                            ' banres is False, xdevol keeps its previous value.
                            xdevol = FormatNumber(dtReporte(y1)("cantidad") - CDbl(devoluc), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True)
                        End If
                        ' The row holds the order, folio, product and movement ids, the code, the
                        ' name, the unit cost, the net quantity and cost × net quantity (2.5 × 7 =
                        ' 17.5), then the label, codpartida, blank columns, type and concept.
                        dgvReporte.Rows.Add(servicios(i1)("orden"), servicios(i1)("folio"), dtReporte(y1)("idprodu01"), dtReporte(y1)("idmovim"), clave, producto,
                                        FormatNumber(dtReporte(y1)("costo"), OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.True),
                                        FormatNumber(xdevol, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False),
                                        FormatNumber(CDbl(dtReporte(y1)("costo")) * xdevol, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.UseDefault),
                                        xini,
                                        servicios(i1)("codpartida"), "",
                                        "", "", "",
                                        "", "", "",
                                        dtReporte(y1)("tipo").ToString.Trim,
                                        dtReporte(y1)("concepto").ToString.Trim)
                    End If
                    ' Reaching any movement row marks the report as having content, even when that
                    ' row is DV and adds no main row.
                    i = 1
                    ' Sub-products are the subproducto children of this movement's product that
                    ' have their own cost movements for the same order.
                    Dim repo As New DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        repo = iCLSdevuelveDts.DevuelveDTS("mc.costo, m.cidprodu01, mc.cantidad, mc.tipo, mc.concepto, d.CFOLIO, '' as seriedoc,'' as cobservamov, mc.iddocto, mc.fecha", "tblmovcostos mc inner join mgw10008 d on mc.iddocto=d.CIDDOCUM01 inner join mgw10010 m on mc.idmovim=m.CIDMOVIM01 inner join subproducto s ON m.cidprodu01 = s.idprodhijo", "where mc.ordprod='" & servicios(i1)("ordprod") & "' and s.idprodpadr = " & dtReporte(y1)("idprodu01") & " group by mc.costo, m.cidprodu01, mc.cantidad, mc.tipo, mc.concepto, d.CFOLIO, mc.iddocto, mc.fecha order by mc.iddocto, mc.tipo", 0).Tables(0)
                    Else
                        repo = iCLSdevuelveDts.DevuelveDTS("mc.costo, m.CIDPRODUCTO, mc.cantidad, mc.tipo, mc.concepto, d.CFOLIO, '' as seriedoc,'' as cobservamov, mc.iddocto, mc.fecha", "tblmovcostos mc inner join admDocumentos d on mc.iddocto=d.ciddocumento inner join admMovimientos m on mc.idmovim=m.CIDMOVIMIENTO inner join subproducto s ON m.CIDPRODUCTO = s.idprodhijo", "where ordprod='" & servicios(i1)("ordprod") & "' and s.idprodpadr = " & dtReporte(y1)("idproducto") & " group by mc.costo, m.CIDPRODUCTO, mc.cantidad, mc.tipo, mc.concepto, d.CFOLIO, mc.iddocto, mc.fecha order by mc.iddocto, mc.tipo", 0).Tables(0)
                    End If
                    For k As Integer = 0 To repo.Rows.Count - 1
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            clave = iCLSdevuelveDts.DevuelveValor("ccodigop01", "mgw10005", "where cidprodu01=" & repo(k)("idprodu01"), "S").Trim
                            producto = iCLSdevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "where cidprodu01=" & repo(k)("idprodu01"), "S").Trim
                        Else
                            clave = iCLSdevuelveDts.DevuelveValor("ccodigoproducto", "admproductos", "where cidproducto=" & repo(k)("idproducto"), "S").Trim
                            producto = iCLSdevuelveDts.DevuelveValor("cnombreproducto", "admproductos", "where cidproducto=" & repo(k)("idproducto"), "S").Trim
                        End If
                        ' Each child line's total is unit cost times quantity, for example 4 × 2.5
                        ' = 10.
                        Dim costoT As Double = CDbl(repo(k)("costo")) * CDbl(repo(k)("cantidad"))
                        xcosto += costoT
                        ' Child rows show the document folio where the main row shows the product
                        ' id, keep the parent's movement id, and place quantity before cost.
                        dgvReporte.Rows.Add(servicios(i1)("orden"), servicios(i1)("folio"), repo(k)("cfolio"), dtReporte(y1)("idmovim"), clave, producto,
                                        FormatNumber(repo(k)("cantidad"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True),
                                        FormatNumber(repo(k)("costo"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True),
                                        FormatNumber(costoT, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault),
                                        xini,
                                        servicios(i1)("codpartida"),
                                        "", "", "",
                                        "", "", "",
                                        "", "",
                                        repo(k)("tipo").ToString.Trim, repo(k)("concepto").ToString.Trim)
                    Next
                Next
            Next
            ' The message appears when no order produced a movement row, including when no orders
            ' were found.
            If i = 0 Then
                MsgBox("Estos documentos no cuentan con movimientos.")
            End If
        Catch ex As Exception
            ' Any failure in a query or conversion only shows the exception text, and rows already
            ' added to the grid stay there.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
