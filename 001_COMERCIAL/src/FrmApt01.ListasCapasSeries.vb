' Loads product characteristic lists, inventory lots and serial numbers for a production form.
' Each query runs against either the AdminPAQ tables or the adm* tables, chosen by
' OdbConnection.sTipoSistema. llenarLista appends comma-joined strings to the shared
' OdbConnection.lstCaracteristicas, and buscarLista scans that same list by splitting each entry
' on "|" and comparing its first piece. llenarCapas and llenarSeries read movements of document
' type 32 whose extra text equals the order in CmbOrdPro, then refill dgvCapasDev and
' dgvSeriesDev. Both query only for a "Salida" movement with the matching layer type; otherwise
' they just leave their grid cleared.
Imports System.Drawing.Drawing2D
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as an entry's text before its first "|" equals sCodProd under the =
    ''' operator; an entry with no "|" is compared whole.
    ''' </summary>
    Public Function buscarLista(ByVal sCodProd As String) As Boolean
        ' Starting at False makes an empty list or a full scan with no match return False.
        buscarLista = False
        For i As Integer = 0 To OdbConnection.lstCaracteristicas.Count - 1
            Dim _listaCaracts As String = OdbConnection.lstCaracteristicas(i)
            ' Split always yields at least one element, so index 0 exists even without a
            ' delimiter, e.g. "A01|x" gives "A01" and "A01" gives "A01".
            Dim delimitado() As String = _listaCaracts.Split(New Char() {"|"c})
            If delimitado(0) = sCodProd Then
                buscarLista = True
                Exit For
            End If
        Next i
    End Function
    ''' <summary>
    ''' Adds one string per tblEstrucCaracteristicas row of the product and parent code to
    ''' OdbConnection.lstCaracteristicas, without clearing what is already there.
    ''' </summary>
    Private Sub llenarLista(ByVal iIdProdu As String, ByVal sCodPad As String, ByVal dCantExpl As Double)
        Try
            ' Three correlated subqueries turn idcaract01..03 into value text, and the fourth
            ' column scales the quantity, e.g. cantidad 2 with dCantExpl 3 gives 6. dCantExpl is
            ' concatenated as text and iIdProdu goes in unquoted, while sCodPad has its quotes
            ' doubled.
            Dim dtCaract As DataTable = iclsDevuelveDts.DevuelveDTS("(select CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA1 where ECP.idcaract01=CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),(select CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA2 where ECP.idcaract02=CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),(select CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA3 where ECP.idcaract03=CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),ECP.cantidad*" & dCantExpl, _
                                                                    "tblEstrucCaracteristicas ECP", _
                                                                    "where ECP.idprodu01=" & iIdProdu & " and idcodpad='" & Replace(sCodPad, "'", "''") & "'", 1).Tables(0)

            ' Looks up the product code for iIdProdu; it becomes the first field of every string
            ' built below.
            Dim sNomCaract As String = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), _
                                                                      IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), _
                                                                      IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & iIdProdu, "S")
            For i As Integer = 0 To dtCaract.Rows.Count - 1
                ' Trace: code "P1", values "Rojo", "(Ninguno)", "M" and quantity 6 produce
                ' "P1,Rojo,M,6", so field counts vary between rows.
                Dim _sCaract As String = sNomCaract & ","
                For j As Integer = 0 To dtCaract.Columns.Count - 1
                    ' Cells whose trimmed text is "(Ninguno)" are left out entirely rather than
                    ' kept as empty fields.
                    If dtCaract(i)(j).ToString().Trim() <> "(Ninguno)" Then
                        _sCaract = _sCaract & dtCaract(i)(j) & ","
                    End If
                Next j
                ' There is always at least the comma after the product code, so removing the last
                ' character never gets a negative length.
                _sCaract = _sCaract.Substring(0, _sCaract.Length - 1)
                OdbConnection.lstCaracteristicas.Add(_sCaract)
            Next i
        Catch ex As Exception
            ' Any failure is only shown as a message; strings already added for earlier rows stay
            ' in the list.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows in dgvCapasDev the lot layers tied to the order's movements of this product.
    ''' </summary>
    Private Sub llenarCapas(ByRef sIdProd As String, ByRef sAlmacen As String, ByRef stipo As String)
        Dim dtCapas As New DataTable
        Try
            ' Only an exit movement of lots is queried; otherwise dtCapas stays an empty table and
            ' the grid below is still cleared.
            If (stipo = "LOTES") And (OdbConnection.tipoMovimiento = "Salida") Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Picks distinct layers of type 3 reached through the movement-layer link,
                    ' with the three lot fields from tblMovExt; CCANTIDAD is a constant 0 that
                    ' seeds the quantity column.
                    dtCapas = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIM01 AS CIDMOVIMIENTO, " & _
                                                          "me.loteop as LOTEOP, " & _
                                                          "me.loteprod as LOTEPROD, " & _
                                                          "me.lotecom as LOTECOM, " & _
                                                          "cp.CCOSTO as COSTO_LOTE, " & _
                                                          "cp.CFECHAFA01 as CFECHAFABRICACION, " & _
                                                          "cp.CFECHACA01 as CFECHACADUCIDAD, " & _
                                                          "cp.CEXISTEN01 as CEXISTENCIA, " & _
                                                          "0 as CCANTIDAD, " & _
                                                          "cp.CIDCAPA AS CIDCAPA, " & _
                                                          "d.CFOLIO as CFOLIO", _
                                                          "MGW10010 m " & _
                                                          "inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 " & _
                                                          "inner join MGW10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01 " & _
                                                          "inner join MGW10025 cp on mc.CIDCAPA = cp.CIDCAPA " & _
                                                          "inner join tblMovExt me on m.CIDDOCUM01 = me.ciddocumen and m.CIDMOVIM01 = me.cidmovimie " & _
                                                          "inner join MGW10003 a on cp.CIDALMACEN = a.CIDALMACEN", _
                                                          "where m.CIDDOCUM02 = 32 and " & _
                                                          "m.CTEXTOEX01 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and " & _
                                                          "m.CIDPRODU01 = " & sIdProd & " and " & _
                                                          "cp.CTIPOCAPA = 3" & _
                                                          " order by m.CIDMOVIM01 asc", 1).Tables(0)
                Else
                    ' Same query over the adm* table names; the aliases match the AdminPAQ branch
                    ' so the grid loop reads both results alike.
                    dtCapas = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIMIENTO AS CIDMOVIMIENTO, " & _
                                                          "me.loteop as LOTEOP, " & _
                                                          "me.loteprod as LOTEPROD, " & _
                                                          "me.lotecom as LOTECOM, " & _
                                                          "cp.CCOSTO as COSTO_LOTE, " & _
                                                          "cp.CFECHAFABRICACION as CFECHAFABRICACION, " & _
                                                          "cp.CFECHACADUCIDAD as CFECHACADUCIDAD, " & _
                                                          "cp.CEXISTENCIA as CEXISTENCIA, " & _
                                                          "0 as CCANTIDAD, " & _
                                                          "cp.CIDCAPA AS CIDCAPA, " & _
                                                          "d.CFOLIO as CFOLIO", _
                                                          "admMovimientos m " & _
                                                          "inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO " & _
                                                          "inner join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO " & _
                                                          "inner join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA " & _
                                                          "inner join tblMovExt me on m.CIDDOCUMENTO = me.ciddocumen and m.CIDMOVIMIENTO = me.cidmovimie " & _
                                                          "inner join admAlmacenes a on cp.CIDALMACEN = a.CIDALMACEN", _
                                                          "where m.CIDDOCUMENTODE = 32 and " & _
                                                          "m.CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and " & _
                                                          "m.CIDPRODUCTO = " & sIdProd & " and " & _
                                                          "cp.CTIPOCAPA = 3" & _
                                                          " order by m.CIDMOVIMIENTO asc", 6).Tables(0)
                End If
            End If
            ' Clearing first keeps repeated calls from piling up rows.
            dgvCapasDev.Rows.Clear()
            For i As Integer = 0 To dtCapas.Rows.Count - 1
                ' Repeats the query condition, so rows are added only when that branch filled the
                ' table.
                If (stipo = "LOTES") And (OdbConnection.tipoMovimiento = "Salida") Then
                    ' Cell order must match dgvCapasDev's columns. With IncludeLeadingDigit off, 0
                    ' at 2 decimals shows as ".00"; CDate on a null date throws, which the Catch
                    ' below reports.
                    dgvCapasDev.Rows.Add(dtCapas(i)("CIDMOVIMIENTO"), _
                                         dtCapas(i)("LOTEOP"), _
                                         dtCapas(i)("LOTEPROD"), _
                                         dtCapas(i)("LOTECOM"), _
                                         FormatNumber(dtCapas(i)("COSTO_LOTE"), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True), _
                                         FormatDateTime(CDate(dtCapas(i)("CFECHAFABRICACION")), DateFormat.ShortDate), _
                                         FormatDateTime(CDate(dtCapas(i)("CFECHACADUCIDAD")), DateFormat.ShortDate), _
                                         dtCapas(i)("CEXISTENCIA"), _
                                         FormatNumber(dtCapas(i)("CCANTIDAD"), OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False), _
                                         dtCapas(i)("CIDCAPA"), _
                                         dtCapas(i)("CFOLIO"))
                End If
            Next i

        Catch ex As Exception
            ' A failed query or conversion leaves the grid with the rows added before the error.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the form-level sTipoCapa instead of a parameter, and has no Try, so query errors reach
    ''' the caller.
    ''' </summary>
    Private Sub llenarSeries(ByRef sIdProd As String, ByRef sAlmacen As String)
        Dim dtSeriesDev As New DataTable
        ' For any other type or movement the table stays empty, and the code below still resets
        ' the grid and counter.
        If (sTipoCapa = "SERIES") And (OdbConnection.tipoMovimiento = "Salida") Then
            Dim sIdAlma As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Turns the warehouse code into its id, which is inserted unquoted into the series
                ' filter.
                sIdAlma = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "where ccodigoa01='" + Replace(sAlmacen, "'", "''") + "'", "S").Trim()
                ' Selects active serials (CESTADO = 1) in that warehouse, linked to the order's
                ' type-32 movements of the product, ordered by movement and then serial id.
                dtSeriesDev = iclsDevuelveDts.DevuelveDTS("distinct ns.CNUMEROS01 as CNUMEROSERIE, ns.CIDSERIE as CIDSERIE, ns.CCOSTO as CCOSTO, d.CFOLIO as CFOLIO", _
                                                          "MGW10010 m inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 " & _
                                                          "inner join MGW10036 ms on m.CIDMOVIM01 = ms.CIDMOVIM01 " & _
                                                          "inner join MGW10032 ns on ms.CIDSERIE = ns.CIDSERIE",
                                                          "where m.CIDDOCUM02 = 32 and " & _
                                                          "m.CTEXTOEX01 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and " & _
                                                          "m.CIDPRODU01 = " & sIdProd & " and " & _
                                                          "ns.CIDALMACEN = " & sIdAlma & " and " & _
                                                          "ns.CESTADO = 1" & _
                                                          " order by m.CIDMOVIM01, ns.CIDSERIE asc", 0).Tables(0)
            Else
                ' adm* variant. Unlike the AdminPAQ branch, the series query itself has no
                ' distinct, so a serial linked to several movements can appear more than once.
                sIdAlma = iclsDevuelveDts.DevuelveValor("distinct CIDALMACEN", "admAlmacenes", "where CCODIGOALMACEN='" + Replace(sAlmacen, "'", "''") + "'", "S").Trim()
                dtSeriesDev = iclsDevuelveDts.DevuelveDTS("ns.CNUMEROSERIE as CNUMEROSERIE, ns.CIDSERIE as CIDSERIE, ns.CCOSTO as CCOSTO, d.CFOLIO as CFOLIO", _
                                                          "admMovimientos m " & _
                                                          "inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO " & _
                                                          "inner join admMovimientosSerie ms on m.CIDMOVIMIENTO = ms.CIDMOVIMIENTO " & _
                                                          "inner join admNumerosSerie ns on ms.CIDSERIE = ns.CIDSERIE",
                                                          "where m.CIDDOCUMENTODE = 32 and " & _
                                                          "m.CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and " & _
                                                          "m.CIDPRODUCTO = " & sIdProd & " and " & _
                                                          "ns.CIDALMACEN = " & sIdAlma & " and " & _
                                                          "ns.CESTADO = 1" & _
                                                          " order by m.CIDMOVIMIENTO, ns.CIDSERIE asc", 31).Tables(0)
            End If
        End If
        ' Resets the grid and the serial counter on every call, even when nothing was queried.
        dgvSeriesDev.Rows.Clear()
        txtCantidadSerie.Text = "0"
        For Each row In dtSeriesDev.Rows
            ' row(1) is the second selected column, CIDSERIE, so the first and fifth cells both
            ' hold the serial id. "0" and the nada resource image fill the starting cells, and the
            ' array order must match dgvSeriesDev's columns.
            dgvSeriesDev.Rows.Add(New Object() {row(1), "0", row("CNUMEROSERIE").ToString().Trim(), My.Resources.Resources.nada, row("CIDSERIE"), row("CFOLIO")})
        Next
    End Sub
End Class
