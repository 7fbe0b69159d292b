' Finds a product's direct unit cost by querying either the AdminPAQ tables or the adm tables,
' chosen by OdbConnection.sTipoSistema. The product's control type from the product record picks
' the source. Types 17 and 9 average the layer costs tied to a production order. A fixed group of
' types reads the last historical cost. Every other type branches on the product's costing method.
' All paths end in one shared step that turns the looked-up text into a rounded Double. Option
' Compare Text makes the "NULL" and type checks case-insensitive.
Option Compare Text

Partial Public Class ClsFuncionesTK
    ''' <summary>
    ''' sIdProd must hold a whole number, because CLng throws on non-numeric text. sOrdProd filters
    ''' by production order in the layer and UEPS branches. sCosTipo only decides where UEPS takes
    ''' its warehouse from.
    ''' </summary>
    Function dCostoDir(ByRef sCodProd As String, ByRef sIdProd As String, Optional ByRef sOrdProd As String = "", Optional ByRef sCosTipo As String = "") As Double
        Dim sCombinacio As String = "0"
        ' Captured once, so every date filter below compares against the same moment.
        Dim dFecha As Date = Now
        ' Formatting with the invariant culture inlines the id into the SQL as plain digits,
        ' independent of regional settings.
        Dim sIdNum As String = CLng(sIdProd).ToString(Globalization.CultureInfo.InvariantCulture)


        Dim sTipoProd As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The control-type value is trimmed so the text comparisons below match exactly.
            sTipoProd = ICLSdevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where Cidprodu01=" & sIdNum, "S").Trim
        Else
            sTipoProd = ICLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CIDPRODUCTO=" & sIdNum, "S").Trim
        End If
        ' For these two types the cost is AVG(CCOSTO) over the product's layers linked in
        ' tblcapamov to the given order. Apostrophes are doubled so an order like O'12 stays
        ' inside the SQL literal.
        If sTipoProd = "17" Or sTipoProd = "9" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCombinacio = ICLSdevuelveDts.DevuelveValor("AVG(CCOSTO) as promedio", "MGw10025 inner join tblcapamov on MGW10025 .CIDCAPA=tblcapamov.cidcapa", "where CIDPRODU01=" & sIdNum & " and ordprod='" & Replace(sOrdProd, "'", "''") & "'", "S").Trim
            Else
                sCombinacio = ICLSdevuelveDts.DevuelveValor("AVG(CCOSTO) as promedio", "admCapasProducto inner join tblcapamov on admCapasProducto.CIDCAPA=tblcapamov.cidcapa", "where CIDPRODUCTO=" & sIdNum & " and ordprod='" & Replace(sOrdProd, "'", "''") & "'", "S").Trim
            End If
        ElseIf sTipoProd = "4" Or sTipoProd = "25" Or sTipoProd = "20" Or sTipoProd = "12" Or sTipoProd = "24" Or sTipoProd = "28" Then
            ' For this group, the last cost is taken from the newest history row at warehouse 0
            ' dated no later than today. AdminPAQ takes a {^yyyy/MM/dd} date literal, while the
            ' adm tables compare a yyyyMMdd string.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCombinacio = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdNum & " AND cidalmacen=0 AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
            Else
                sCombinacio = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdNum & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
            End If

        Else
            Dim sMetCost As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sMetCost = ICLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE Cidprodu01=" & sIdNum, "S").Trim
            Else
                sMetCost = ICLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & sIdNum, "S").Trim
            End If
            Dim sCadena As String = Now.Year
            Dim sMes As String = Now.Month
            Dim sDia As String = Now.Day
            ' The method text is compared numerically with 1 to 4. Any other value leaves
            ' sCombinacio at "0", so the result is 0.
            Select Case sMetCost
                Case 1 'PEPS
                    dCostoDir = 0
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' PEPS reads CCOSTOH, not the last-cost column, from the newest history
                        ' row at warehouse 0.
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & sIdNum & " AND cidalmacen=0 AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                    Else
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdNum & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If
                Case 2 'UEPS
                    Dim iAlmCos As Integer
                    ' With no sCosTipo, the warehouse comes from the tblconfiguraciontk row with
                    ' ident 48 and ctipodoc 102.
                    If sCosTipo = "" Then
                        ''Buscamos almacen 
                        iAlmCos = ICLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=48 AND ctipodoc=102", "I")
                        ' A zero warehouse stops here with a message and returns 0 directly,
                        ' skipping the rounding at the end.
                        If iAlmCos = 0 Then 'Sino encuentra el almacén
                            MsgBox("Debes de configurar el almacén para obtener el costo promedio por almacén")
                            Return 0
                        End If
                    Else
                        Dim sCos As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Otherwise the warehouse is read from the type-33 movement whose
                            ' extra text equals the order and whose product matches.
                            sCos = ICLSdevuelveDts.DevuelveValor("cidalmacen", "mgw10010", "WHERE ctextoex01='" & Replace(sOrdProd, "'", "''") & "' and cidprodu01=" & sIdNum & " AND ciddocum02=33", "S")
                        Else
                            sCos = ICLSdevuelveDts.DevuelveValor("cidalmacen", "admMovimientos", "where ctextoextra1='" & Replace(sOrdProd, "'", "''") & "' and cidproducto=" & sIdNum & " AND ciddocumentode=33", "S")
                        End If
                        ' The text NULL falls back to warehouse 0; any other text is converted
                        ' implicitly to Integer.
                        If sCos = "NULL" Then
                            'Para centralizar
                            iAlmCos = 0
                        Else
                            iAlmCos = sCos
                        End If
                    End If
                    Dim sCodAlm As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCodAlm = ICLSdevuelveDts.DevuelveValor("ccodigoa01", "mgw10003", "WHERE cidalmacen=" & iAlmCos, "S").Trim
                    Else
                        sCodAlm = ICLSdevuelveDts.DevuelveValor("CCODIGOALMACEN", "admalmacenes", "WHERE CIDALMACEN=" & iAlmCos, "S").Trim
                    End If
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The UEPS cost is the newest CCOSTOH dated no later than today for the
                        ' chosen warehouse.
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE cidprodu01=" & sIdNum & " AND cidalmacen=" & iAlmCos & " AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S")
                    Else
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdNum & " AND CIDALMACEN=" & iAlmCos & " AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If
                Case 3 'COSTO PROMEDIO
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Costo promedio reads the same last-cost column as the type group above.
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdNum & " And cidalmacen=0 And Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                    Else
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdNum & " And CIDALMACEN=0 And CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If
                Case 4 'ESTANDAR
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Standard cost comes straight from the product record and ignores dates.
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Cidprodu01=" & sIdNum, "S").Trim
                    Else
                        sCombinacio = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & sIdNum, "S").Trim
                    End If
            End Select
        End If
        ' The text NULL gives 0, and an empty result gives 0.0001. Anything else is parsed and
        ' rounded to cintDLC decimals, so "12.34567" with cintDLC = 2 yields 12.35.
        If sCombinacio <> "NULL" Then
            If sCombinacio <> "" Then
                dCostoDir = FormatNumber(CDbl(sCombinacio), cintDLC)
            Else
                dCostoDir = FormatNumber(0.0001, cintDLC)
            End If
        Else
            dCostoDir = FormatNumber(0, cintDLC)
        End If
    End Function


End Class
