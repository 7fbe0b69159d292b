' Builds a detailed production report for the orders the user picks on this form and hands it to
' exportarExcelDetalle. The Accept handler first turns one of three filters into a WHERE clause
' over planea_produccion and seguimiento: a folio range from two combo boxes, a date range, or the
' idents moved into dgvDestino. That clause selects a distinct list of order keys. For each key
' the handler loads the customer, the parent planning rows and their child rows, and writes one
' DtsReportes row per child. Every query goes through iCLSdevuelveDts, and
' OdbConnection.sTipoSistema chooses between two SQL dialects and table sets: mgw tables with IIF,
' or adm tables with CASE and convert.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports Conexion

Partial Public Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in three stages that must stay in this order: check the chosen filter and build
    ''' sCondicion, load the order list with it, then expand each order into report rows. Any failed
    ''' check shows a message and leaves before the order list is loaded.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        ' dtsR is created fresh on each click, so rows from an earlier report never mix into the
        ' new one.
        Dim dtsR As New DtsReportes
        'Validar que se seleccione un filtro
        Dim fValidacion As Boolean
        ' fValidacion is True only when none of the three filter buttons is checked.
        fValidacion = rdbFolio.Checked = False And rdbFecha.Checked = False And rdbLibre.Checked = False
        If fValidacion = True Then
            MsgBox("Debes seleccionar un filtro", vbOKOnly, "LORLEREL i Producción")
            Exit Sub
        End If

        Dim sClaveConcep As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
        Dim sFolios As String = Nothing
        Dim sCondicion As String = Nothing
        If rdbFolio.Checked = True Then
            ' FindString returns -1 when no list item starts with the typed text, so a folio typed
            ' by hand must be the start of one of the listed items.
            If cmbFolioInicio.FindString(cmbFolioInicio.Text) < 0 Or cmbFolioInicio.Text = "" Then
                MsgBox("El folio de inicio no existe", vbOKOnly)
                Exit Sub
            End If
            If cmbFolioFin.FindString(cmbFolioFin.Text) < 0 Or cmbFolioFin.Text = "" Then
                MsgBox("El folio final no existe", vbOKOnly)
                Exit Sub
            End If

            ' The selected item's Value holds two parts split at its first comma, so the value
            ' must contain a comma. For "120,3" the part before the comma becomes inicEsp ("120")
            ' and the part after it becomes inicOrd ("3").
            Dim sFolInicio As String = cmbFolioInicio.SelectedItem.Value
            Dim inicEsp As String = sFolInicio.Substring(0, sFolInicio.IndexOf(","))
            Dim inicOrd As String = sFolInicio.Substring(sFolInicio.IndexOf(",") + 1)

            ' The end folio is split the same way.
            Dim sFolFin As String = cmbFolioFin.SelectedItem.Value
            Dim finEsp As String = sFolFin.Substring(0, sFolFin.IndexOf(","))
            Dim finOrd As String = sFolFin.Substring(sFolFin.IndexOf(",") + 1)

            ' Only the parts before the comma reach the SQL; the parts after it only decide
            ' between an exact match and a range. A start of "120,3" and an end of "150,1" give
            ' orden between 120 and 150, while "120,3" for both gives orden = 120.
            If inicEsp = finEsp And inicOrd = finOrd Then 'Igual orden sin espacio
                ' Every filter keeps the same base: section 1, top-level rows (padre '0') and a
                ' tracking state of at least 21.
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND planea_produccion.orden =" & inicEsp & ""
            Else 'Diferente Orden sin espacio
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND (planea_produccion.orden >= " & inicEsp & " and planea_produccion.orden <= " & finEsp & ")"
            End If
        ElseIf rdbFecha.Checked = True Then
            'Inicializar Fechas
            Dim dFechaInicial As Date = Date.MinValue
            Dim dFechaFinal As Date = Date.MinValue
            ' FormatDateTime returns a short-date string that is converted back to Date, so both
            ' bounds land at midnight and the time of day in the pickers is dropped.
            dFechaInicial = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
            dFechaFinal = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)

            'Variables
            Dim inicOP As String = "0"
            Dim finOP As String = "0"
            Dim inicProd As String = "0"
            Dim finProd As String = "0"
            Dim movInOP As Byte = 0
            Dim movInProd As Byte = 0

            ' Both branches produce the same four bounds and two flags, but they use different
            ' tables and date functions.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' In this dialect all OP planning rows are fetched with their document date, and
                ' the date filter is applied in memory rather than in SQL.
                Dim dtsOrd As DataTable = iCLSdevuelveDts.DevuelveDTS("pp.ident, td.fecha", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep", "where td.concep = 'OP'", 0).Tables(0)
                ' The query is lazy, so id.Count and the For Each below each enumerate dtsOrd.
                ' Both see the same rows because dtsOrd is not reassigned until after the loop.
                Dim id = From lFoliOP In dtsOrd.AsEnumerable Where CDate(lFoliOP("fecha")) >= dFechaInicial And CDate(lFoliOP("fecha")) <= dFechaFinal Select New With {.ident = lFoliOP.Field(Of Object)("ident")}
                Dim cont As Integer = id.Count
                Dim cont2 As Integer = 1
                If cont > 0 Then
                    ' The bounds are the first and last matches in the order dtsOrd returns them,
                    ' not their minimum and maximum. Matches 5, 7 and 9 give inicOP "5" and finOP
                    ' "9". A single match of 5 sets only inicOP, because cont2 = 1 is tested
                    ' first, so finOP stays "0".
                    For Each folioOP In id
                        If cont2 = 1 Then
                            inicOP = folioOP.ident
                        ElseIf cont2 = cont Then
                            finOP = folioOP.ident
                        End If
                        cont2 = cont2 + 1
                    Next
                    movInOP = 1
                End If
                ' For 'P' rows the date filter runs in SQL through date(year, month, day). It
                ' takes the smallest and largest ident of planning rows whose document has concept
                ' sIdConcep.
                dtsOrd = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join mgw10008 td on pp.orden = td.CIDDOCUM01", "where pp.tipodoc = 'P' and td.cidconce01= " & sIdConcep & " and td.cfecha between date(" & dFechaInicial.Year & ", " & dFechaInicial.Month & ", " & dFechaInicial.Day & ") and date(" & dFechaFinal.Year & ", " & dFechaFinal.Month & ", " & dFechaFinal.Day & ")", 0).Tables(0)
                If dtsOrd.Rows.Count > 0 Then
                    inicProd = dtsOrd(0).Item("folmin")
                    finProd = dtsOrd(0).Item("folmax")
                    movInProd = 1
                End If
            Else


                ' This dialect converts the stored date with style 103 (dd/mm/yyyy) and compares
                ' it with yyyyMMdd literals, which SQL Server reads the same way whatever the
                ' language setting.
                Dim dtsOrd As DataTable = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,min(pp.cidmovim01)movmin,max(pp.ident)folmax,max(pp.cidmovim01)movmax", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep", "where td.concep = 'OP' and convert(date,td.fecha, 103) between '" & dFechaInicial.ToString("yyyyMMdd") & "' and '" & dFechaFinal.ToString("yyyyMMdd") & "'", 0).Tables(0)
                If dtsOrd.Rows.Count > 0 Then
                    ' An aggregate over no matching rows returns NULL, so each NULL bound is
                    ' replaced by 0 to keep the CInt checks below working.
                    If dtsOrd(0).Item("folmin") Is DBNull.Value Then
                        inicOP = 0
                    Else
                        ' inicOP takes the smallest ident, while finOP takes the smallest
                        ' cidmovim01 (movmin), as selected here.
                        inicOP = dtsOrd(0).Item("folmin")
                    End If
                    If dtsOrd(0).Item("movmin") Is DBNull.Value Then
                        finOP = 0
                    Else
                        finOP = dtsOrd(0).Item("movmin")
                    End If
                    ' The OP flag is set only when both bounds are positive.
                    If CInt(inicOP) > 0 And CInt(finOP) > 0 Then
                        movInOP = 1
                    End If
                End If

                ' The same aggregate is taken for 'P' planning rows joined to admdocumentos with
                ' document type sIdConcep over the same dates.
                dtsOrd = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,min(pp.cidmovim01)movmin,max(pp.ident)folmax,max(pp.cidmovim01)movmax", "planea_produccion pp inner join admdocumentos td on pp.orden = td.CIDDOCUMENTO", "where pp.tipodoc = 'P' and td.ciddocumentode= " & sIdConcep & " and convert(date, td.cfecha, 103) between '" & dFechaInicial.ToString("yyyyMMdd") & "' and '" & dFechaFinal.ToString("yyyyMMdd") & "'", 0).Tables(0)
                If dtsOrd.Rows.Count > 0 Then
                    ' On NULL the 0 is written into the row's cell, and inicProd and finProd keep
                    ' their initial "0".
                    If dtsOrd(0).Item("folmin") Is DBNull.Value Then
                        dtsOrd(0).Item("folmin") = 0
                    Else
                        inicProd = dtsOrd(0).Item("folmin")
                    End If
                    If dtsOrd(0).Item("movmin") Is DBNull.Value Then
                        dtsOrd(0).Item("movmin") = 0
                    Else
                        finProd = dtsOrd(0).Item("movmin")
                    End If
                End If
                ' As with OP, the 'P' flag needs both bounds to be positive.
                If CInt(inicProd) > 0 And CInt(finProd) > 0 Then
                    movInProd = 1
                End If
            End If

            ' When all four bounds are 0 the dates matched nothing, so the user is told and the
            ' handler stops.
            If CInt(inicOP) = 0 And CInt(finOP) = 0 And (CInt(inicProd) = 0 And CInt(finProd) = 0) Then
                MsgBox("No existe información con este rango de fecha inténtelo nuevamente cambiando el rango de fechas", vbOKOnly, "LORLEREL i Producción")
                Exit Sub
            End If

            ' If only one flag is set, the range is restricted to that tipodoc. If both are set,
            ' the two ranges are merged into one with no tipodoc filter. If neither is set,
            ' sCondicion stays Nothing.
            If movInOP = 1 And movInProd = 0 Then 'Existen movimientos de OP
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND planea_produccion.tipodoc='OP' AND (planea_produccion.ident>=" & inicOP & " and planea_produccion.ident<=" & finOP & ")"
            ElseIf movInOP = 0 And movInProd = 1 Then
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND planea_produccion.tipodoc='P' AND (planea_produccion.ident>=" & inicProd & " and planea_produccion.ident<=" & finProd & ")"
            ElseIf movInOP = 1 And movInProd = 1 Then
                ' The merged start is the smaller nonzero start. inicOP 50 and inicProd 40 give
                ' 40, inicOP 30 and inicProd 40 keep 30, and an inicOP of 0 takes inicProd.
                If CInt(inicOP) > CInt(inicProd) Then
                    If CInt(inicProd) <> 0 Then
                        inicOP = inicProd
                    End If
                Else
                    If CInt(inicOP) = 0 Then
                        inicOP = inicProd
                    End If
                End If
                ' The merged end is the larger end, so OP 50..80 with P 40..120 gives ident
                ' 40..120.
                If CInt(finOP) < CInt(finProd) Then
                    finOP = finProd
                End If
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND (planea_produccion.ident>=" & inicOP & " and planea_produccion.ident<=" & finOP & ")"
            End If

        ElseIf rdbLibre.Checked = True Then
            'Imprimir los seleccionados de la grilla
            If dgvDestino.RowCount > 0 Then
                Dim sFoliosTemp As String = ""
                ' Column 1 of each row in dgvDestino holds an ident, and the idents are joined
                ' with commas.
                For cont = 0 To dgvDestino.RowCount - 1
                    sFoliosTemp += dgvDestino.Item(1, cont).Value.ToString + ","
                Next
                ' Cutting at the last comma drops the trailing one: idents 12 and 15 give "12,15,"
                ' and then "12,15".
                sFoliosTemp = sFoliosTemp.Substring(0, sFoliosTemp.LastIndexOf(","))
                sCondicion = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND seguimiento.estado >= 21 AND planea_produccion.ident in (" & sFoliosTemp & ")"
            Else
                MsgBox("No existe ningún elemento seleccionado", vbExclamation)
                Exit Sub
            End If
        Else
            MsgBox("No existe ningún filtro selecionado por el momento", vbExclamation)
            Exit Sub
        End If

        Dim dtsLista As DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Each order gets a text key: the orden number joined to folio and trimmed, then "->"
            ' and tipodoc, then "_" and seriedoc when a series exists. Orden 120 with an empty
            ' folio, tipodoc OP and series A gives "120->OP_A"; without a series it gives
            ' "120->OP". The detail queries below match on this same expression, so it must stay
            ' identical in all of them. Columns 0 to 8 are the key, product name, cfechaex01,
            ' seriedoc, tipodoc and four observation fields, all read by index later.
            dtsLista = iCLSdevuelveDts.DevuelveDTS("distinct  IIF(planea_produccion.seriedoc='',RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)),RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(planea_produccion.seriedoc))) as folio,mgw10005.Cnombrep01, planea_produccion.cfechaex01,planea_produccion.seriedoc,planea_produccion.tipodoc,LEFT(transacciomovi.observmov,LEN(transacciomovi.observmov)) as observmov, PADR(LEFT(mgw10010.cobserva01, LEN(mgw10010.cobserva01)),200) as observaDoc,LEFT(TD.OBSERVDOC,LEN(TD.OBSERVDOC)) as ObservGenOP,PADR(LEFT(M08.cobserva01, LEN(M08.cobserva01)),200) as ObserGenP", "planea_produccion INNER JOIN seguimiento on planea_produccion.orden = seguimiento.cfolio INNER JOIN tblconceptostk ON seguimiento.estado = tblconceptostk.ident INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 left join transacciomovi ON  transacciomovi.idmovi = planea_produccion.cidmovim01 left join mgw10010 on mgw10010.cidmovim01 = planea_produccion.cidmovim01 left join transacciodocto TD on TD.iddocto=transacciomovi.iddocto left join mgw10008 M08 on mgw10010.ciddocum01=M08.ciddocum01", sCondicion, 0).Tables(0)
        Else
            ' This dialect also treats a NULL seriedoc as empty, and it reads the four observation
            ' fields through correlated subqueries on cidmovim01.
            dtsLista = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (planea_produccion.seriedoc='' or planea_produccion.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(planea_produccion.seriedoc)) END as folio,admProductos.Cnombreproducto, planea_produccion.cfechaex01,planea_produccion.seriedoc,planea_produccion.tipodoc,
                                                             (select distinct OBSERVMOV from transacciomovi tMov where tMov.idmovi = planea_produccion.cidmovim01) as ObservacionesMov,
                                                             (select distinct CAST(mov.COBSERVAMOV as varchar) from admMovimientos mov where mov.CIDMOVIMIENTO = planea_produccion.cidmovim01) as ObservacionesP,
                                                             (select distinct OBSERVDOC from transacciodocto tDoc inner join transacciomovi tMov1 on tDoc.iddocto=tMov1.iddocto where tMov1.idmovi=planea_produccion.cidmovim01) as ObservGenOP,
                                                             (select distinct cast(DOc1.COBSERVACIONES as varchar) from admDocumentos DOc1 inner join admMovimientos Mov1 on DOc1.CIDDOCUMENTO=Mov1.CIDDOCUMENTO where Mov1.CIDMOVIMIENTO=planea_produccion.cidmovim01) as ObserGenP", "planea_produccion INNER JOIN seguimiento on planea_produccion.orden = seguimiento.cfolio INNER JOIN tblconceptostk ON seguimiento.estado = tblconceptostk.ident INNER JOIN admProductos ON planea_produccion.idprodu01 = admProductos.cidproducto", sCondicion, 0).Tables(0)
        End If
        ' These hold the current order's customer and are declared outside the loop, so an order
        ' with no customer row reuses the previous order's values.
        Dim sCadena As String = ""
        Dim sFecha As String = ""
        Dim sClient As String = ""

        'Ciclo de los folios a repetir
        For cont = 0 To dtsLista.Rows.Count - 1
            ' num collects the leading digits of the key and stops at the first other character,
            ' so "120->OP_A" gives "120". Digits at the start of folio are included too, because
            ' folio follows orden with no separator.
            Dim num As String = ""
            Dim caracteres() As Char = dtsLista(cont).Item(0).ToString.Trim.ToCharArray() ' convertir en folio a arreglo de caracteres
            For Each caracter In caracteres ' recorrer cada caracter del arreglo
                If Char.IsDigit(caracter) Then ' validar si es un número
                    num += caracter ' concatenarlo para conformar el folio
                Else : Exit For ' salirse si es diferente a un número
                End If
            Next
            Dim dtsDatosCte As New DataTable
            Dim obsPP As String = dtsLista(cont).Item(4).ToString.Trim 'Campo Tipodoc para validar OP.
            Dim dtsDetalleOP As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Loads this order's parent detail rows from sections 1 and 2, ordered by sufijo.
                ' The indexes used below are 0 ident, 1 serie, 2 product code, 3 product name, 4
                ' process name, 5 Ent_prod, 8 codigo and 9 proceso.
                dtsDetalleOP = iCLSdevuelveDts.DevuelveDTS("ident,serie,ccodigop01,mgw10005.cnombrep01,nombre,Ent_prod,salida_act,padre,codigo,proceso,cantidad", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 INNER JOIN procesos ON planea_produccion.proceso = procesos.clave", "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" + dtsLista(cont).Item(0).ToString.Trim + "' AND (seccion=1 OR seccion=2) ORDER BY sufijo", 0).Tables(0)
                ' OP orders take the customer from the transacciodocto row with folio num; other
                ' orders take it from the document with that folio and concept 2.
                If obsPP = "OP" Then
                    dtsDatosCte = iCLSdevuelveDts.DevuelveDTS("mgw10002.ccodigoc01, mgw10002.crazonso01, transacciodocto.fecha", "mgw10002 INNER JOIN transacciodocto ON transacciodocto.codcteprov = mgw10002.ccodigoc01", "where transacciodocto.folio = " & num & " and transacciodocto.concep = 'OP'", 0).Tables(0)
                Else
                    dtsDatosCte = iCLSdevuelveDts.DevuelveDTS("mgw10002.ccodigoc01, mgw10002.crazonso01, mgw10008.cfecha", "mgw10002 INNER JOIN mgw10008 ON mgw10002.cidclien01 = mgw10008.cidclien01", "where mgw10008.cfolio = " & num & " and mgw10008.cidconce01=2", 0).Tables(0)
                End If
            Else
                ' Same parent query in the other dialect, matching on the CASE form of the key.
                dtsDetalleOP = iCLSdevuelveDts.DevuelveDTS("ident,serie,admProductos.ccodigoproducto,admProductos.cnombreProducto,nombre,Ent_prod,salida_act,padre,codigo,proceso,cantidad", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01 = admProductos.cidproducto INNER JOIN procesos ON planea_produccion.proceso = procesos.clave", "WHERE CASE WHEN (planea_produccion.seriedoc='' or planea_produccion.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(planea_produccion.seriedoc)) END ='" + dtsLista(cont).Item(0).ToString.Trim + "' AND (seccion=1 OR seccion=2) ORDER BY sufijo", 0).Tables(0)
                If obsPP = "OP" Then
                    dtsDatosCte = iCLSdevuelveDts.DevuelveDTS("admClientes.ccodigocliente, admClientes.crazonsocial, transacciodocto.fecha", "admClientes INNER JOIN transacciodocto ON transacciodocto.codcteprov = admClientes.CCODIGOCLIENTE", "where transacciodocto.folio = " & num & " and transacciodocto.concep = 'OP'", 0).Tables(0)
                Else
                    dtsDatosCte = iCLSdevuelveDts.DevuelveDTS("admClientes.ccodigocliente, admClientes.crazonsocial, admdocumentos.cfecha", "admClientes INNER JOIN admdocumentos ON admdocumentos.cidclienteproveedor = admClientes.cidclienteproveedor", "where admdocumentos.cfolio = " & num & " and admdocumentos.ciddocumentode=2", 0).Tables(0)
                End If
            End If

            ' Only the first customer row is used.
            If dtsDatosCte.Rows.Count > 0 Then
                sClient = dtsDatosCte(0).Item(0).ToString.Trim
                sCadena = dtsDatosCte(0).Item(1).ToString.Trim
                sFecha = dtsDatosCte(0).Item(2).ToString.Trim
            End If
            ' Report rows are built in the loop below, one pass per parent detail row.
            Dim sCantidad As Double = 0

            For i = 0 To dtsDetalleOP.Rows.Count - 1
                Dim dtsDetallePP As DataTable
                ' serie is compared as a number. A value of 1 loads child planning rows whose
                ' padre is this row's codigo within the same order, leaving out the PROD process.
                ' Any other value loads planeaseries rows linked by ident.
                If dtsDetalleOP(i).Item(1).ToString.Trim = 1 Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtsDetallePP = iCLSdevuelveDts.DevuelveDTS("ident,serie,ccodigop01,mgw10005.cnombrep01,Ent_prod,salida_act,codigo,seccion,cantidad_u,proceso,cantidad,cnombreu01", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 INNER JOIN mgw10026 ON mgw10005.cidunida01 = mgw10026.cidunidad", "WHERE padre='" + dtsDetalleOP(i).Item(8).ToString.Trim + "' AND IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" + dtsLista(cont).Item(0).ToString.Trim + "' and proceso<>'PROD'", 0).Tables(0)
                    Else
                        dtsDetallePP = iCLSdevuelveDts.DevuelveDTS("ident,serie,admProductos.ccodigoproducto,admProductos.cnombreproducto,Ent_prod,salida_act,codigo,seccion,cantidad_u,proceso,cantidad,cnombreunidad", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01 = admProductos.cidProducto INNER JOIN admUnidadesMedidaPeso ON admProductos.CIDUNIDADBASE = admUnidadesMedidaPeso.cidunidad", "WHERE padre='" + dtsDetalleOP(i).Item(8).ToString.Trim + "' AND CASE WHEN (planea_produccion.seriedoc='' or planea_produccion.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(planea_produccion.orden)+planea_produccion.folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(planea_produccion.seriedoc)) END='" + dtsLista(cont).Item(0).ToString.Trim + "' and proceso<>'PROD'", 0).Tables(0)
                    End If

                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The serie value is pasted into the column list, so each planeaseries row
                        ' gets it as a constant column, along with an Ent_prod of 0.
                        dtsDetallePP = iCLSdevuelveDts.DevuelveDTS("ident," + dtsDetalleOP(i).Item(1).ToString.Trim + " as serie,ccodigop01,mgw10005.cnombrep01,0 as Ent_prod,salida_act,codigo,seccion,cantidad_u", "planeaseries INNER JOIN mgw10005 ON planeaseries.idprodu01 = mgw10005.cidprodu01", "WHERE identpp=" + dtsDetalleOP(i).Item(0).ToString.Trim, 0).Tables(0)
                    Else
                        dtsDetallePP = iCLSdevuelveDts.DevuelveDTS("ident," + dtsDetalleOP(i).Item(1).ToString.Trim + " as serie,ccodigoproducto,admproductos.cnombreproducto,0 as Ent_prod,salida_act,codigo,seccion,cantidad_u", "planeaseries INNER JOIN admProductos ON planeaseries.idprodu01 = admProductos.cidproducto", "WHERE identpp=" + dtsDetalleOP(i).Item(0).ToString.Trim, 0).Tables(0)
                    End If
                End If
                Dim numeroHilos As Byte = 0
                Dim numeroProcesos As Byte = 0
                sCantidad = FormatNumber(dtsDetalleOP(i).Item(5), 2)
                ' Each child row becomes one report row that combines the order, its customer, the
                ' parent detail row and the child. A parent with no children adds nothing.
                For p = 0 To dtsDetallePP.Rows.Count - 1
                    Dim objReporte As DtsReportes.dttReportesRow
                    objReporte = dtsR.dttReportes.NewdttReportesRow

                    objReporte.Col1 = Convert.ToString(dtsLista(cont).Item(0).ToString.Trim)
                    objReporte.Col2 = Convert.ToString(sFecha)
                    objReporte.Col3 = Convert.ToString(sClient)
                    objReporte.Col4 = Convert.ToString(sCadena)
                    objReporte.Col5 = Convert.ToString(dtsLista(cont).Item(2).ToString.Trim)
                    ' Col5 and Col18 both carry cfechaex01.
                    objReporte.Col18 = Convert.ToString(dtsLista(cont).Item(2).ToString.Trim)
                    objReporte.Col6 = Convert.ToString(dtsDetalleOP(i).Item(2).ToString.Trim)
                    objReporte.Col7 = Convert.ToString(dtsDetalleOP(i).Item(3).ToString.Trim)
                    objReporte.Col8 = Convert.ToString(dtsDetalleOP(i).Item(9).ToString.Trim)
                    objReporte.Col9 = Convert.ToString(dtsDetalleOP(i).Item(4).ToString.Trim)
                    ' Col10 is the parent's Ent_prod, formatted with two decimals.
                    objReporte.Col10 = FormatNumber(dtsDetalleOP(i).Item(5).ToString.Trim, 2)
                    ' Child indexes follow the serie = 1 column list: 9 proceso, 2 code, 3 name, 5
                    ' salida_act, 10 cantidad and 11 unit name.
                    objReporte.Col11 = Convert.ToString(dtsDetallePP(p).Item(9).ToString.Trim)
                    objReporte.Col12 = Convert.ToString(dtsDetallePP(p).Item(2).ToString.Trim)
                    objReporte.Col13 = Convert.ToString(dtsDetallePP(p).Item(3).ToString.Trim)
                    objReporte.Col14 = Convert.ToString(dtsDetallePP(p).Item(5).ToString.Trim)
                    objReporte.Col15 = Convert.ToString(dtsDetallePP(p).Item(10).ToString.Trim)
                    objReporte.Col16 = Convert.ToString(dtsDetallePP(p).Item(11).ToString.Trim)
                    ' Col17 records the user name taken from FrmPrincipal.SNomusuario.
                    objReporte.Col17 = Convert.ToString(FrmPrincipal.SNomusuario)
                    ' The observation columns come in pairs. When the movement note in column 5
                    ' has text, Col19 and Col20 take columns 5 and 7; otherwise they take columns
                    ' 6 and 8.
                    If Convert.ToString(dtsLista(cont).Item(5).ToString.Trim) = "" Then
                        objReporte.Col19 = Convert.ToString(dtsLista(cont).Item(6).ToString.Trim)
                        objReporte.Col20 = Convert.ToString(dtsLista(cont).Item(8).ToString.Trim)
                    Else
                        objReporte.Col19 = Convert.ToString(dtsLista(cont).Item(5).ToString.Trim)
                        objReporte.Col20 = Convert.ToString(dtsLista(cont).Item(7).ToString.Trim)
                    End If

                    dtsR.dttReportes.AdddttReportesRow(objReporte)
                Next
            Next
        Next
        ' The report rows, taken as the first table of dtsR, are passed to exportarExcelDetalle
        ' together with the order list.
        Dim dtsReporte As DataTable = dtsR.Tables(0)
        exportarExcelDetalle(dtsReporte, dtsLista)
    End Sub

End Class
