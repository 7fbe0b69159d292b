' Builds the lot or import-record layers for the raw-material row being edited and splits each
' layer's units across production orders in proportion to each order's weight. Orders come from
' planea_produccion by folio range, by date range, or by the keys listed in dgvDestino, with
' separate SQL for AdminPAQ tables and for the adm tables. A first pass adds one entry per order
' and per layer with units to the shared OdbConnection.lstCapas and totals the weights. A second
' pass rescales those entries in place. ListaEnteros normalizes the comma-separated integer lists
' that are pasted into the SQL.
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Security.Policy
Imports System.ServiceModel.Channels
Imports ExpandableGridViewCS
Imports itextsharp.text
Imports Librerias.classes
Imports Librerias.ComercialProduccion
Imports Librerias.Modelos
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.Win32
Imports Newtonsoft.Json
Imports TreeListView

Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iRenEnter must point at the material row whose layers are shown in dgvCapas. dsuma is only
    ''' read here: its value is formatted into column 4 of that row at the end.
    ''' </summary>
    Private Sub llenarListaCapas(ByRef dsuma As Double)
        Call cargando()
        Dim scodigoP As String = Nothing
        Dim ordprod As String
        Dim folio As String = cmbFolioInicio.Text
        Dim folio2 As String = cmbFolioFin.Text
        Dim TABLAEXIST As DataTable = Nothing
        Dim dsumaeleme As Double = 0
        Dim control As Integer = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value).Replace("'", "''") & "'", "I")
        ' Column 5 of the material row holds the product ids for the IN clauses below.
        ' ListaEnteros turns them into a plain integer list or throws before any query runs.
        scodigoP = ListaEnteros(dgvMateriaPrima.Item(5, iRenEnter).Value)
        Dim sumaconsumos As Double
        If rdbFolio.Checked Then
            ' The combo text holds the order number first (orden + folio + "->" + tipodoc).
            folio = ListaEnteros(ClsFuncionesTK.NumeroDeOrden(folio))
            ' Both bounds pass through ListaEnteros, so only integers reach the BETWEEN.
            folio2 = ListaEnteros(ClsFuncionesTK.NumeroDeOrden(folio2))
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The ordprod key is the trimmed STR(orden)+folio, then "->", then tipodoc, plus
                ' "_"+seriedoc when there is a series. For example, orden 15, folio "A" and
                ' tipodoc "OP" give "15A->OP", and series "X" gives "15A->OP_X".
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                   "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01",
                                                   "where BETWEEN(orden," & folio & "," & folio2 & ") and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
            Else
                ' The CASE treats a NULL series like an empty one, while the IIF on the AdminPAQ
                ' side tests only for ''.
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                         "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                         "where orden between " & folio & " and " & folio2 & " and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
            End If
        ElseIf rdbFecha.Checked Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' This query picks planned orders (tipodoc 'P', seccion 3 to 6) whose document of
                ' type 2 has a date inside the picked range.
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                         "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                         "where seccion between 3 and 6 and M8.cfecha between '" & dtpFechaI.Value.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.Value.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
                ' Merge adds the 'OP' orders whose transacciodocto date falls in the same range.
                ' That date is read with style 103, which is day/month/year.
                TABLAEXIST.Merge(iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                             "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                             "where CONVERT(date,fecha,103) between '" & dtpFechaI.Value.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.Value.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & scodigoP & ") order by orden").Tables(0))
            Else
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                         "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                         "where seccion between 3 and 6 and M8.cfecha between '" & dtpFechaI.Value.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.Value.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
                TABLAEXIST.Merge(iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                             "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                             "where CONVERT(date,fecha,103) between '" & dtpFechaI.Value.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.Value.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & scodigoP & ") order by orden").Tables(0))
            End If
        ElseIf rdbLibre.Checked Then
            Dim IN_ord As String = Nothing
            Dim i2 As Integer
            ' For example, rows "15A->OP" and "16B->P" build "'15A->OP','16B->P',". Quotes inside
            ' a key are doubled.
            For i2 = 0 To dgvDestino.RowCount - 1 Step 1
                ' Column 1 holds the ordprod key in the same format the query builds.
                IN_ord = IN_ord & "'" & dgvDestino(1, i2).Value.ToString.Trim.Replace("'", "''") & "',"
            Next
            ' This step drops the trailing comma left by the loop.
            IN_ord = IN_ord.Substring(0, IN_ord.Length - 1)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Matching is done on the full computed key, so each key in dgvDestino must repeat
                ' its trimming and series suffix exactly.
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                         "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01",
                                                         "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & IN_ord & ") and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
            Else
                TABLAEXIST = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                      "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                      "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END in(" & IN_ord & ") and idprodu01 in(" & scodigoP & ") order by orden").Tables(0)
            End If
        End If
        ' First pass. Each order gets a weight, and every layer with units gets one entry tagged
        ' with that order.
        For i3 As Integer = 0 To TABLAEXIST.Rows.Count - 1 Step 1
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If rdbConsumo.Checked = True Then
                    ' In consumption mode the weight is the sum of units on type-33 movements
                    ' whose extra text is the order key and whose product is the row's product.
                    ' Otherwise the weight is the planned cantidad of that planea_produccion row.
                    dsumaeleme = iclsDevuelveDts.DevuelveValor("sum(cunidades) consumos", "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01", "WHERE ciddocum02=33 AND M10.ctextoex01='" & TABLAEXIST.Rows(i3).Item("ordprod").ToString.Trim.Replace("'", "''") & " ' AND M5.ccodigop01='" & TABLAEXIST.Rows(i3).Item("ccodigop01").ToString.Trim.Replace("'", "''") & "'", "I").Trim
                Else
                    dsumaeleme = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & TABLAEXIST.Rows(i3).Item("ident").ToString.Trim, "I")
                End If
            Else
                If rdbConsumo.Checked = True Then
                    dsumaeleme = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & TABLAEXIST.Rows(i3).Item("ordprod").ToString.Trim.Replace("'", "''") & " ' and M5.CCODIGOPRODUCTO='" & TABLAEXIST.Rows(i3).Item("ccodigop01").ToString.Trim.Replace("'", "''") & "'", "I").Trim
                Else
                    dsumaeleme = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & TABLAEXIST.Rows(i3).Item("ident").ToString.Trim, "I")
                End If
            End If
            ' This key is stored on each entry so that the second pass can find the order it
            ' belongs to.
            ordprod = TABLAEXIST.Rows(i3).Item("ordprod")
            For i As Integer = 0 To dgvCapas.RowCount - 1 Step 1
                ' Layers with zero or negative units in column 4 get no entry.
                If CDbl(dgvCapas.Item(4, i).Value) > 0 Then
                    ' The label picks between the lot layout and the import-record layout, and
                    ' their column positions differ. A lot starts with iPartida 0: it goes out on its
                    ' order's movement (documentoAltonivel matches order, product and warehouse).
                    If lblCapa.Text = "Asignación de Lotes" Then
                        OdbConnection.lstCapas.Add(New OdbConnection.clsCapas() With {.sNumeroLote = dgvCapas.Item(0, i).Value, .sFechaFabricacion = dgvCapas.Item(1, i).Value, .sFechaCaducidad = dgvCapas.Item(2, i).Value, .dUnidades = dgvCapas.Item(4, i).Value,
                                               .sCodigoP = dgvMateriaPrima.Item(0, iRenEnter).Value, .sCodigoA = dgvMateriaPrima.Item(2, iRenEnter).Value, .iIdCapas = dgvCapas.Item(5, i).Value, .sOrdProd = ordprod, .iPartida = 0})
                    Else
                        OdbConnection.lstCapas.Add(New OdbConnection.clsCapas() With {.sPedimento = dgvCapas.Item(7, i).Value, .sFechaPedimento = dgvCapas.Item(1, i).Value, .sAduana = dgvCapas.Item(8, i).Value, .dUnidades = dgvCapas.Item(4, i).Value,
                                               .sCodigoP = dgvMateriaPrima.Item(3, iRenEnter).Value, .sCodigoA = dgvMateriaPrima.Item(4, iRenEnter).Value, .iIdCapas = dgvCapas.Item(16, i).Value, .sOrdProd = ordprod})
                    End If
                End If
            Next
            ' sumaconsumos ends as the total weight of all orders and is the denominator in the
            ' second pass.
            sumaconsumos += dsumaeleme
        Next
        ' Second pass. It covers every entry in the shared list whose code equals column 0 of the
        ' material row, including entries added before this call. For example, a 10-unit layer and
        ' orders weighing 30 and 70 give a total of 100. The layer's two entries become 3 and 7.
        For i1 As Integer = 0 To OdbConnection.lstCapas.Count - 1 Step 1
            Dim repPorc As Double = 0
            Dim reparte As Double = 0
            If OdbConnection.lstCapas(i1).sCodigoP = dgvMateriaPrima.Item(0, iRenEnter).Value Then
                ' repPorc is the layer's share of the total weight. In that example it is 10 / 100
                ' = 0.1.
                repPorc = OdbConnection.lstCapas(i1).dUnidades / sumaconsumos
                ' The weight is queried again for each order, because dsumaeleme holds only the
                ' last order's value from the first pass.
                For i As Integer = 0 To TABLAEXIST.Rows.Count - 1 Step 1
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        If rdbConsumo.Checked = True Then
                            dsumaeleme = iclsDevuelveDts.DevuelveValor("sum(cunidades) consumos", "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01", "WHERE ciddocum02=33 AND M10.ctextoex01='" & TABLAEXIST.Rows(i).Item("ordprod").ToString.Trim.Replace("'", "''") & " ' AND M5.ccodigop01='" & TABLAEXIST.Rows(i).Item("ccodigop01").ToString.Trim.Replace("'", "''") & "'", "I").Trim
                        Else
                            dsumaeleme = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & TABLAEXIST.Rows(i).Item("ident").ToString.Trim, "I")
                        End If
                    Else
                        If rdbConsumo.Checked = True Then
                            dsumaeleme = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & TABLAEXIST.Rows(i).Item("ordprod").ToString.Trim.Replace("'", "''") & " ' and M5.CCODIGOPRODUCTO='" & TABLAEXIST.Rows(i).Item("ccodigop01").ToString.Trim.Replace("'", "''") & "'", "I").Trim
                        Else
                            dsumaeleme = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & TABLAEXIST.Rows(i).Item("ident").ToString.Trim, "I")
                        End If
                    End If
                    ' Only the order whose key matches the entry changes its units. Entries for
                    ' other orders are left as they are.
                    If OdbConnection.lstCapas(i1).sOrdProd = TABLAEXIST.Rows(i).Item("ordprod").ToString.Trim Then
                        reparte = dsumaeleme * repPorc
                        ' The result is rounded to iDecimalesUnidades. With 2 decimals, 10 units
                        ' over three equal orders give 3.33 each, so the parts can differ slightly
                        ' from the layer's units.
                        OdbConnection.lstCapas(i1).dUnidades = FormatNumber(reparte, OdbConnection.iDecimalesUnidades, True, False, True)
                    End If
                Next
            End If
        Next
        dgvMateriaPrima.Rows(iRenEnter).Selected = True
        dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Item(1, iRenEnter)
        ' The material row's quantity column gets dsuma, formatted with the unit decimals.
        dgvMateriaPrima.Item(4, iRenEnter).Value = FormatNumber(dsuma, OdbConnection.iDecimalesUnidades, True, False, True)
        pnlMovCapas.Visible = False
        PnlRango.Enabled = True
        dgvMateriaPrima.Focus()
        dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Rows(dgvMateriaPrima.CurrentRow.Index).Cells(3)
        dgvMateriaPrima.RefreshEdit()
    End Sub

    ''' <summary>
    ''' ListaEnteros splits on commas and re-emits each piece as a parsed Long. For example, "007,
    ''' 12" becomes "7,12". An empty or non-numeric piece makes Long.Parse throw, so only integers
    ''' are joined into the result.
    ''' </summary>
    Private Shared Function ListaEnteros(ByVal valor As String) As String
        Dim partes As String() = valor.Split(","c)
        For p As Integer = 0 To partes.Length - 1
            ' Invariant culture keeps the parse and the output independent of the user's locale
            ' settings.
            partes(p) = Long.Parse(partes(p).Trim, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", partes)
    End Function
End Class
