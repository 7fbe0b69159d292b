' Builds a report in dgvReporte that compares, for every production order matched by sCondicion,
' the quantity and cost actually consumed against what was planned. rptReal_Consumido works
' through four nested levels: top-level orders, the lines of each order, the components of each
' line, and then the substitute products of each component. It runs a query through
' iCLSdevuelveDts at every level. OdbConnection.sTipoSistema chooses between two parallel query
' sets, one on the mgw tables and one on the adm tables. The checked cost radio button chooses the
' unit cost. Each component row is appended and then turned into a subtotal as its substitute rows
' are added beneath it. Rows are only appended, and nothing here clears the grid first.
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sCondicion must already be a complete filter clause, because " AND padre='0' order by orden"
    ''' is appended to it. In the mgw branch the parameter itself is reassigned with that suffix.
    ''' </summary>
    Private Sub rptReal_Consumido(ByVal sCondicion As String)
        Dim dts As DataTable
        Dim dts2 As DataTable
        Dim dts3 As DataTable
        ' Set when a unit conversion factor was applied to any row. It is read only after all the
        ' loops finish, to decide whether to append the legend row.
        Dim bCarga As Boolean = False
        Dim CommandSql As String
        Dim dt As DataTable

        ' Holds the consumed quantity as text, as returned by DevuelveValor. It is normalised to
        ' "0" before CDbl reads it.
        Dim SCadenaCambio As String
        ' These values are reused across loop iterations and are not reset per row. rCantReq1
        ' holds the estimated cost (required quantity times unit cost). rCantReq0 holds the
        ' additional quantity. rTotalDif holds the real cost. rTotal3 holds the cost difference
        ' percentage.
        Dim rCantReq1, rCantReq0, rTotalDif As Double
        Dim rTotal3 As Double
        ' rRealConsumidoAC is the quantity actually consumed according to movements.
        ' rRealConsumidoORD is the planned quantity, taken from the reservado column.
        Dim rRealConsumidoAC, rRealConsumidoORD As Double
        Dim sNombreInsumo, sFactor As String
        Dim sPorcDif As String
        Dim sPorcentaje As String
        Dim sProducto, sCodigoProd, sPromedio As String
        ' Running subtotals for the current component row. They are seeded from that row's own
        ' cells and then increased by every substitute row added beneath it.
        Dim rTotalConsumido, rTotalAdicional, rTotalDevoluciones, rTotalNeto, rTotalRequerido, rTotalDifCant As Double
        Dim rTotalPorcDif, rTotalCostoReal, rTotalCostoEst, rTotalDifCosto, rTotalPorcCosto As Double

        Try

            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' The ordprod expression rebuilds the text key that movements carry in
                ' ctextoex01/CTEXTOEXTRA1. It joins orden and folio, trims them, adds '->' and
                ' tipodoc, and adds '_' plus seriedoc only when seriedoc is not empty. For
                ' example, orden 7, folio 'B', tipodoc 'OP' and seriedoc 'X' give '7B->OP_X', and
                ' the same row with seriedoc '' gives '7B->OP'.
                CommandSql = "IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,ccodigop01,mgw10005.cnombrep01,orden,tipodoc,codigo,folio,seriedoc"
                Dim sDeTable As String = "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01"
                ' Restricts the result to top-level planning rows (padre '0') and sorts them by
                ' orden.
                sCondicion = sCondicion + " AND padre='0' order by orden"

                ' sQuery is built only for the length check below. The three parts are
                ' concatenated without separators, exactly as they are measured.
                Dim sQuery As String = CommandSql & sDeTable & sCondicion

                ' Aborts the whole report when the combined query text is longer than 39888
                ' characters, which happens when sCondicion lists many selected items. The user is
                ' told to reduce the selection, and no rows are added.
                If sQuery.Length > 39888 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino")
                    Exit Sub
                End If

                ' Only the first table of the returned DataSet is used. From here on, every order
                ' row exposes ordprod, orden, tipodoc, folio and seriedoc to the nested queries.
                dts = iCLSdevuelveDts.DevuelveDTS(CommandSql, sDeTable, sCondicion, 0).Tables(0)

            Else
                ' This is the same key and filter on the adm tables. The CASE also treats a NULL
                ' seriedoc as empty. The padre/order suffix is appended inline here, so in this
                ' branch sCondicion keeps its original value.
                dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,ccodigoproducto,admproductos.cnombreproducto,orden,tipodoc,codigo,folio,seriedoc", "planea_produccion inner join admproductos on planea_produccion.idprodu01=admproductos.cidproducto", sCondicion + " AND padre='0' order by orden", 0).Tables(0)
            End If

            ' Outer loop over orders. The orden, tipodoc, folio and seriedoc of row X identify the
            ' order in every query nested inside it.
            For X As Integer = 0 To dts.Rows.Count - 1 Step 1
                'CUANDO EXISTAN MATERIALES CONSUMIDOS EN LA 'ORDEN' PERO NO EN LA PARTIDAS DE LA PLANEA DE PRODUCCION
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Loads the lines of the order, meaning its rows with seccion up to 2. The mgw
                    ' branch orders them by sufijo, and the adm branch leaves the database order.
                    ' The serie, ident, codigo and cidprodu01 of each line decide how its
                    ' components and substitutes are found.
                    dt = iCLSdevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,codigo,cidprodu01, ident, serie,subgrupo", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01", "WHERE seccion<=2 and orden=" & dts.Rows(X).Item("orden") & " AND tipodoc='" & dts.Rows(X).Item("tipodoc") & "' AND folio='" & dts.Rows(X).Item("folio").ToString.Trim & "' and seriedoc='" & dts.Rows(X).Item("seriedoc").ToString.Trim & "' ORDER BY sufijo", 0).Tables(0)
                Else
                    dt = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,codigo,cidproducto, ident, serie,subgrupo", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "WHERE seccion<=2 and orden=" & dts.Rows(X).Item("orden") & " AND tipodoc='" & dts.Rows(X).Item("tipodoc") & "' AND folio='" & dts.Rows(X).Item("folio").ToString.Trim & "' and seriedoc='" & dts.Rows(X).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                End If

                ' Each line (row Y) produces one component row per entry in dts2.
                For Y As Integer = 0 To dt.Rows.Count - 1

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The trimmed serie text is compared with the integer 1, so Visual Basic
                        ' converts it to a number. "1" matches and "2" does not. An empty or
                        ' non-numeric serie raises an exception that ends the report in the Catch
                        ' block.
                        If dt.Rows(Y).Item("serie").ToString().Trim() = 1 Then
                            ' When serie is 1, components are the planea_produccion rows of the
                            ' same order whose padre is the line's codigo, with seccion below 7.
                            ' No mgw10010 column is selected, so DISTINCT collapses the duplicates
                            ' that the left join would otherwise produce.
                            dts2 = iCLSdevuelveDts.DevuelveDTS("distinct ccodigop01,mgw10005.cnombrep01,mgw10005.cidprodu01,cantidad,reservado,seriedoc,'' as cobserva01, serie, proceso", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 left join mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01) and mgw10010.CIMPORTE03 = " & dt.Rows(Y).Item("serie") & " and mgw10010.ciddocum02=33", "WHERE padre='" & dt.Rows(Y).Item("codigo") & "' and orden=" & dts.Rows(X).Item("orden") & " AND tipodoc='" & dts.Rows(X).Item("tipodoc") & "' AND folio='" & dts.Rows(X).Item("folio").ToString().Trim() & "' and seccion<7 and seriedoc='" & dts.Rows(X).Item("seriedoc").ToString().Trim() & "'", 0).Tables(0)
                        Else
                            ' For other serie values, components come from planeaseries rows tied
                            ' to the line through identpp = ident and padre = codigo. Here
                            ' cantidad is read from planeaseries rather than from
                            ' planea_produccion.
                            dts2 = iCLSdevuelveDts.DevuelveDTS("distinct M5.CCODIGOP01,M5.CNOMBREP01,M5.CIDPRODU01,planeaseries.cantidad,planea_produccion.reservado,planea_produccion.seriedoc,'' as cobservamov, serie, proceso", "planea_produccion inner join planeaseries on planea_produccion.ident = planeaseries.identpp inner join mgw10005 M5 on planeaseries.idprodu01=M5.CIDPRODU01 left JOIN mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01) and mgw10010.CIMPORTE03 = " & dt.Rows(Y).Item("serie") & " and mgw10010.ciddocum02=33", "WHERE planeaseries.identpp = " & dt.Rows(Y).Item("ident") & " and planeaseries.padre = '" & dt.Rows(Y).Item("codigo").ToString().Trim() & "' and planeaseries.seccion<7", 0).Tables(0)
                        End If

                    Else 'lorlereli
                        If dt.Rows(Y).Item("serie").ToString().Trim() = 1 Then
                            ' In the adm branch with serie 1, the first attempt links rows to
                            ' movements through tblplaneamov.
                            dts2 = iCLSdevuelveDts.DevuelveDTS("distinct CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,cantidad,reservado,seriedoc,'' as cobservamov, serie, proceso", "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO left join tblplaneamov PM on PP.ident=PM.idplanea left join admMovimientos M10 ON PM.idmovim=M10.CIDMOVIMIENTO", "WHERE padre='" & dt.Rows(Y).Item("codigo") & "'  and orden=" & dts.Rows(X).Item("orden") & " AND tipodoc='" & dts.Rows(X).Item("tipodoc") & "' AND folio='" & dts.Rows(X).Item("folio").ToString.Trim & "' and seccion<7 and seriedoc='" & dts.Rows(X).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                            ' When that first attempt returns no rows, the same WHERE filter is
                            ' run again. This time movements are joined on the ordprod text key,
                            ' CIMPORTEEXTRA3 equal to the line's codigo, and ident equal to the
                            ' part of CTEXTOEXTRA2 after its first '-'.
                            If dts2.Rows.Count = 0 Then
                                dts2 = iCLSdevuelveDts.DevuelveDTS("distinct CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,cantidad,reservado,seriedoc,'' as cobservamov, serie, proceso", "planea_produccion inner join admProductos M5 on planea_produccion.idprodu01=M5.CIDPRODUCTO left JOIN admMovimientos ON (/*planea_produccion.idprodu01=admMovimientos.cidproducto AND*/ CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1) and admMovimientos.CIMPORTEEXTRA3 = " & dt.Rows(Y).Item("codigo") & " and admMovimientos.Ciddocumentode=33 and ident=SUBSTRING( admMovimientos.CTEXTOEXTRA2,PATINDEX('%-%',admMovimientos.CTEXTOEXTRA2)+1,LEN(admMovimientos.CTEXTOEXTRA2))", "WHERE padre='" & dt.Rows(Y).Item("codigo") & "'  and orden=" & dts.Rows(X).Item("orden") & " AND tipodoc='" & dts.Rows(X).Item("tipodoc") & "' AND folio='" & dts.Rows(X).Item("folio").ToString.Trim & "' and seccion<7 and seriedoc='" & dts.Rows(X).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                            End If
                        Else
                            ' The adm counterpart of the planeaseries query, with the movements
                            ' left-joined on the text key and on CIMPORTEEXTRA3 equal to the
                            ' line's serie.
                            dts2 = iCLSdevuelveDts.DevuelveDTS("distinct M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,planeaseries.cantidad,planea_produccion.reservado,planea_produccion.seriedoc,'' as cobservamov, serie, proceso", "planea_produccion inner join planeaseries on planea_produccion.ident = planeaseries.identpp inner join admProductos M5 on planeaseries.idprodu01=M5.CIDPRODUCTO left JOIN admMovimientos ON (CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1) and admMovimientos.CIMPORTEEXTRA3 = " & dt.Rows(Y).Item("serie") & " and admMovimientos.Ciddocumentode=33", "WHERE planeaseries.identpp = " & dt.Rows(Y).Item("ident") & " and planeaseries.padre = '" & dt.Rows(Y).Item("codigo").ToString().Trim() & "' and planeaseries.seccion<7", 0).Tables(0)
                        End If
                    End If

                    ' Loop over components. Later code reads the dts2 columns by position: Item(0)
                    ' is the product code, Item(1) the name and Item(2) the product id. The select
                    ' lists must keep that column order.
                    For Z As Integer = 0 To dts2.Rows.Count - 1 Step 1
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' dts3 holds the substitutes of this component. These are
                            ' sustitucionmulti children (idprodh) of the component that have
                            ' movements on this order's key with document type 33. The mgw branch
                            ' also requires cimporte04 to equal the line's cidprodu01. There is no
                            ' DISTINCT, so a substitute with two matching movements appears twice
                            ' and later produces two rows.
                            dts3 = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOP01, p.CNOMBREP01, p.CIDPRODU01, m.CUNIDADE02", "sustitucionmulti sm inner join MGW10005 p on sm.idprodh = p.CIDPRODU01 inner join MGW10010 m on m.CIDPRODU01 = p.CIDPRODU01", "where m.CTEXTOEX01 = '" + dts.Rows(X).Item("ordprod").ToString.Trim + "' and sm.idprodp = " & dts2.Rows(Z).Item("cidprodu01") & " and m.ciddocum02=33 and m.cimporte04=" & dt.Rows(Y).Item("cidprodu01"), 0).Tables(0)
                        Else
                            dts3 = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOPRODUCTO, p.CNOMBREPRODUCTO, p.CIDPRODUCTO, m.CUNIDADESCAPTURADAS", "sustitucionmulti sm inner join admProductos p on sm.idprodh = p.CIDPRODUCTO inner join admMovimientos m on m.CIDPRODUCTO = p.CIDPRODUCTO", "where m.CTEXTOEXTRA1 = '" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and sm.idprodp = " & dts2.Rows(Z).Item("cidproducto") & " and m.Ciddocumentode=33", 0).Tables(0)
                        End If

                        ' Counts sustitucionmulti entries whose parent is this component. Any
                        ' count above zero makes the consumed quantity the sum of the substitutes'
                        ' movements instead of the component's own movements.
                        If (CDbl(CStr(iCLSdevuelveDts.DevuelveValor("count(idprodp)", "sustitucionmulti", "WHERE idprodp=" + dts2.Rows(Z).Item(2).ToString().Trim(), "S")))) > 0 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Sums units of any substitute of the component on this order's
                                ' key, keeping only movements whose CIMPORTE04 equals the line's
                                ' codigo.
                                SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND ciddocum02=33 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dts2.Rows(Z).Item("cidprodu01") & ") AND CIMPORTE04 =" & dt.Rows(Y).Item("codigo"), "I")).Trim()
                            Else
                                ' The adm version also goes through tblplaneamov and requires
                                ' grupo to equal the line's codigo.
                                SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "planea_produccion PP inner join tblplaneamov PM on PP.ident=PM.idplanea inner join  admMovimientos M10 on PM.idmovim=M10.CIDMOVIMIENTO", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND CIDDOCUMENTODE=33 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dts2.Rows(Z).Item("cidproducto") & ") AND CIMPORTEEXTRA4 =" & dt.Rows(Y).Item("codigo") & " and grupo=" & dt.Rows(Y).Item("codigo"), "I")).Trim()
                            End If
                            ' When the first sum is zero, it is retried. The mgw branch matches
                            ' CIMPORTE04 against the line's cidprodu01 instead. The adm branch
                            ' drops the tblplaneamov/grupo join.
                            If CDbl(SCadenaCambio) = 0 Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND ciddocum02=33 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dts2.Rows(Z).Item("cidprodu01") & ") AND CIMPORTE04 =" & dt.Rows(Y).Item("cidprodu01"), "I")).Trim()
                                Else
                                    SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND CIDDOCUMENTODE=33 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dts2.Rows(Z).Item("cidproducto") & ") AND CIMPORTEEXTRA4 =" & dt.Rows(Y).Item("codigo"), "I")).Trim()
                                End If
                            End If
                        Else
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' For a component without substitutes, this sums its own units
                                ' moved for the order. Both CIMPORTE03 and the product id must
                                ' equal the component's id, and CIMPORTE04 must equal the line's
                                ' codigo.
                                SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(cunidades)As total", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTE03 = " & dts2.Rows(Z).Item("cidprodu01") & " AND cidprodu01=" & dts2.Rows(Z).Item("cidprodu01") & " AND ciddocum02=33 AND CIMPORTE04 =" & dt.Rows(Y).Item("codigo"), "I")).Trim()
                            Else
                                ' The adm version filters through tblplaneamov with grupo equal to
                                ' the line's codigo, and does not use CIMPORTEEXTRA4.
                                SCadenaCambio = CStr(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "planea_produccion PP inner join tblplaneamov PM on PP.ident=PM.idplanea inner join  admMovimientos M10 on PM.idmovim=M10.CIDMOVIMIENTO", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTEEXTRA3 = " & dts2.Rows(Z).Item("cidproducto") & " AND CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto") & " AND CIDDOCUMENTODE=33 and grupo=" & dt.Rows(Y).Item("codigo"), "I")).Trim()
                            End If
                        End If

                        ' DevuelveValor results of "NULL" or empty text become "0", so the CDbl
                        ' conversions below accept them.
                        If SCadenaCambio = "NULL" Or SCadenaCambio = "" Then
                            SCadenaCambio = "0"
                        End If
                        ' scostoh starts as Nothing. If no cost radio button is checked it stays
                        ' Nothing, and because Nothing = "" is True in Visual Basic, the check
                        ' further down turns it into "0".
                        Dim scostoh As String = Nothing
                        Dim d As Date
                        ' Today's date, with no time part, is the upper bound for the historical
                        ' cost lookups below.
                        d = Now().Date
                        ' The unit cost of the component depends on which cost radio button is
                        ' checked. Every later cost figure multiplies quantities by this value.
                        If rdbEstandar.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Standard cost is read directly from the product record.
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dts2.Rows(Z).Item("cidprodu01").ToString().Trim(), "S")).Trim
                            Else
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto").ToString().Trim(), "S")).Trim
                            End If

                        ElseIf rdbPromedio.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Average cost comes from the history table for almacen 0, using
                                ' entries dated on or before today, with rows ordered newest
                                ' first. The mgw query writes the date as a braced caret literal,
                                ' while the adm query uses a quoted yyyyMMdd string.
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dts2.Rows(Z).Item("cidprodu01").ToString().Trim() & " And cidalmacen=0 And Cfechaco01<=" + d.ToString("{^yyyy/MM/dd}") + "order BY Cfechaco01 desc", "S")).Trim
                            Else
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto").ToString().Trim() & " And CIDALMACEN=0 And CFECHACOSTOH<='" + d.ToString("yyyyMMdd") + "' order BY CFECHACOSTOH desc", "S")).Trim
                            End If

                        ElseIf rdbUltimoCosto.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Last cost comes from the same history table, with the same
                                ' warehouse and date rules.
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dts2.Rows(Z).Item("cidprodu01").ToString().Trim() + " AND cidalmacen=0 AND Cfechaco01<=" + d.ToString("{^yyyy/MM/dd}") + "order BY Cfechaco01 desc", "S")).Trim
                            Else
                                scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto").ToString().Trim() + " AND CIDALMACEN=0 AND CFECHACOSTOH<='" + d.ToString("yyyyMMdd") + "' order BY CFECHACOSTOH desc", "S")).Trim
                            End If

                        ElseIf rdbCostoSistema.Checked = True Then
                            ' dCostoDir receives the component name (Item(1)), its id (Item(2))
                            ' and an empty string. Str turns the returned Double into text with a
                            ' leading space for non-negative values, and the later Trim/CDbl
                            ' handling accepts that.
                            sProducto = dts2.Rows(Z).Item(1).ToString.Trim
                            sCodigoProd = dts2.Rows(Z).Item(2).ToString.Trim
                            sPromedio = ""
                            scostoh = Str(dCostoDir(sProducto, sCodigoProd, sPromedio))

                        ElseIf rdbCostoMovimiento.Checked = True Then

                            ' Movement cost is the weighted average unit cost of this component's
                            ' own type-33 movements on the order.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                Dim sCantOriginal As String

                                sCantOriginal = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTE03 = " & dts2.Rows(Z).Item("cidprodu01") & " AND cidprodu01=" & dts2.Rows(Z).Item("cidprodu01") & " AND ciddocum02=33", "S")

                                If (sCantOriginal = "" Or sCantOriginal = "NULL") Then
                                    sCantOriginal = "0"
                                End If
                                Dim sCuantos As String

                                ' No units means no average, so the cost is set to "0" instead of
                                ' dividing.
                                If (sCantOriginal = "0") Then
                                    scostoh = "0"
                                Else
                                    ' For example, 10 units at cost 2 and 5 units at cost 4 give
                                    ' 40 / 15 ≈ 2.6667. The Double result is stored as text in
                                    ' scostoh.
                                    sCuantos = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES*ccostoca01)," & OdbConnection.iDecimalesUnidades & ")", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTE03 = " & dts2.Rows(Z).Item("cidprodu01") & " AND cidprodu01=" & dts2.Rows(Z).Item("cidprodu01") & " AND ciddocum02=33", "S")
                                    If (sCuantos = "" Or sCuantos = "NULL") Then
                                        sCuantos = "0"
                                    End If

                                    scostoh = CDbl(sCuantos) / CDbl(sCantOriginal)
                                End If

                            Else
                                Dim sCantOriginal As String

                                sCantOriginal = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "admmovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTEEXTRA3 = " & dts2.Rows(Z).Item("cidproducto") & " AND CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto") & " AND CIDDOCUMENTODE=33", "S")
                                If (sCantOriginal = "" Or sCantOriginal = "NULL") Then
                                    sCantOriginal = "0"
                                End If
                                If (sCantOriginal = "0") Then
                                    scostoh = "0"
                                Else
                                    ' The adm branch divides and rounds inside the query itself,
                                    ' to iDecimalesUnidades decimals.
                                    scostoh = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * CCOSTOCAPTURADO)/sum(CUNIDADES)," & OdbConnection.iDecimalesUnidades & ")", "admmovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTEEXTRA3 = " & dts2.Rows(Z).Item("cidproducto") & " AND CIDPRODUCTO=" & dts2.Rows(Z).Item("cidproducto") & " AND CIDDOCUMENTODE=33", "S")
                                End If
                            End If
                        End If
                        ' Every cost branch ends here, so CDbl(scostoh) below never receives
                        ' "NULL" or empty text.
                        If scostoh = "NULL" Or scostoh = "" Then
                            scostoh = "0"
                        End If

                        Dim sDevoluciones As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Returned units are the type-32 movements marked 'DEV' for this
                            ' component on the order. They are subtracted from the consumed
                            ' quantity in every figure below.
                            sDevoluciones = CStr(iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "mgw10010", "where ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTE03 = " & dts2.Rows(Z).Item("cidprodu01") & " and cidprodu01=" & dts2.Rows(Z).Item("cidprodu01") & " and ciddocum02=32 and ctextoex02='DEV'", "S"))
                        Else
                            sDevoluciones = CStr(iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "admmovimientos", "where ctextoextra1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and CIMPORTEEXTRA3 = " & dts2.Rows(Z).Item("cidproducto") & " and cidproducto=" & dts2.Rows(Z).Item("cidproducto") & " and ciddocumentode=32 and ctextoextra2='DEV'", "S"))
                        End If

                        If sDevoluciones = "NULL" Or sDevoluciones = "" Then
                            sDevoluciones = "0"
                        End If

                        rRealConsumidoAC = CDbl(SCadenaCambio)
                        ' Required quantity is the component's reservado value.
                        rRealConsumidoORD = CDbl(dts2.Rows(Z).Item("reservado"))

                        ' Estimated cost is reservado times the unit cost, rounded to
                        ' iDecimalesUnidades and converted back to Double. For example, reservado
                        ' 10 at cost 12.5 gives 125.
                        rCantReq1 = CDbl(FormatNumber(CDbl(dts2.Rows(Z).Item("reservado")) * CDbl(scostoh), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False))
                        rTotal3 = 0
                        sNombreInsumo = CStr(dts2.Rows(Z).Item(1))
                        ' A conversion factor is looked up by the component code. When one is
                        ' found, the required quantity and the estimated cost are both multiplied
                        ' by it. For example, reservado 4 with factor 2.5 becomes 10, and an
                        ' estimated cost of 125 becomes 312.5.
                        sFactor = iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & dts2.Rows(Z).Item(0) & "'", "S")
                        If sFactor <> "NULL" Then
                            ' The converted required quantity is rounded to 2 decimals, not to
                            ' iDecimalesUnidades.
                            Dim rCantFactor As Double = CDbl(FormatNumber(rRealConsumidoORD * CDbl(sFactor), 2))
                            rCantReq1 = CDbl(FormatNumber(rCantReq1 * CDbl(sFactor), OdbConnection.iDecimalesUnidades))
                            rRealConsumidoORD = rCantFactor
                            ' The '*' prefix links this row to the legend row added after all the
                            ' loops.
                            sNombreInsumo = "*" & sNombreInsumo
                            bCarga = True
                        End If

                        ' The additional quantity is cantidad, but only when the consumed quantity
                        ' is below cantidad. For example, consumed 3 with cantidad 5 gives
                        ' additional 5 and a net of 3 + 5 − returns. Consumed 6 gives additional
                        ' 0.
                        rCantReq0 = 0
                        If rRealConsumidoAC < dts2.Rows(Z).Item("cantidad") Then
                            rCantReq0 = dts2.Rows(Z).Item("cantidad")
                        End If

                        ' Real cost is the net quantity (consumed + additional − returns) times
                        ' the unit cost. For example, a net of 12 at cost 12.5 gives 150.
                        rTotalDif = CDbl(FormatNumber((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * CDbl(scostoh), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True))
                        ' The cost difference percentage is (real − estimated) / estimated × 100,
                        ' rounded to whole units. It is 0 when the estimated cost is zero or NaN.
                        ' For example, real 150 against estimated 125 gives 20.
                        If rCantReq1 = 0 Or Double.IsNaN(rCantReq1) Then
                            rTotal3 = 0
                        Else
                            rTotal3 = FormatNumber((((rTotalDif) - rCantReq1) / rCantReq1 * 100), 0, TriState.False, TriState.False, TriState.True)
                            If Double.IsNaN(rTotal3) Then
                                rTotal3 = 0
                            End If
                        End If

                        ' The quantity difference percentage is net × 100 / required − 100. For
                        ' example, a net of 12 against a required 10 gives 20%.
                        sPorcDif = FormatNumber(((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * 100 / rRealConsumidoORD - 100), OdbConnection.iDecimalesUnidades) & "%"

                        ' For seriedoc "MA-3", consumed is replaced by cantidad and required by
                        ' reservado, which undoes any factor. Real cost is forced to equal
                        ' estimated cost, so the cost difference is 0 and its percentage is 0. A
                        ' NaN from a zero estimate is also reset to 0.
                        If CStr(dts2.Rows(Z).Item("seriedoc").ToString().Trim()) = "MA-3" Then
                            rRealConsumidoAC = CDbl(dts2.Rows(Z).Item("cantidad"))
                            rRealConsumidoORD = CDbl(dts2.Rows(Z).Item("reservado"))
                            rTotalDif = rCantReq1

                            sPorcDif = FormatNumber(((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * 100 / rRealConsumidoORD - 100), OdbConnection.iDecimalesUnidades) & "%"
                            rTotal3 = FormatNumber((((rTotalDif) - rCantReq1) / rCantReq1 * 100), 2, TriState.False, TriState.False, TriState.True)
                            If Double.IsNaN(rTotal3) Then
                                rTotal3 = 0
                            End If
                        End If

                        ' Column layout: 0 order key, 1–2 line code and name, 3–4 component code
                        ' and name, 5 consumed, 6 additional, 7 returns, 8 net, 9 required, 10
                        ' quantity difference, 11 quantity %, 12 real cost, 13 estimated cost, 14
                        ' cost difference, 15 cost %, 16–18 blank, 19 seriedoc, 20 proceso, 21
                        ' cantidad. The subtotal code below depends on these indexes.
                        dgvReporte.Rows.Add(dts.Rows(X).Item("ordprod"), dt.Rows(Y).Item(0), dt.Rows(Y).Item(1), dts2.Rows(Z).Item(0), sNombreInsumo, FormatNumber(rRealConsumidoAC, OdbConnection.iDecimalesUnidades), FormatNumber(rCantReq0, OdbConnection.iDecimalesUnidades), FormatNumber(sDevoluciones, OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones), OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoORD, OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones) - rRealConsumidoORD, OdbConnection.iDecimalesUnidades), sPorcDif, FormatNumber((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * CDbl(scostoh), OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoORD * CDbl(scostoh), OdbConnection.iDecimalesUnidades), FormatNumber(rTotalDif - rCantReq1, OdbConnection.iDecimalesUnidades), FormatNumber(rTotal3, OdbConnection.iDecimalesUnidades) & "%", "", "", "", dts2.Rows(Z).Item("seriedoc"), dts2.Rows(Z).Item("proceso"), FormatNumber(dts2.Rows(Z).Item("cantidad"), OdbConnection.iDecimalesUnidades))
                        ' iFila remembers the component row, because substitute rows appended
                        ' afterwards add their figures into it.
                        Dim iFila As Integer = dgvReporte.Rows.Count - 1
                        ' Subtotals are seeded by reading the formatted cells back with CDbl, so
                        ' they carry the rounding already applied to the display.
                        rTotalConsumido = CDbl(dgvReporte.Rows(iFila).Cells(5).Value)
                        rTotalAdicional = CDbl(dgvReporte.Rows(iFila).Cells(6).Value)
                        rTotalDevoluciones = CDbl(dgvReporte.Rows(iFila).Cells(7).Value)
                        rTotalNeto = CDbl(dgvReporte.Rows(iFila).Cells(8).Value)
                        rTotalRequerido = CDbl(dgvReporte.Rows(iFila).Cells(9).Value)
                        rTotalDifCant = CDbl(dgvReporte.Rows(iFila).Cells(10).Value)
                        ' The quantity percentage is recomputed without rounding instead of being
                        ' parsed from cell 11. The cost percentage reuses rTotal3.
                        rTotalPorcDif = (rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * 100 / rRealConsumidoORD - 100
                        rTotalCostoReal = CDbl(dgvReporte.Rows(iFila).Cells(12).Value)
                        rTotalCostoEst = CDbl(dgvReporte.Rows(iFila).Cells(13).Value)
                        rTotalDifCosto = CDbl(dgvReporte.Rows(iFila).Cells(14).Value)
                        rTotalPorcCosto = rTotal3

                        ' Each substitute movement row in dts3 adds one row beneath the component
                        ' and increases the component row's subtotals.
                        For W As Integer = 0 To dts3.Rows.Count - 1
                            ' The substitute's unit cost follows the same radio button choice, but
                            ' uses the substitute's product id. The movement-cost variant here
                            ' does not filter on CIMPORTE03.
                            If rdbEstandar.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dts3.Rows(W).Item("cidprodu01").ToString().Trim(), "S")).Trim
                                Else
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto").ToString().Trim(), "S")).Trim
                                End If

                            ElseIf rdbPromedio.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dts3.Rows(W).Item("cidprodu01").ToString().Trim() & " AND cidalmacen=0 AND Cfechaco01<=" + d.ToString("{^yyyy/MM/dd}") + "order BY Cfechaco01 desc", "S")).Trim
                                Else
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto").ToString().Trim() & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" + d.ToString("yyyyMMdd") + "' order BY CFECHACOSTOH desc", "S")).Trim
                                End If

                            ElseIf rdbUltimoCosto.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dts3.Rows(W).Item("cidprodu01").ToString().Trim() + " AND cidalmacen=0 AND Cfechaco01<=" + d.ToString("{^yyyy/MM/dd}") + "order BY Cfechaco01 desc", "S")).Trim
                                Else
                                    scostoh = CStr(iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto").ToString().Trim() + " AND CIDALMACEN=0 AND CFECHACOSTOH<='" + d.ToString("yyyyMMdd") + "' order BY CFECHACOSTOH desc", "S")).Trim
                                End If

                            ElseIf rdbCostoSistema.Checked = True Then
                                ' Here sPromedio carries the substitute's name and sProducto is
                                ' empty. dCostoDir therefore receives (name, id, "") in the same
                                ' order as in the component call.
                                sPromedio = dts3.Rows(W).Item(1).ToString.Trim
                                sCodigoProd = dts3.Rows(W).Item(2).ToString.Trim
                                sProducto = ""
                                scostoh = Str(dCostoDir(sPromedio, sCodigoProd, sProducto))

                            ElseIf rdbCostoMovimiento.Checked = True Then

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    Dim sCantOriginal As String

                                    sCantOriginal = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND cidprodu01=" & dts3.Rows(W).Item("cidprodu01") & " AND ciddocum02=33", "S")
                                    If (sCantOriginal = "" Or sCantOriginal = "NULL") Then
                                        sCantOriginal = "0"
                                    End If
                                    Dim sCuantos As String

                                    If (sCantOriginal = "0") Then
                                        scostoh = "0"
                                    Else
                                        sCuantos = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES*ccostoca01)," & OdbConnection.iDecimalesUnidades & ")", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND cidprodu01=" & dts3.Rows(W).Item("cidprodu01") & " AND ciddocum02=33", "S")
                                        If (sCuantos = "" Or sCuantos = "NULL") Then
                                            sCuantos = "0"
                                        End If

                                        scostoh = CDbl(sCuantos) / CDbl(sCantOriginal)
                                    End If

                                Else
                                    Dim sCantOriginal As String

                                    sCantOriginal = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "admmovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto") & " AND CIDDOCUMENTODE=33", "S")
                                    If (sCantOriginal = "" Or sCantOriginal = "NULL") Then
                                        sCantOriginal = "0"
                                    End If
                                    If (sCantOriginal = "0") Then
                                        scostoh = "0"
                                    Else
                                        scostoh = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * CCOSTOCAPTURADO)/sum(CUNIDADES)," & OdbConnection.iDecimalesUnidades & ")", "admmovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto") & " AND CIDDOCUMENTODE=33", "S")
                                    End If
                                End If
                            End If

                            Dim rFactor As Double
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The factor is taken from the parent product's unidad_conversion
                                ' entry, reached through sustitucionmulti from the substitute's
                                ' code. Only a positive value applies it.
                                rFactor = CDbl(iCLSdevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "WHERE M05.CCODIGOP01='" & dts3.Rows(W).Item("CCODIGOP01") & "'", "I"))
                            Else
                                rFactor = CDbl(iCLSdevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "WHERE M05.CCODIGOPRODUCTO='" & dts3.Rows(W).Item("CCODIGOPRODUCTO") & "'", "I"))
                            End If
                            If rFactor > 0 Then
                                ' The required quantity is rebuilt from the component's reservado
                                ' times the factor, rounded to 2 decimals.
                                Dim rCantFactorSust As Double = CDbl(FormatNumber(CDbl(dts2.Rows(Z).Item("reservado")) * rFactor, 2))
                                rCantReq1 = CDbl(FormatNumber(rCantReq1 * rFactor, OdbConnection.iDecimalesUnidades))
                                rRealConsumidoORD = rCantFactorSust
                                sNombreInsumo = "*" & sNombreInsumo
                                bCarga = True
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Returned units are counted for the substitute's own product id,
                                ' again limited to type 32 marked 'DEV'.
                                sDevoluciones = CStr(iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "mgw10010", "where ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and cidprodu01=" & dts3.Rows(W).Item("cidprodu01") & " and ciddocum02=32 and ctextoex02='DEV'", "S"))
                            Else
                                sDevoluciones = CStr(iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "admmovimientos", "where ctextoextra1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' and cidproducto=" & dts3.Rows(W).Item("cidproducto") & " and ciddocumentode=32 and ctextoextra2='DEV'", "S"))
                            End If
                            If sDevoluciones = "NULL" Or sDevoluciones = "" Then
                                sDevoluciones = "0"
                            End If

                            If scostoh = "NULL" Or scostoh = "" Then
                                scostoh = "0"
                            End If
                            ' rRealConsumidoAC still holds the value from before this substitute's
                            ' own sum further down. On the first substitute that is the
                            ' component's consumed quantity, and afterwards it is the previous
                            ' substitute's. The estimated cost is then recomputed as reservado
                            ' times the substitute's unit cost, which replaces the factor-scaled
                            ' value.
                            rTotalDif = CDbl(FormatNumber((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * CDbl(scostoh), OdbConnection.iDecimalesUnidades))
                            rCantReq1 = CDbl(FormatNumber(CDbl(dts2.Rows(Z).Item("reservado")) * CDbl(scostoh), OdbConnection.iDecimalesUnidades))
                            If rCantReq1 = 0 Or Double.IsNaN(rCantReq1) Then
                                rTotal3 = 0
                            Else
                                ' Substitute cost percentages are rounded to 2 decimals, whereas
                                ' component rows round to whole units.
                                rTotal3 = CDbl(FormatNumber((rTotalDif - rCantReq1) / rCantReq1 * 100, 2))
                                If Double.IsNaN(rTotal3) Then
                                    rTotal3 = 0
                                End If
                            End If

                            ' rCantReq0 is only raised here and never cleared. Otherwise it keeps
                            ' the value set for the component.
                            If rRealConsumidoAC < dts2.Rows(Z).Item("cantidad") Then
                                rCantReq0 = CDbl(dts2.Rows(Z).Item("cantidad"))
                            End If
                            sPorcDif = FormatNumber((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * 100 / rRealConsumidoORD - 100, OdbConnection.iDecimalesUnidades) & "%"
                            ' For "MA-3" substitute rows, the required quantity is shown as 0 and
                            ' the quantity percentage as 0%.
                            If dts2.Rows(Z).Item("seriedoc").ToString().Trim() = "MA-3" Then
                                rRealConsumidoORD = 0
                                sPorcDif = FormatNumber(0, OdbConnection.iDecimalesUnidades) & "%"
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The substitute's own consumed units on this order, with
                                ' CIMPORTE04 equal to the line's codigo. This value is what the
                                ' substitute row displays.
                                SCadenaCambio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND cidprodu01=" & dts3.Rows(W).Item("cidprodu01") & " AND ciddocum02=33 AND CIMPORTE04 =" & dt.Rows(Y).Item("codigo"), "S").Trim()
                            Else
                                SCadenaCambio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" + dts.Rows(X).Item("ordprod").ToString().Trim() + "' AND CIDPRODUCTO=" & dts3.Rows(W).Item("cidproducto") & " AND CIDDOCUMENTODE=33 AND CIMPORTEEXTRA4 =" & dt.Rows(Y).Item("codigo"), "S").Trim()
                            End If

                            If SCadenaCambio = "NULL" Or SCadenaCambio = "" Then
                                SCadenaCambio = "0"
                            End If

                            rRealConsumidoAC = CDbl(SCadenaCambio)
                            ' The substitute row leaves the line columns (1–2) and the cantidad
                            ' column (21) blank, and carries the component's seriedoc and proceso.
                            dgvReporte.Rows.Add(dts.Rows(X).Item("ordprod"), "", "", dts3.Rows(W).Item(0), dts3.Rows(W).Item(1), FormatNumber(rRealConsumidoAC, OdbConnection.iDecimalesUnidades), FormatNumber(rCantReq0, OdbConnection.iDecimalesUnidades), FormatNumber(sDevoluciones, OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones), OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoORD, OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones) - rRealConsumidoORD, OdbConnection.iDecimalesUnidades), sPorcDif, FormatNumber((rRealConsumidoAC + rCantReq0 - CDbl(sDevoluciones)) * CDbl(scostoh), OdbConnection.iDecimalesUnidades), FormatNumber(rRealConsumidoORD * CDbl(scostoh), OdbConnection.iDecimalesUnidades), FormatNumber(rTotalDif - rCantReq1, OdbConnection.iDecimalesUnidades), FormatNumber(rTotal3, OdbConnection.iDecimalesUnidades) & "%", "", "", "", dts2.Rows(Z).Item("seriedoc"), dts2.Rows(Z).Item("proceso"), "")

                            ' Each figure of the new row is added to its subtotal, and the
                            ' subtotal is written back into the component row. For example, a
                            ' component consumed of 8 plus a substitute consumed of 2 shows 10.
                            rTotalConsumido = CDbl(rTotalConsumido + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(5).Value)
                            dgvReporte.Rows(iFila).Cells(5).Value = FormatNumber(rTotalConsumido, OdbConnection.iDecimalesUnidades)
                            rTotalAdicional = CDbl(rTotalAdicional + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(6).Value)
                            dgvReporte.Rows(iFila).Cells(6).Value = FormatNumber(rTotalAdicional, OdbConnection.iDecimalesUnidades)
                            rTotalDevoluciones = CDbl(rTotalDevoluciones + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(7).Value)
                            dgvReporte.Rows(iFila).Cells(7).Value = FormatNumber(rTotalDevoluciones, OdbConnection.iDecimalesUnidades)
                            rTotalNeto = CDbl(rTotalNeto + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(8).Value)
                            dgvReporte.Rows(iFila).Cells(8).Value = FormatNumber(rTotalNeto, OdbConnection.iDecimalesUnidades)
                            rTotalRequerido = CDbl(rTotalRequerido + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(9).Value)
                            dgvReporte.Rows(iFila).Cells(9).Value = FormatNumber(rTotalRequerido, OdbConnection.iDecimalesUnidades)
                            rTotalDifCant = CDbl(rTotalDifCant + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(10).Value)
                            dgvReporte.Rows(iFila).Cells(10).Value = FormatNumber(rTotalDifCant, OdbConnection.iDecimalesUnidades)

                            ' Percentages are parsed by dropping the trailing "%" and then added
                            ' together. A component at 20% with one substitute at −5% therefore
                            ' shows 15%, a sum rather than a recomputed ratio.
                            sPorcentaje = CStr(dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(11).Value)
                            sPorcentaje = sPorcentaje.Substring(0, sPorcentaje.Length - 1)
                            rTotalPorcDif += CDbl(sPorcentaje)
                            dgvReporte.Rows(iFila).Cells(11).Value = FormatNumber(rTotalPorcDif, OdbConnection.iDecimalesUnidades) & "%"

                            rTotalCostoReal = CDbl(rTotalCostoReal + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(12).Value)
                            dgvReporte.Rows(iFila).Cells(12).Value = FormatNumber(rTotalCostoReal, OdbConnection.iDecimalesUnidades)
                            rTotalCostoEst = CDbl(rTotalCostoEst + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(13).Value)
                            dgvReporte.Rows(iFila).Cells(13).Value = FormatNumber(rTotalCostoEst, OdbConnection.iDecimalesUnidades)
                            rTotalDifCosto = CDbl(rTotalDifCosto + dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(14).Value)
                            dgvReporte.Rows(iFila).Cells(14).Value = FormatNumber(rTotalDifCosto, OdbConnection.iDecimalesUnidades)

                            ' The cost percentage column is accumulated the same way, starting
                            ' from the component's rTotal3.
                            sPorcentaje = CStr(dgvReporte.Rows(dgvReporte.Rows.Count - 1).Cells(15).Value)
                            sPorcentaje = sPorcentaje.Substring(0, sPorcentaje.Length - 1)
                            rTotalPorcCosto += CDbl(sPorcentaje)
                            dgvReporte.Rows(iFila).Cells(15).Value = FormatNumber(rTotalPorcCosto, OdbConnection.iDecimalesUnidades) & "%"
                        Next
                    Next

                Next

            Next

            ' Added once, after all the orders, when any row received a conversion factor. It
            ' explains the '*' prefix on names.
            If bCarga = True Then 'AGREGO LOS FACTORES DE CONVERSIÓN
                dgvReporte.Rows.Add("", "", "", "", "* Insumos con Factor de conversión", "", "", "", "", "", "", "", "", "", "", "")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
