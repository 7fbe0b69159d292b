' Fills the DgvComponente grid with the components of the production order chosen in CmbOrdPro,
' for the plan record whose id is held in identif. llenaMp picks one source query from three
' things: the plan's serie flag, whether planeaseries rows exist, and the system type in
' OdbConnection.sTipoSistema, which selects Mgw tables, adm tables or org tables. For each
' component it works out the quantity still required and, when sMovimiento is "Salida", the stock
' on hand, subtracting what buscaRequerido and buscaCodigo return for that row. Substitute
' products, child rows of seccion-4 components and order rows of lower seccion are appended after
' the base rows. The method reads form state (idAlmacen, bMoldeInt, iDecimal, dtpfechaMov) and
' writes sSerie, txtSeriePla, clsSustituto and lSustitutos.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form
#Region "Funciones"
    ''' <summary>
    ''' Rebuilds the grid from scratch, since the rows are cleared before any are added. lSustitutos
    ''' is only appended to in this method and is never cleared here, so clearing it between calls
    ''' is up to the caller.
    ''' </summary>
    Private Sub llenaMp()
        Try
            Dim Condicion As String
            Condicion = "cidalmacen=" & idAlmacen

            ' The plan's own product code, used as the padre filter so that only children of the
            ' ordered product are returned.
            Dim sCodigoOrden = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", _
                                                     "WHERE ident=" & identif, "S").Trim
            ' Not trimmed and inserted unquoted after "grupo=", so the stored value must read as a
            ' number in SQL.
            Dim sSubgrupos = iclsDevuelveDts.DevuelveValor("subgrupo", "planea_produccion", _
                                                "where ident=" & identif, "S")

            ' Later code reads this table by position, so the select lists must keep this order: 0
            ' code, 1 name, 2 product id, 3 totalprod, 4 Salida_act, 5 unit, 6 padre, 7 codigo, 8
            ' seccion, 9 ident, 10 reservado, 11 proceso, plus a column named idalmacen.
            Dim dtDatos As New DataTable
            sSerie = iclsDevuelveDts.DevuelveValor("Serie", "planea_produccion", _
                                                             "WHERE ident=" & identif, "S").Trim

            txtSeriePla.Text = sSerie
            ' The Mgw-table and adm-table systems filter warehouses by cidalmacen, while the
            ' org-table system uses DepotID.
            If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                Condicion = "cidalmacen=" & idAlmacen
            Else
                Condicion = "DepotID=" & idAlmacen
            End If
            Dim consulta As String = Nothing
            ' consulta is a SQL string literal placed between tipodoc and seriedoc when the order
            ' key is rebuilt. Orden 12, folio "A", tipodoc "OP" and seriedoc "X" give "12A->OP_X"
            ' when the combo text contains an underscore, and "12A->OPX" when it does not.
            If CmbOrdPro.Text.Contains("_") Then
                consulta = "'_'"
            Else
                consulta = "''"
            End If
            Dim Seccion As Byte = 3
            Dim Existe As Boolean
            ' With serie "1", the code first counts planeaseries rows linked to this plan through
            ' identpp and uses them only if there is at least one.
            If sSerie = "1" Then
                Existe = iclsDevuelveDts.DevuelveValor("count(PS.ident)", "planea_produccion PP inner join planeaseries PS on PP.ident=PS.identpp", _
                                                       "where PP.ident=" & identif, "I") > 0
                If Existe = True Then
                    Dim iAlmacenTlerancia As Integer = iclsDevuelveDts.DevuelveValor("idalmacen", "planea_produccion", _
                                                       " where ident=" & identif, "I")
                    Seccion = 1
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Series rows carry a constant reservado of 0 and an empty proceso, so the
                        ' "MA-3" colouring never applies to them and the Requerido rules treat
                        ' them as unreserved.
                        dtDatos = iclsDevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,totalprod,Salida_act,Cabrevia01,padre,codigo,seccion,Identpp, 0 reservado, '' proceso," & iAlmacenTlerancia & " idalmacen" _
                        , "planeaseries INNER JOIN Mgw10005 ON planeaseries.idprodu01 = mgw10005.cidprodu01 INNER JOIN Mgw10026 m26 ON planeaseries.unidad=m26.Cidunidad", _
                        "WHERE identpp=" & identif & " AND padre='" & sCodigoOrden & "' AND (seccion<7)", 0).Tables(0)
                    Else
                        ' In the adm-table system, column 9 becomes the text
                        ' "planIdent-seriesIdent". The planIdent comes from the planea_produccion
                        ' row with the same codigo and orden, so plan 57 with series row 3 gives
                        ' "57-3".
                        dtDatos = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO,PS.totalprod,PS.Salida_act,cabreviatura,PS.padre,PS.codigo,PS.seccion,ltrim((select str(ident) from planea_produccion where codigo=PS.codigo and orden=PP.orden)) + '-' + ltrim(str(PS.ident)),0 reservado, '' proceso," & iAlmacenTlerancia & " idalmacen" _
                         , "planeaseries PS INNER JOIN admProductos M5 ON PS.idprodu01 = M5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso ON PS.unidad=admUnidadesMedidaPeso.Cidunidad inner join planea_produccion PP on PS.identpp=PP.ident", _
                         "WHERE identpp=" & identif & " AND PS.padre='" & sCodigoOrden & "' AND (PS.seccion<7)", 0).Tables(0)
                    End If
                Else
                    ' Without series rows, components come from planea_produccion itself. They are
                    ' matched by rebuilding the combo text from orden, folio, tipodoc, consulta
                    ' and seriedoc, limited to padre sCodigoOrden, seccion 3 to 6 and group
                    ' sSubgrupos.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtDatos = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,m5.cnombrep01,m5.Cidprodu01,pp.totalprod,pp.Salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,proceso,idalmacen" _
                        , "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01  INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad", _
                         "WHERE alltrim(str(pp.orden,50)) + allTRIM(pp.folio) + '->' + alltrim(tipodoc)+" & consulta & "+alltrim(seriedoc) ='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                        " AND pp.Padre='" & sCodigoOrden & "' AND (pp.seccion>=3 and pp.seccion<7) and grupo=" & sSubgrupos, 0).Tables(0)
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        dtDatos = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO,pp.totalprod,pp.Salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,proceso,idalmacen" _
                        , "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.CIDUNIDAD", _
                         "WHERE LTRIM(RTRIM(str(pp.orden,50)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(tipodoc))+" & consulta & "+LTRIM(RTRIM(seriedoc)) ='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                        " AND pp.Padre='" & sCodigoOrden & "' AND (pp.seccion>=3 and pp.seccion<7) and grupo=" & sSubgrupos, 0).Tables(0)
                    Else
                        ' The org-table query takes the unit from orgProduct.Unit and has no grupo
                        ' condition.
                        dtDatos = iclsDevuelveDts.DevuelveDTS("op.ProductKey,op.ProductName,op.ProductID,pp.totalprod,pp.Salida_act,op.Unit,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,proceso" _
                        , "planea_produccion pp INNER JOIN orgProduct op ON pp.idprodu01 = op.ProductID", _
                         "WHERE LTRIM(RTRIM(str(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(pp.tipodoc))+" & consulta & "+LTRIM(RTRIM(seriedoc)) ='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                        " AND pp.Padre='" & sCodigoOrden & "' AND (pp.seccion>=3 and pp.seccion<7)", 0).Tables(0)
                    End If
                End If
            Else
                ' When serie is not "1", series rows are read without the existence check and
                ' Seccion stays 3, so the order rows of the second phase are loaded as well.
                Dim iAlmacenTlerancia As Integer = iclsDevuelveDts.DevuelveValor("idalmacen", "planea_produccion", _
                                                   " where ident=" & identif, "I")
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtDatos = iclsDevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,totalprod,Salida_act,Cabrevia01,padre,codigo,seccion,Identpp, 0 reservado, '' proceso," & iAlmacenTlerancia & " idalmacen" _
                    , "planeaseries INNER JOIN Mgw10005 ON planeaseries.idprodu01 = mgw10005.cidprodu01 INNER JOIN Mgw10026 m26 ON planeaseries.unidad=m26.Cidunidad", _
                    "WHERE identpp=" & identif & " AND padre='" & sCodigoOrden & "' AND (seccion<7)", 0).Tables(0)
                Else
                    dtDatos = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO,PS.totalprod,PS.Salida_act,cabreviatura,PS.padre,PS.codigo,PS.seccion,ltrim((select str(ident) from planea_produccion where codigo=PS.codigo and orden=PP.orden and folio=PP.folio)) + '-' + ltrim(str(PS.ident)),0 reservado, '' proceso," & iAlmacenTlerancia & " idalmacen" _
                     , "planeaseries PS INNER JOIN admProductos M5 ON PS.idprodu01 = M5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso ON PS.unidad=admUnidadesMedidaPeso.Cidunidad inner join planea_produccion PP on PS.identpp=PP.ident", _
                     "WHERE identpp=" & identif & " AND PS.padre='" & sCodigoOrden & "' AND (PS.seccion<7)", 0).Tables(0)
                End If

            End If
            ' Clearing first makes repeated calls replace the grid instead of appending to it.
            DgvComponente.Rows.Clear()
            Dim AlmacenEntrada As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                AlmacenEntrada = iclsDevuelveDts.DevuelveValor("Ccodigoa01", "MGW10003", _
                                                    "WHERE Cidalmacen =" & idAlmacen, "S").Trim 'Aqui jalo el almacen (clave) de la Orden
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                AlmacenEntrada = iclsDevuelveDts.DevuelveValor("Ccodigoalmacen", "admAlmacenes", _
                                                       "WHERE Cidalmacen =" & idAlmacen, "S").Trim 'Aqui jalo el almacen (clave) de la Orden
            Else
                ' The org-table system looks up DepotID by itself, so its code equals the id.
                AlmacenEntrada = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", _
                                                       "WHERE DepotID =" & idAlmacen, "S").Trim
            End If
            Dim AlmacenOrden As String = AlmacenEntrada
            Dim CondicionOrden As String = Condicion
            For i = 0 To dtDatos.Rows.Count - 1
                AlmacenEntrada = AlmacenOrden
                Condicion = CondicionOrden
                Dim Unidad As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Unidad = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON " & _
                                                           "MGW10026.Cidunidad=Mgw10005.Cidunida01", _
                                                "WHERE Cidprodu01=" & dtDatos.Rows(i)(2).ToString.Trim, "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Unidad = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso INNER JOIN " & _
                                                           "admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", _
                                                "WHERE Cidproducto=" & dtDatos.Rows(i)(2).ToString.Trim, "S").Trim
                Else
                    Unidad = iclsDevuelveDts.DevuelveValor("Unit", "orgProduct", "WHERE ProductID=" & dtDatos.Rows(i)(2).ToString.Trim, "S").Trim
                End If
                Dim ExisActual As Double
                ExisActual = 0

                ' Stock is only computed for "Salida"; for any other movement ExisActual stays 0
                ' before conversion.
                If sMovimiento = "Salida" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Turns the warehouse code back into an id for the filter. When the lookup
                        ' yields the text "NULL", Condicion keeps its order-level value.
                        Dim Almacen As String = iclsDevuelveDts.DevuelveValor("cidalmacen", "MGW10003", "WHERE ccodigoa01='" & AlmacenEntrada & "'", "S").Trim
                        If Almacen <> "NULL" Then
                            Condicion = "cidalmacen=" & Almacen
                        End If
                    Else
                        Dim Almacen As String = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "where ccodigoalmacen='" & AlmacenEntrada & "'", "S").Trim
                        If Almacen <> "NULL" Then
                            Condicion = "cidalmacen=" & Almacen
                        End If
                    End If

                    ' A configuration flag read from tblconfiguraciontk (ident 73, ctipodoc 102).
                    ' When it is true and the row has a nonzero idalmacen, that row's warehouse
                    ' replaces both the stock filter and the displayed code.
                    Dim validar As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S")
                    If validar Then
                        If dtDatos.Rows(i)("idalmacen") <> 0 Then
                            Condicion = "cidalmacen=" & dtDatos.Rows(i)("idalmacen")
                            AlmacenEntrada = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01", "ccodigoalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10003", "admalmacenes"), "WHERE cidalmacen=" & dtDatos.Rows(i)("idalmacen"), "S")
                        End If
                    End If

                    ' With the date picker visible, stock is computed as of that date. Movements
                    ' that affected inventory are summed up to and including the date in the
                    ' filtered warehouse, adding units where the affect flag is 1, subtracting
                    ' where it is 2 and ignoring the rest: +10, +5 and -3 give 12.
                    If dtpfechaMov.Visible Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The Mgw tables take a {^yyyy/MM/dd} date literal, while the adm
                            ' tables compare cfecha with 'yyyyMMdd' text. This path rounds to
                            ' OdbConnection.iDecimalesUnidades, while the ExistenciasAdmin path
                            ' rounds to iDecimal.
                            ExisActual = FormatNumber(iclsDevuelveDts.DevuelveValor("sum(IIF(cAfectae01=1,cUnidades,IIF(cAfectae01=2,0-cUnidades,0)))", "mgw10010", "where cIdProdu01=" & dtDatos.Rows(i)(2).ToString.Trim & " And (CAFECTAD02 = 1) and cfecha<={^" & dtpfechaMov.Value.ToString("yyyy/MM/dd") & "} and " & Condicion, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault)
                        Else
                            ExisActual = FormatNumber(iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos", "where cIdProducto=" & dtDatos.Rows(i)(2).ToString.Trim & " And (cAfectadoInventario = 1) and cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and " & Condicion, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        End If
                    Else
                        ' Without a date, ExistenciasAdmin takes the product code (column 0) and
                        ' the current Condicion.
                        ExisActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(dtDatos.Rows(i)(0).ToString.Trim, Condicion), iDecimal, TriState.False, TriState.UseDefault)
                    End If
                    ' The value buscaCodigo returns for this code and warehouse is subtracted from
                    ' the stock; a stock of 12 with 4 returned shows 8.
                    Dim ExisActualXP As Double = ExisActual
                    ExisActual = ExisActualXP - buscaCodigo(dtDatos.Rows(i)(0).ToString.Trim, AlmacenEntrada)
                Else
                    ' For movements other than "Salida", the same flag only changes the displayed
                    ' warehouse code; no stock is read.
                    Dim validar As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S")
                    If validar Then
                        If dtDatos.Rows(i)("idalmacen") <> 0 Then
                            AlmacenEntrada = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01", "ccodigoalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10003", "admalmacenes"), "WHERE cidalmacen=" & dtDatos.Rows(i)("idalmacen"), "S")
                        End If
                    End If
                End If
                ' When the base unit differs from the plan row's unit, the stock is divided by
                ' factconv from unidad_conversion, keyed by product code. A factor of 0 leaves the
                ' stock unchanged; 24 with a factor of 12 gives 2.
                If Unidad <> dtDatos.Rows(i)(5).ToString.Trim Then
                    Dim factorcon As Double
                    factorcon = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & dtDatos.Rows(i)(0).ToString.Trim & _
                                                              "'", "I")
                    If factorcon <> 0 Then ExisActual = FormatNumber(ExisActual / factorcon, iDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If

                Dim Requerido As Double
                Requerido = 0
                ' For "Salida" the result depends on reservado (column 10), Salida_act (column 4)
                ' and totalprod (column 3). Reservado 0 with Salida_act above 0 gives 0. Both
                ' above 0 with totalprod above 0 gives totalprod-reservado-Salida_act, so 100, 20
                ' and 30 give 50. Reservado above 0 with nothing issued gives minus reservado.
                ' Both 0 gives totalprod. Any other case stays 0.
                If sMovimiento = "Salida" Then
                    If CDbl(dtDatos.Rows(i)(10)) = 0 And CDbl(dtDatos.Rows(i)(4)) > 0 Then
                        Requerido = 0
                    ElseIf CDbl(dtDatos.Rows(i)(4)) > 0 And CDbl(dtDatos.Rows(i)(3)) > 0 Then
                        Requerido = CDbl(dtDatos.Rows(i)(3) - dtDatos.Rows(i)(10)) - CDbl(dtDatos.Rows(i)(4))
                    ElseIf CDbl(dtDatos.Rows(i)(10)) > 0 And CDbl(dtDatos.Rows(i)(4)) = 0 Then
                        Requerido = dtDatos.Rows(i)(4) - dtDatos.Rows(i)(10)
                    ElseIf CDbl(dtDatos.Rows(i)(10)) = 0 And CDbl(dtDatos.Rows(i)(4)) = 0 Then
                        Requerido = CDbl(dtDatos.Rows(i)(3))
                    End If
                Else
                    ' For movements other than "Salida", the required column shows the quantity
                    ' already issued.
                    Requerido = dtDatos.Rows(i)(4)
                End If

                ' When bMoldeInt is set, Requerido is replaced by Cantidad-Salida_act of the
                ' planea_produccion row for this product whose orden plus folio equals the combo
                ' text.
                If bMoldeInt Then
                    Dim dClaveConcMoldes As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident =3 AND ctipodoc = 1000", "S").Trim
                    Dim dClaveMoldesInt As String = Mid(CmbOrdPro.Text, 1, CmbOrdPro.Text.IndexOf(dClaveConcMoldes))
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Requerido = iclsDevuelveDts.DevuelveValor("Cantidad-Salida_act", "planea_produccion", "WHERE idprodu01=" & dtDatos.Rows(i)(2) & " AND allTRIM(STR(orden) + (folio))='" & CmbOrdPro.Text.Replace("'", "''") & "'", "S").Trim
                    Else
                        Requerido = iclsDevuelveDts.DevuelveValor("Cantidad-Salida_act", "planea_produccion", "WHERE idprodu01=" & dtDatos.Rows(i)(2) & " AND LTRIM(RTRIM((STR(orden)+folio)))='" & CmbOrdPro.Text.Replace("'", "''") & "'", "S").Trim
                    End If
                End If
                ' The value buscaRequerido returns for this component code, the product code in
                ' TxtCodigo, the order text and the group tag "N/A" is subtracted from Requerido.
                Requerido = Requerido - buscaRequerido(dtDatos.Rows(i)(0).ToString.Trim, TxtCodigo.Text, CmbOrdPro.Text, "N/A", dtDatos.Rows(i)(1).ToString.Trim, 0)
                ' Grid columns in order: 0 code, 1 name, 2 required, 3 unit, 4 warehouse code, 5
                ' stock, 6 a starting quantity of 0, 7 empty, 8 ident, 9 group tag ("N/A" or
                ' "P-Mz" plus the loop index), 10 codigo. Substitute rows add column 11 and lot
                ' rows add column 12.
                DgvComponente.Rows.Add(dtDatos.Rows(i)(0).ToString.Trim, dtDatos.Rows(i)(1).ToString.Trim, FormatNumber(Requerido, iDecimal, TriState.True, TriState.False), dtDatos.Rows(i)(5), AlmacenEntrada, FormatNumber(ExisActual, iDecimal, TriState.True), FormatNumber("0", iDecimal, TriState.True), "", dtDatos.Rows(i)(9).ToString.Trim, "N/A", dtDatos.Rows(i)(7).ToString.Trim)

                ' A row whose proceso column equals "MA-3" takes the background colour of
                ' pnlInsumo.
                If dtDatos.Rows(i)(11).ToString.Trim = "MA-3" Then DgvComponente.Rows(DgvComponente.RowCount - 1).DefaultCellStyle.BackColor = pnlInsumo.BackColor

                ' Substitutes are listed only when the valor of configuration row ident 42
                ' (ctipodoc 102) converts to 1. The value is read again for every component.
                If CInt(iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 AND ctipodoc=102", "S").Trim) = 1 Then
                    Dim SutitutosE As Double = 0
                    Dim Devoluciones As Double = 0
                    Dim DtSustitutos As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Substitutes come from sustitucionmulti where the parent id matches this
                        ' component's product id. Their columns are 0 code, 1 name, 2 unit, 3
                        ' substitute product id.
                        DtSustitutos = iclsDevuelveDts.DevuelveDTS("ccodigop01,cnombrep01,cabrevia01,idprodh", _
                                                                   "sustitucionmulti INNER JOIN mgw10005 ON sustitucionmulti.idprodh=mgw10005.cidprodu01 " & _
                                                                   "INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad",
                                                                   "WHERE idprodp=" & dtDatos.Rows(i)(2), 0).Tables(0)
                    Else
                        DtSustitutos = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CABREVIATURA,idprodh", _
                                                                   "sustitucionmulti INNER JOIN admProductos mgw10005 ON sustitucionmulti.idprodh=mgw10005.CIDPRODUCTO " & _
                                                                   "INNER JOIN admUnidadesMedidaPeso mgw10026 ON mgw10005.CIDUNIDADBASE=mgw10026.cidunidad",
                                                                   "WHERE idprodp=" & dtDatos.Rows(i)(2), 0).Tables(0)
                    End If
                    For o = 0 To DtSustitutos.Rows.Count - 1
                        ' For "Entrada", a substitute's required value is the units on movements
                        ' tagged with the order text that have document type 33, minus those with
                        ' type 32 and extra text 'DEV': 15 and 5 give 10. For "Salida", every
                        ' substitute keeps the base row's Requerido.
                        If sMovimiento = "Entrada" Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                SutitutosE = iclsDevuelveDts.DevuelveValor("nvl(sum(CUNIDADES), 0) as SALIDAS", "mgw10010", _
                                                                           "WHERE CTEXTOEX01 = '" & CmbOrdPro.Text.Replace("'", "''") & "' and CIDPRODU01 = " & DtSustitutos.Rows(o)(3) & " and CIDDOCUM02=33", "I")
                                Devoluciones = iclsDevuelveDts.DevuelveValor("nvl(sum(CUNIDADES), 0) as DEVOLUCIONES", "mgw10010", _
                                                                           "WHERE CTEXTOEX01 = '" & CmbOrdPro.Text.Replace("'", "''") & "' and CIDPRODU01 = " & DtSustitutos.Rows(o)(3) & " and CIDDOCUM02=32 and CTEXTOEX02 = 'DEV'", "I")
                            Else
                                SutitutosE = iclsDevuelveDts.DevuelveValor("isnull(sum(CUNIDADES), 0) as SALIDAS", "admMovimientos", _
                                                                           "WHERE CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Replace("'", "''") & "' and CIDPRODUCTO = " & DtSustitutos.Rows(o)(3) & " and CIDDOCUMENTODE=33", "I")
                                Devoluciones = iclsDevuelveDts.DevuelveValor("isnull(sum(CUNIDADES), 0) as DEVOLUCIONES", "admMovimientos", _
                                                                           "WHERE CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Replace("'", "''") & "' and CIDPRODUCTO = " & DtSustitutos.Rows(o)(3) & " and CIDDOCUMENTODE=32 and CTEXTOEXTRA2 = 'DEV'", "I")
                            End If
                            Requerido = SutitutosE - Devoluciones
                        End If


                        ' Column 11 of the base row is marked "SP" while it is still the last row,
                        ' before the first substitute row is added.
                        If o = 0 Then
                            DgvComponente.Item(11, (DgvComponente.RowCount - 1)).Value = "SP"
                        End If

                        If sMovimiento = "Salida" Then
                            ' For "Salida", the substitute's own stock is read with the same
                            ' Condicion. Otherwise ExisActual keeps whatever value the base row or
                            ' the previous substitute left.
                            ExisActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(DtSustitutos.Rows(o)(0).ToString.Trim, Condicion), iDecimal, TriState.False, TriState.UseDefault)
                        End If

                        If iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 and ctipodoc=102", "S") = 2 Then
                            Dim factorcon2 As Double
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                factorcon2 = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOP01='" & DtSustitutos.Rows(o)(0).ToString.Trim & "'", "I")
                            Else
                                factorcon2 = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOPRODUCTO='" & DtSustitutos.Rows(o)(0).ToString.Trim & "'", "I")
                            End If

                            If factorcon2 > 0 Then
                                ' The stock is multiplied by 1/factor, so 24 with a factor of 12
                                ' shows 2. Factors of 0 or below are skipped.
                                ExisActual = FormatNumber(1 / factorcon2 * ExisActual, iDecimal, TriState.False, TriState.True)
                            End If
                        End If

                        If sMovimiento = "Salida" Then
                            ' As for base rows, the value buscaCodigo returns for the substitute
                            ' code and warehouse is subtracted.
                            Dim ExisActual2 = ExisActual
                            ExisActual = ExisActual2 - buscaCodigo(DtSustitutos.Rows(o)(0).ToString.Trim, AlmacenEntrada)
                        End If
                        ' A substitute row copies the base row's unit, ident and codigo and puts
                        ' the base product code in column 11, which ties it to its parent.
                        DgvComponente.Rows.Add(DtSustitutos.Rows(o)(0).ToString.Trim, DtSustitutos.Rows(o)(1).ToString.Trim, FormatNumber(Requerido, iDecimal, TriState.False, TriState.True, TriState.False), dtDatos.Rows(i)(5), AlmacenEntrada, FormatNumber(ExisActual, iDecimal, TriState.True),
                                              FormatNumber("0", iDecimal, TriState.False, TriState.UseDefault, TriState.False), "", dtDatos.Rows(i)(9).ToString.Trim, "N/A", dtDatos.Rows(i)(7).ToString.Trim, dtDatos.Rows(i)(0).ToString.Trim)

                        DgvComponente.Rows(DgvComponente.RowCount - 1).DefaultCellStyle.BackColor = Color.LemonChiffon

                        ' clsSustituto ends up holding only the last pair. lSustitutos gets one
                        ' entry per substitute row, each starting with quantity 0.
                        clsSustituto.sCodigoH = DtSustitutos.Rows(o)(0).ToString.Trim
                        clsSustituto.sCodigoP = dtDatos.Rows(i)(0).ToString.Trim
                        clsSustituto.dCantidad = 0
                        lSustitutos.Add(New cSustitutos With {.sCodigoH = DtSustitutos.Rows(o)(0).ToString.Trim, .sCodigoP = dtDatos.Rows(i)(0).ToString.Trim, .dCantidad = 0})
                    Next
                End If

                ' For "Salida", a component whose seccion (column 8) is "4" gets the tag "P-Mz"
                ' plus the loop index in column 9. Its children, whose padre equals its codigo and
                ' whose seccion is 3 or more, are listed below it with the same tag.
                If sMovimiento = "Salida" Then
                    If dtDatos.Rows(i)(8).ToString.Trim = "4" Then
                        DgvComponente.Item(9, (DgvComponente.RowCount - 1)).Value = "P-Mz" & i
                        Dim DtEmpacado As DataTable
                        ' The source here is the reverse of the first query: with serie "1",
                        ' children come from planea_produccion matched by the order text;
                        ' otherwise they come from planeaseries for this plan.
                        If sSerie = "1" Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                DtEmpacado = iclsDevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,totalprod,Salida_act,Cabrevia01,padre,codigo,seccion,Ident,reservado", _
                                                                          "planea_produccion INNER JOIN Mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 " & _
                                                                          " INNER JOIN Mgw10026 ON planea_produccion.unidad=Mgw10026.Cidunidad" _
                                                                          , "WHERE alltrim(str(orden)) + allTRIM(folio)+'->'+alltrim(tipodoc)+" & consulta & "+alltrim(seriedoc)='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                                                                             " AND Padre='" & dtDatos.Rows(i)(7).ToString.Trim & "' AND seccion>=3", 0).Tables(0)
                            Else
                                DtEmpacado = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,totalprod,Salida_act,CABREVIATURA,padre,codigo,seccion,Ident,reservado", _
                                                                         "planea_produccion INNER JOIN admProductos M5 ON planea_produccion.idprodu01 = M5.CIDPRODUCTO " & _
                                                                         "INNER JOIN admUnidadesMedidaPeso M26 ON planea_produccion.unidad=M26.Cidunidad" _
                                                                         , "WHERE Rtrim(LTRIM(str(orden))) + LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+" & consulta & "+LTRIM(RTRIM(seriedoc))='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                                                                            " AND Padre='" & dtDatos.Rows(i)(7).ToString.Trim & "' AND seccion>=3", 0).Tables(0)
                            End If
                        Else
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                DtEmpacado = iclsDevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,totalprod,Salida_act,Cabrevia01,padre,codigo,seccion,Ident,pp.reservado", _
                                                                          "planeaseries INNER JOIN Mgw10005 ON planeaseries.idprodu01 = mgw10005.cidprodu01 " & _
                                                                          " INNER JOIN Mgw10026 ON planeaseries.unidad=Mgw10026.Cidunidad" _
                                                                          , "WHERE identpp=" & identif & " AND Padre='" & dtDatos.Rows(i)(7).ToString.Trim & "' AND seccion>=3", 0).Tables(0)
                            Else
                                DtEmpacado = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,totalprod,Salida_act,CABREVIATURA,padre,codigo,seccion,Ident,pp.reservado", _
                                                                         "planeaseries INNER JOIN admProductos M5 ON planeaseries.idprodu01 = M5.CIDPRODUCTO " & _
                                                                         "INNER JOIN admUnidadesMedidaPeso M26 ON planeaseries.unidad=M26.Cidunidad" _
                                                                         , "WHERE identpp=" & identif & " AND Padre='" & dtDatos.Rows(i)(7).ToString.Trim & "' AND seccion>=3", 0).Tables(0)
                            End If

                        End If
                        For j = 0 To DtEmpacado.Rows.Count - 1
                            Dim unidad1 As Object
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                unidad1 = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON " & _
                                                                            "MGW10026.Cidunidad=Mgw10005.Cidunida01", _
                                                                         "WHERE Cidprodu01=" & DtEmpacado.Rows(j)(2).ToString.Trim, "S").Trim
                            Else
                                unidad1 = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso M26 INNER JOIN admProductos M05 on m26.CIDUNIDAD=M05.CIDUNIDADBASE", "WHERE CIDPRODUCTO=" & DtEmpacado.Rows(j)(2).ToString.Trim, "S").Trim
                            End If

                            ' Child stock is only read for "Salida": ExistenciasAdmin with the
                            ' current filter, minus the value buscaCodigo returns for the child
                            ' code and warehouse.
                            Dim existIntermedia As Double = 0.0
                            If sMovimiento = "Salida" Then
                                existIntermedia = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(DtEmpacado.Rows(j)(0).ToString.Trim, Condicion), iDecimal, TriState.False, TriState.False, TriState.False)
                                existIntermedia -= buscaCodigo(DtEmpacado.Rows(j)(0).ToString.Trim, AlmacenEntrada)
                            End If
                            ' The factor is read as text; when the lookup yields "NULL" no
                            ' conversion is made, otherwise stock is multiplied by 1/factor, so 50
                            ' with a factor of 10 gives 5.
                            If unidad1 <> DtEmpacado.Rows(j)(5).ToString.Trim Then
                                Dim di2 As String = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & DtEmpacado.Rows(j)(0).ToString.Trim & "'", "S")
                                If di2 <> "NULL" Then
                                    existIntermedia = FormatNumber(1 / CDbl(di2) * existIntermedia, iDecimal, TriState.True)
                                End If
                            End If
                            Dim Req As Double = 0.0
                            If sMovimiento = "Salida" Then
                                ' Child required quantity is totalprod-reservado-Salida_act, so
                                ' 100, 0 and 40 give 60. Other movement types show Salida_act.
                                Req = CDbl(DtEmpacado.Rows(j)(3) - DtEmpacado.Rows(j)(10)) - CDbl(DtEmpacado.Rows(j)(4))
                            Else
                                Req = DtEmpacado.Rows(j)(4)
                            End If
                            ' buscaRequerido is called with the child's "P-Mz" tag instead of
                            ' "N/A", so the subtracted amount is keyed by that group.
                            Req = Req - buscaRequerido(DtEmpacado.Rows(j)(0).ToString.Trim, TxtCodigo.Text, CmbOrdPro.Text, "P-Mz" & i, DtEmpacado.Rows(j)(1).ToString.Trim, 0)
                            DgvComponente.Rows.Add(DtEmpacado.Rows(j)(0).ToString.Trim, DtEmpacado.Rows(j)(1).ToString.Trim, FormatNumber(Req, iDecimal, TriState.False),
                                                   DtEmpacado.Rows(j)(5), AlmacenEntrada, FormatNumber(existIntermedia, iDecimal, TriState.UseDefault, TriState.False, TriState.UseDefault), FormatNumber("0", iDecimal, TriState.False, TriState.True, TriState.UseDefault), "", DtEmpacado.Rows(j)(9).ToString.Trim, "P-Mz" & i, DtEmpacado.Rows(j)(7).ToString.Trim)
                        Next
                    End If
                End If
            Next

            ' The second phase lists the order's own rows under padre sCodigoOrden. Each name is
            ' shown as "product->process" through the procesos join. Extra columns: 11 repeats
            ' pp.ident, 12 cantidad, 13 totalprod (producir in the org-table system), 14
            ' idalmacen.
            Dim dtOrdenProduccion As DataTable
            If Seccion = 1 Then
                dtOrdenProduccion = iclsDevuelveDts.DevuelveDTS("*", "planea_produccion", _
                    "where ident=0", 0).Tables(0)
            Else
                ' The seccion filter is <=3 for Mgw tables and <3 for the other two systems, and
                ' serie is compared with the text of txtSeriePla unquoted.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtOrdenProduccion = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,ALLTRIM(m5.cnombrep01)+'->'+ALLTRIM(nombre)as cnombrep01,m5.Cidprodu01,pp.totalprod,pp.salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,0 reservado,pp.ident,pp.cantidad,totalprod,idalmacen" _
                    , "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01  INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad INNER JOIN procesos ON pp.proceso=procesos.clave", _
                    "WHERE alltrim(str(pp.orden)) + allTRIM(pp.folio) + '->' + alltrim(tipodoc)+" & consulta & "+alltrim(seriedoc) ='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                    " AND pp.Padre='" & sCodigoOrden & "' AND pp.seccion<=3 and serie=" & txtSeriePla.Text & " and grupo=" & sSubgrupos, 0).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtOrdenProduccion = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,RTRIM(LTRIM(m5.CNOMBREPRODUCTO))+'->'+RTRIM(LTRIM(nombre))as cnombrep01,m5.CIDPRODUCTO,pp.totalprod,pp.salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,0 reservado,pp.ident,pp.cantidad,totalprod,idalmacen" _
                    , "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.Cidunidad INNER JOIN procesos ON pp.proceso=procesos.clave", _
                    "WHERE LTRIM(RTRIM(str(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(tipodoc))+" & consulta & "+LTRIM(RTRIM(seriedoc))='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                    " AND pp.Padre='" & sCodigoOrden & "' AND pp.seccion<3 and serie=" & txtSeriePla.Text & " and grupo=" & sSubgrupos, 0).Tables(0)
                Else
                    dtOrdenProduccion = iclsDevuelveDts.DevuelveDTS("op.ProductKey,RTRIM(LTRIM(op.ProductName))+'->'+RTRIM(LTRIM(procesos.nombre))as cnombrep01,op.ProductID,pp.totalprod,pp.salida_act,op.Unit,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,pp.ident,pp.cantidad,producir" _
                    , "planea_produccion pp INNER JOIN orgProduct op ON pp.idprodu01 = op.ProductID INNER JOIN procesos ON pp.proceso=procesos.clave", _
                     "WHERE rtrim(ltrim(str(pp.orden)+pp.folio+'->'+pp.tipodoc+" & consulta & "+seriedoc))='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" & _
                    " AND pp.Padre='" & sCodigoOrden & "' AND pp.seccion<3", 0).Tables(0)
                End If
            End If

            For i = 0 To dtOrdenProduccion.Rows.Count - 1
                AlmacenEntrada = AlmacenOrden
                Condicion = CondicionOrden
                Dim di1 As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    di1 = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON " & _
                                                            "MGW10026.Cidunidad=Mgw10005.Cidunida01", _
                                                         "WHERE Cidprodu01=" & dtOrdenProduccion.Rows(i)(2).ToString.Trim, "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    di1 = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso INNER JOIN " & _
                                                            "admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", _
                                                         "WHERE Cidproducto=" & dtOrdenProduccion.Rows(i)(2).ToString.Trim, "S").Trim
                Else
                    di1 = iclsDevuelveDts.DevuelveValor("Unit", "orgProduct", "WHERE ProductID=" & dtOrdenProduccion.Rows(i)(2).ToString.Trim, "S").Trim
                End If

                ' Stock for these rows follows the same rules as the first loop: an optional
                ' warehouse override by flag 73, a date-based or ExistenciasAdmin stock, then the
                ' buscaCodigo value subtracted.
                Dim ExisActualInt As Double = 0.0
                If sMovimiento = "Salida" Then
                    Dim validar As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S")
                    If validar Then
                        If dtOrdenProduccion.Rows(i)("idalmacen") <> 0 Then
                            Condicion = "cidalmacen=" & dtOrdenProduccion.Rows(i)("idalmacen")
                            AlmacenEntrada = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01", "ccodigoalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10003", "admalmacenes"), "WHERE cidalmacen=" & dtOrdenProduccion.Rows(i)("idalmacen"), "S")
                        End If
                    End If

                    If dtpfechaMov.Visible Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ExisActualInt = FormatNumber(iclsDevuelveDts.DevuelveValor("sum(IIF(cAfectae01=1,cUnidades,IIF(cAfectae01=2,0-cUnidades,0)))", "mgw10010", "where cIdProdu01=" & dtOrdenProduccion.Rows(i)(2).ToString.Trim & " And (CAFECTAD02 = 1) and cfecha<={^" & dtpfechaMov.Value.ToString("yyyy/MM/dd") & "} and " & Condicion, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault)
                        Else
                            ExisActualInt = FormatNumber(iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos", "where cIdProducto=" & dtOrdenProduccion.Rows(i)(2).ToString.Trim & " And (cAfectadoInventario = 1) and cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and " & Condicion, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        End If
                    Else
                        ExisActualInt = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(dtOrdenProduccion.Rows(i)(0).ToString.Trim, Condicion), iDecimal, TriState.True, TriState.UseDefault, TriState.UseDefault)
                    End If
                    Dim ExisActualXP As Double = ExisActualInt
                    ExisActualInt = ExisActualXP - buscaCodigo(dtOrdenProduccion.Rows(i)(0).ToString.Trim, AlmacenEntrada)
                Else
                    Dim validar As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S")
                    If validar Then
                        If dtOrdenProduccion.Rows(i)("idalmacen") <> 0 Then
                            AlmacenEntrada = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01", "ccodigoalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10003", "admalmacenes"), "WHERE cidalmacen=" & dtOrdenProduccion.Rows(i)("idalmacen"), "S")
                        End If
                    End If
                End If
                Dim requeridos As Double = 0.0
                ' Lots reserved for this plan row, matched in tblreservado by the plan ident in
                ' column 11; their presence decides between the two grid formats below.
                Dim dtLote As DataTable = iclsDevuelveDts.DevuelveDTS("lote", "tblreservado", _
                                                "where idplanea=" & dtOrdenProduccion.Rows(i)(11), 0).Tables(0)
                If sMovimiento = "Salida" Then
                    ' For "Salida", requeridos is column 13 minus reservado minus Salida_act;
                    ' reservado is the constant 0 in the Mgw and adm queries, so 80 and 30 give
                    ' 50. Other movements show Salida_act.
                    requeridos = CDbl(dtOrdenProduccion.Rows(i)(13) - dtOrdenProduccion.Rows(i)(10)) - CDbl(dtOrdenProduccion.Rows(i)(4))
                Else
                    requeridos = dtOrdenProduccion.Rows(i)(4)
                End If

                ' As in the first loop, the value buscaRequerido returns with group "N/A" is
                ' subtracted.
                requeridos = requeridos - buscaRequerido(dtOrdenProduccion.Rows(i)(0).ToString.Trim, TxtCodigo.Text, CmbOrdPro.Text, "N/A", dtOrdenProduccion.Rows(i)(1).ToString.Trim, 0)

                'Codigo nuevo para reservados
                If dtLote.Rows.Count > 0 Then
                    ' When lots exist, requeridos is recomputed as column 13 minus Salida_act,
                    ' which drops the buscaRequerido adjustment. The row is added with an empty
                    ' column 11 and the plan row id in column 12, then coloured DarkSalmon.
                    Dim smaterial = dtOrdenProduccion.Rows(i)(11).ToString.Trim
                    requeridos = dtOrdenProduccion.Rows(i)(13) - dtOrdenProduccion.Rows(i)(4)
                    DgvComponente.Rows.Add(dtOrdenProduccion.Rows(i)(0).ToString.Trim, dtOrdenProduccion.Rows(i)(1).ToString.Trim, FormatNumber(requeridos, iDecimal, TriState.True, TriState.UseDefault, TriState.False), dtOrdenProduccion.Rows(i)(5), AlmacenEntrada, FormatNumber(ExisActualInt, iDecimal, TriState.False, TriState.False, TriState.True), FormatNumber("0", iDecimal, TriState.False, TriState.UseDefault, TriState.UseDefault), "", dtOrdenProduccion.Rows(i)(9), "N/A", dtOrdenProduccion.Rows(i)(7).ToString.Trim, "", dtOrdenProduccion.Rows(i)(11).ToString.Trim)

                    DgvComponente.Rows(DgvComponente.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkSalmon
                Else
                    ' Rows without reserved lots fill only columns 0-10, with no substitute marker
                    ' or plan row id.
                    DgvComponente.Rows.Add(dtOrdenProduccion.Rows(i)(0).ToString.Trim, dtOrdenProduccion.Rows(i)(1).ToString.Trim, FormatNumber(requeridos, iDecimal, TriState.False, TriState.False, TriState.True), dtOrdenProduccion.Rows(i)(5), AlmacenEntrada, FormatNumber(ExisActualInt, iDecimal, TriState.False, TriState.UseDefault, TriState.True), FormatNumber("0", iDecimal, TriState.True, TriState.True, TriState.True), "", dtOrdenProduccion.Rows(i)(9), "N/A", dtOrdenProduccion.Rows(i)(7).ToString.Trim)
                End If


            Next i
        Catch ex As Exception
            ' Any failure is only reported in a message box; rows already added to the grid stay
            ' there.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
