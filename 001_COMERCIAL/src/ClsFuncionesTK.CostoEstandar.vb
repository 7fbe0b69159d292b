' Computes a product's standard cost within one production order and process by reading its child
' rows from planea_produccion and adding up what each child costs. Three child queries are run and
' merged into one table: the main children, children whose product type column is 3, and children
' with seccion 7 joined to tblgextras. Rows with seccion 11 are priced as services and also feed a
' separate service total and text breakdown. Every other row is priced through dCostoDir and an
' optional conversion factor. Two costoProd calls then add process costs, and the SQL dialect
' follows OdbConnection.sTipoSistema.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports ObviLio
Imports System.Net.Mail
Imports Librerias.DecoPAQ
Partial Public Class ClsFuncionesTK
#Region "Descripcion del proceso"
    '///  <summary>
    '/// Devuelve el costo estandar de un producto estomado de la estructura
    '/// </summary>
    '/// <param name="idProd">Clave del producto raíz</param>
    '/// <param name="sOrdProd">Clave de la orden de producción</param>
    '/// <param name="sProces">Clave del proceso</param>
    '///  <param name="sCostoMP">Referencia que devuelve el costo de la materia prima</param>
    '///  <param name="dCostoGI">Referencia que devuelve el costo de la mano de obra</param>
    '///  <param name="dCostoGA">Referencia que devuelve el costo de GA</param>
    '///  <param name="sCostoServ">Referencia que devuelve el detalle del costo de servicios</param>
    '/// <param name="dTotalEnt">Cantidad total programada</param>
    '///  <param name="iIdent">Identificador</param>
#End Region

    ''' <summary>
    ''' Returns the total cost and fills the ByRef outputs. sCostoMP is overwritten, but sCostoServ
    ''' is appended to, so any text the caller passes in stays at the front. dCostoGI and dCostoGA
    ''' are only assigned when a seccion 1 row with a mold exists; otherwise they keep the caller's
    ''' values. dTotalEnt of zero is treated as one when dividing.
    ''' </summary>
    Public Function dCostoEst(ByVal idProd As Integer, ByVal sOrdProd As String, ByVal sProces As String, ByRef dCostoGI As Double, ByRef dCostoGA As Double, Optional ByRef sCostoMP As String = "", Optional ByRef sCostoServ As String = "", Optional ByVal dTotalEnt As Double = 0, Optional ByVal iIdent As Integer = 0, Optional ByVal iGrupo As Integer = 0) As Double
        Dim dtHijos As DataTable
        Dim sConnect As String
        Dim dCostoServ As Double

        ' The order key and process are inserted inside quoted SQL literals, so their quotes are
        ' doubled first. idProd, iIdent and iGrupo are integers and are concatenated directly.
        Dim sOrd As String = sLiteralCadena(sOrdProd)
        Dim sProc As String = sLiteralCadena(sProces)

        ' An order key containing an underscore is matched against
        ' orden+folio+'->'+tipodoc+'_'+seriedoc. For example, "12A->FAC_B" only matches when
        ' seriedoc is B; without an underscore the series is left out of the comparison.
        If sOrdProd.Contains("_") Then sConnect = "+'_'+RTRIM(LTRIM(seriedoc))" Else sConnect = ""
        ' When iIdent is 15 the parent lookup ignores ident and grupo. For any other value, ident
        ' narrows the parent row, and in the first two system types grupo also narrows the child
        ' rows. Every branch excludes seccion 7 here, because those rows come from the separate
        ' extra-expense query.
        If iIdent = 15 Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtHijos = ICLSdevuelveDts.DevuelveDTS("cantidad_u,ccodigop01,mgw10005.cidprodu01,seccion,proceso,cantidad,bautor,salida_act,reservado", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01=mgw10005.cidprodu01", "WHERE padre=(select codigo FROM planea_produccion WHERE ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "') AND ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)" & sConnect & "='" & sOrd & "' and seccion <> 7", 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtHijos = ICLSdevuelveDts.DevuelveDTS("cantidad_u,admProductos.CCODIGOPRODUCTO,CIDPRODUCTO,seccion,proceso,cantidad,bautor,salida_act,reservado", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "WHERE padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "') AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' and seccion <> 7", 0).Tables(0)
            Else
                dtHijos = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.ProductName,p.ProductID,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN orgProduct p ON pp.idprodu01=p.ProductID", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "') AND RTRIM(LTRIM(STR(pp.orden)+pp.folio+'->'+pp.tipodoc" & sConnect & "))='" & sOrd & "' and seccion <> 7", 0).Tables(0)
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtHijos = ICLSdevuelveDts.DevuelveDTS("cantidad_u,ccodigop01,mgw10005.cidprodu01,seccion,proceso,cantidad,bautor,salida_act,reservado", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01=mgw10005.cidprodu01", "WHERE padre=(select codigo FROM planea_produccion WHERE ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "' AND ident=" & iIdent & ") AND ALLTRIM(STR(orden)+folio+'->'+tipodoc)" & sConnect & "='" & sOrd & "' and seccion <> 7 and grupo=" & iGrupo, 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtHijos = ICLSdevuelveDts.DevuelveDTS("cantidad_u,admProductos.CCODIGOPRODUCTO,CIDPRODUCTO,seccion,proceso,cantidad,bautor,salida_act,reservado", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "WHERE padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "' AND ident=" & iIdent & ") AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' and seccion <> 7 and grupo=" & iGrupo, 0).Tables(0)
            Else
                dtHijos = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.ProductName,p.ProductID,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN orgProduct p ON pp.idprodu01=p.ProductID", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)+folio+'->'+tipodoc" & sConnect & "))='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "' AND ident=" & iIdent & ") AND RTRIM(LTRIM(STR(pp.orden)+pp.folio+'->'+pp.tipodoc" & sConnect & "))='" & sOrd & "' and seccion <> 7", 0).Tables(0)
            End If
        End If
        ' Each of these queries selects the same nine columns in the same order as the main child
        ' query and renames codes and ids with aliases. The merged rows can therefore be read by
        ' position: 0 quantity per unit, 1 code, 2 id, 3 seccion, 4 proceso, 7 salida_act.
        Dim dtHijosM As New DataTable
        Dim dtHijosS As New DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtHijosM = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.ccodigop01,INT(p.cidprodu01) as cidprodu01,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN MGW10005 p ON pp.idprodu01=p.CIDPRODU01", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "') AND RTRIM(LTRIM(STR(pp.orden)))+RTRIM(LTRIM(pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))" & sConnect & "='" & sOrd & "' and p.CTIPOPRO01 = 3", 0).Tables(0)
            dtHijosS = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.codgtoext as ccodigop01,INT(p.idgtoext) as cidprodu01,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN tblgextras p ON pp.idprodu01=p.idgtoext", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "') AND RTRIM(LTRIM(STR(pp.orden)))+RTRIM(LTRIM(pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))" & sConnect & "='" & sOrd & "' and pp.seccion = 7", 0).Tables(0)
        Else
            dtHijosM = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.CCODIGOPRODUCTO,p.CIDPRODUCTO,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN admProductos p ON pp.idprodu01=p.CIDPRODUCTO", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "' and ident=" & iIdent & ") AND RTRIM(LTRIM(STR(pp.orden)))+RTRIM(LTRIM(pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))" & sConnect & "='" & sOrd & "' and p.CTIPOPRODUCTO = 3", 0).Tables(0)
            dtHijosS = ICLSdevuelveDts.DevuelveDTS("pp.cantidad_u,p.codgtoext as CCODIGOPRODUCTO,p.idgtoext as CIDPRODUCTO,pp.seccion,pp.proceso,pp.cantidad,pp.bautor,pp.salida_act,pp.reservado", "planea_produccion pp INNER JOIN tblgextras p ON pp.idprodu01=p.idgtoext", "WHERE pp.padre=(select codigo FROM planea_produccion WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd & " AND proceso='" & sProc & "' and ident=" & iIdent & ") AND RTRIM(LTRIM(STR(pp.orden)))+RTRIM(LTRIM(pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))" & sConnect & "='" & sOrd & "' and pp.seccion = 7", 0).Tables(0)
        End If

        ' Merge appends the extra-expense rows to the type 3 rows, and then all of them to the
        ' main children. Columns are matched by name, which is why the aliases must stay in step
        ' with the main query's column names.
        If dtHijosS.Rows.Count > 0 Then
            dtHijosM.Merge(dtHijosS)
        End If
        dtHijos.Merge(dtHijosM)

        Dim sCant As Integer
        Dim col1 As Double = 0
        Dim fec As DateTime = Now()
        Dim sClaveHijo As String
        Dim dCantidadHijo As Double = 0
        Dim dCostoUnitario As Double = 0
        sCant = 6
        Dim sSQL As String
        Dim dCosto As Double = 0
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dim sClaveProd As String
            sClaveProd = ICLSdevuelveDts.DevuelveValor("padre", "planea_produccion", "WHERE ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd, "S").Trim
        Else
            Dim sClaveProd As String
            sClaveProd = ICLSdevuelveDts.DevuelveValor("padre", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND idprodu01=" & idProd, "S").Trim
        End If
        Dim dCantTraceo As Double
        ' The divisor for salida_act falls back to 1 when no scheduled total is given. With
        ' salida_act 200 and dTotalEnt 50, the unit cost becomes 4.
        If dTotalEnt = 0 Then dCantTraceo = 1 Else dCantTraceo = dTotalEnt
        For i As Integer = 0 To dtHijos.Rows.Count - 1
            ' The quantity per unit is rounded to sCant (6) decimals by FormatNumber, and the
            ' resulting text is converted back to Double.
            col1 = FormatNumber(dtHijos(i)(0), sCant)
            ' Seccion 11 rows are service rows. They add to dCosto and also to dCostoServ, which
            ' is later subtracted to give the materials figure.
            If dtHijos(i)(3) = 11 Then
                sClaveHijo = dtHijos(i)(1).ToString.Trim
                If dtHijos(i)(4).ToString.Trim = "PROD-1" Or dtHijos(i)(4).ToString.Trim = "PROD-2" Then
                    ' The text after the first hyphen of the child code picks the pricing rule.
                    ' "ABC-1" yields "1"; a code with no hyphen gives IndexOf -1, so the whole
                    ' code is compared and it matches only if it is exactly "1".
                    If sClaveHijo.Substring(sClaveHijo.IndexOf("-") + 1) = "1" Then
                        ' Takes the amount with the highest idMonto for this id. The text "NULL"
                        ' means no amount was found and becomes 0, so the row then costs nothing.
                        Dim dMontoEx As String = ICLSdevuelveDts.DevuelveValor("top 1 monto", "tblmonext", "where idgtoext=" & dtHijos(i)(2) & "order by idMonto desc", "S").Trim
                        If dMontoEx = "NULL" Then dMontoEx = "0"
                        dCostoUnitario = col1 * dMontoEx
                    Else
                        dCostoUnitario = dtHijos(i)(7) / dCantTraceo
                    End If
                    ' PROD-1 and PROD-2 entries are tagged "P:" with the numeric id; the others
                    ' are tagged "A:" with the code. Each entry ends with a comma, for example
                    ' "P:17=4,".
                    sCostoServ += "P:" & dtHijos(i)(2) & "=" & dCostoUnitario & ","
                    dCostoServ += dCostoUnitario
                Else
                    If sClaveHijo.Substring(sClaveHijo.IndexOf("-") + 1) = "1" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The unit cost is the product's standard cost column multiplied by
                            ' the quantity per unit. For system types other than the first two,
                            ' the cost is 0.
                            sSQL = ICLSdevuelveDts.DevuelveValor("CCOSTOES01", "mgw10005", "WHERE cidprodu01=" & dtHijos(i)(2), "S").Trim
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            sSQL = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "where CIDPRODUCTO=" & dtHijos(i)(2), "S").Trim
                        Else
                            sSQL = 0
                        End If
                        dCostoUnitario = col1 * sSQL
                    Else
                        ' The configuration flag is read, but both outcomes compute salida_act
                        ' divided by the scheduled total.
                        Dim bBanderaValidar As Boolean = ICLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "I").Trim
                        If bBanderaValidar = True Then
                            dCostoUnitario = dtHijos(i)(7) / dCantTraceo
                        Else
                            dCostoUnitario = dtHijos(i)(7) / dCantTraceo
                        End If
                    End If
                    sCostoServ += "A:" & dtHijos(i)(1) & "=" & dCostoUnitario & ","
                    dCostoServ += dCostoUnitario
                End If
                dCosto += dCostoUnitario
            Else
                ' Non-service rows get an average cost from dCostoDir for the first two system
                ' types, keyed by code, id and the unescaped order key. Any other system type
                ' prices them at 0.
                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Dim sClave1 As String = dtHijos(i)(1).ToString.Trim
                    Dim sClave2 As String = dtHijos(i)(2).ToString.Trim
                    Dim sProd As String = "CostoProm"
                    dCostoUnitario = FormatNumber(dCostoDir(sClave1, sClave2, sOrdProd, sProd), sCant)
                Else
                    dCostoUnitario = 0

                End If
                Dim conversion As String
                ' When a conversion factor exists, the cost is scaled by factor times quantity.
                ' For example, a factor of 2, a quantity of 3 and a unit cost of 10 give 60.
                ' Without a factor, only the quantity is applied.
                conversion = ICLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE cidprodu01=" & dtHijos(i)(2), "S").Trim
                If conversion <> "NULL" Then
                    dCostoUnitario = dCostoUnitario * (conversion * col1)
                Else
                    dCostoUnitario = col1 * dCostoUnitario
                End If
                dCosto += dCostoUnitario
            End If
        Next
        Dim dtProc As DataTable
        ' Looks up the root product's seccion 1 row joined to its mold. That row's process code
        ' drives both process cost lookups, and only the first row is used.
        dtProc = ICLSdevuelveDts.DevuelveDTS("planea_produccion.proceso,id_molde,idprodu01,pxhora,rechumano", "planea_produccion INNER JOIN moldes ON planea_produccion.molde=moldes.codigo_m", "WHERE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))" & sConnect & "='" & sOrd & "' AND seccion=1 AND idprodu01=" & idProd, 0).Tables(0)
        If dtProc.Rows.Count > 0 Then
            llenaLista(dtProc)
            Dim dCostoProd As Double = 0
            '27-11-2021  se optimiza consulta para costos de recurso humano
            Dim sCosto = "procesos.clave='" & sLiteralCadena(dtProc(0)(0).ToString.Trim) & "'"
            Dim costo As Byte = 1
            Dim bProdTerminado As Double = 1
            ' The same process filter is priced twice with different costo selectors, 1 and then
            ' 8. The first result goes to dCostoGI and the second to dCostoGA, and both are added
            ' to the total.
            dCostoProd = costoProd(sCosto, costo, bProdTerminado, sCant)
            dCostoGI = dCostoProd
            dCosto = dCosto + dCostoProd
            sCosto = "procesos.clave='" & sLiteralCadena(dtProc(0)(0).ToString.Trim) & "'"
            costo = 8
            bProdTerminado = 1
            dCostoProd = costoProd(sCosto, costo, bProdTerminado, sCant)

            dCostoGA = dCostoProd

            dCosto = dCosto + dCostoProd
        End If
        ' Subtraction binds tighter than concatenation, so the text carries the total minus
        ' services. For example, a total of 150 with 30 of services gives "MP=120".
        sCostoMP = "MP=" & dCosto - dCostoServ

        Return (dCosto)
    End Function

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, for example
    ''' O'Brien becomes O''Brien. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function sLiteralCadena(ByVal sValor As String) As String
        If sValor Is Nothing Then Return sValor
        Return sValor.Replace("'", "''")
    End Function
End Class
