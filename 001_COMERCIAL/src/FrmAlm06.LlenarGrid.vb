' Fills the raw-material grid from production-planning rows in sections 3 to 6. The orders are
' picked by folio range, by date range or by a hand-picked folio list, according to the checked
' radio button. Each query has one text for the AdminPAQ tables and one for the adm tables, chosen
' by sTipoSistema. Each product's stock is read through ExistenciasAdmin2 for the first warehouse
' with a positive id and the month and year of dtpFecha. Products listed as parents in
' sustitucionmulti appear through their substitutes instead of themselves.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the grid and fills cadMP with product code, name and id, in that column order. It
    ''' then adds grid rows for each product or its substitutes. An exception is shown in a message
    ''' box.
    ''' </summary>
    Private Sub llenarGrid()
        Try
            ' Key text from the stock concepts table. In folio mode the combo texts are cut just
            ' before its first occurrence.
            Dim cve As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim

            Dim foliini As String = cmbFolioInicio.Text
            Dim folifin As String = cmbFolioFin.Text
            Dim cadMP As DataTable = Nothing

            lstCapas.Clear()
            dgvMateriaPrima.Rows.Clear()


            If rdbFolio.Checked = True Then
                ' Keeps the text before the key and reparses it as a decimal with the invariant
                ' culture, so "0125" followed by the key becomes "125" for the SQL. If the key is
                ' absent, IndexOf gives -1, Substring throws and the Catch shows the message.
                foliini = Decimal.Parse(foliini.Substring(0, foliini.IndexOf(cve)), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                folifin = Decimal.Parse(folifin.Substring(0, folifin.IndexOf(cve)), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                If sTipoSistema = "AdminPAQ" Then
                    ' The AdminPAQ SQL uses the BETWEEN(value,low,high) function form, and this
                    ' branch has no CCONTROLEXISTENCIA filter.
                    cadMP = iclsDevuelveDts.DevuelveDTS("ccodigop01,M5.cnombrep01,cidprodu01",
                                                              "planea_produccion PP INNER JOIN mgw10005 M5 on PP.idprodu01=M5.cidprodu01",
                                                              "WHERE BETWEEN(orden," & foliini & "," & folifin & ") and  BETWEEN(seccion,3,6) group by CCODIGOP01,M5.CNOMBREP01,cidprodu01").Tables(0)
                Else
                    ' Same range on the adm tables, keeping only products whose CCONTROLEXISTENCIA
                    ' is 1, 3, 9, 17 or 25.
                    cadMP = iclsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto",
                                                         "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                         "where orden between " & foliini & " and " & folifin & " and seccion between 3 and 6 and M5.CCONTROLEXISTENCIA in (1,9, 17,3,25) group by M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto").Tables(0)
                End If
            ElseIf rdbFecha.Checked = True Then


                Dim pfecha As Date = dtpFechaI.Value
                Dim ufecha As Date = dtpFechaF.Value
                Dim cadOP As DataTable

                If sTipoSistema = "AdminPAQ" Then

                    ' Planned orders (tipodoc 'P') whose document of type 2 falls in the range,
                    ' with dates sent as yyyy/MM/dd.
                    cadMP = iclsDevuelveDts.DevuelveDTS("ccodigop01,cnombrep01,cidprodu01",
                                                               "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                               "where seccion between 3 and 6 and M8.cfecha between '" & pfecha.ToString("yyyy/MM/dd") & "' and '" & ufecha.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' group by CCODIGOP01,CNOMBREP01,cidprodu01").Tables(0)

                    ' Second source: transaction rows with concept 'OP' whose text date, read as
                    ' dd/mm/yyyy by style 103, lies in the range.
                    cadOP = iclsDevuelveDts.DevuelveDTS("ccodigop01,cnombrep01,cidprodu01",
                                                              "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                              "where seccion between 3 and 6 and CONVERT(date,fecha,103) between '" & pfecha.ToString("yyyy/MM/dd") & "' and '" & ufecha.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' group by ccodigop01,cnombrep01,cidprodu01").Tables(0)
                Else
                    ' Aliases give the adm results the AdminPAQ column names, so the Merge and
                    ' grouping below work the same for both systems. Dates are sent as yyyyMMdd.
                    cadMP = iclsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,cidproducto cidprodu01",
                                                          "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                          "where seccion between 3 and 6 and M8.cfecha between '" & pfecha.ToString("yyyyMMdd") & "' and '" & ufecha.ToString("yyyyMMdd") & "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' group by M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto").Tables(0)

                    cadOP = iclsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,cidproducto cidprodu01",
                                                        "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                         "where seccion between 3 and 6 and CONVERT(date,fecha,103) between '" & pfecha.ToString("yyyyMMdd") & "' and '" & ufecha.ToString("yyyyMMdd") & "' and PP.tipodoc='OP' and concep='OP' group by M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto").Tables(0)

                End If
                ' A product can come from both queries, so after appending cadOP the rows are
                ' grouped to keep one per code, name and id.
                cadMP.Merge(cadOP)

                ' The query is deferred and reads cadMP only when the loop below runs, so cadMP
                ' must not be cleared before that loop.
                Dim cadAgrupada = From MP In cadMP.AsEnumerable
                                  Group MP By cCodigoP = MP("ccodigop01"), cNombreP = MP("cnombrep01"), cIdP = MP("cidprodu01") Into gcCodigoP = Group
                                  Select ccodigop01 = cCodigoP, cnombrep01 = cNombreP, cidp01 = cIdP

                ' cadOP is emptied and reused as a holder with the same three columns. v is the
                ' index of the row just added.
                cadOP.Rows.Clear()
                Dim v As Integer = 0
                For Each y In cadAgrupada
                    cadOP.Rows.Add()
                    cadOP(v)(0) = y.ccodigop01
                    cadOP(v)(1) = y.cnombrep01
                    cadOP(v)(2) = y.cidp01
                    v += 1
                Next
                ' cadMP now holds only the distinct rows.
                cadMP.Rows.Clear()
                cadMP.Merge(cadOP)
            ElseIf rdbLibre.Checked = True Then
                Dim FolioLibre As String = Nothing
                ' Each chosen folio text (column 1) is quoted, with embedded quotes doubled for the
                ' IN list.
                For i As Integer = 0 To dgvDestino.RowCount - 1
                    FolioLibre &= "'" & dgvDestino.Item(1, i).Value.ToString.Trim.Replace("'", "''") & "',"
                Next
                ' Drops the trailing comma. With no rows in dgvDestino, FolioLibre stays Nothing,
                ' this call throws and the Catch reports it.
                FolioLibre = FolioLibre.Substring(0, FolioLibre.Length - 1)
                ' Lists of 60000 characters or more stop with a message, leaving the grid empty.
                If FolioLibre.Length < 60000 Then
                    If sTipoSistema = "AdminPAQ" Then
                        ' Each planning row's folio text is rebuilt as trimmed orden plus folio,
                        ' then "->" and tipodoc, plus "_" and seriedoc when a series exists. For
                        ' example, orden 125, folio "A", tipodoc "OP" and series "B" give
                        ' "125A->OP_B", which must equal a text from dgvDestino.
                        cadMP = iclsDevuelveDts.DevuelveDTS("ccodigop01,M5.cnombrep01,cidprodu01",
                                                                  "planea_produccion PP INNER JOIN mgw10005 M5 on PP.idprodu01=M5.cidprodu01",
                                                                  "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & FolioLibre & ") and  BETWEEN(seccion,3,6) group by CCODIGOP01,M5.CNOMBREP01,cidprodu01").Tables(0)
                    Else
                        ' Same rebuilt text, with a NULL seriedoc treated like an empty one.
                        cadMP = iclsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto",
                                                             "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                             "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END in(" & FolioLibre & ") and seccion between 3 and 6 and M5.CCONTROLEXISTENCIA in (1,9, 17,3,25) group by M5.CCODIGOPRODUCTO,CNOMBREPRODUCTO,cidproducto").Tables(0)
                    End If
                Else
                    MsgBox("Son demasiados folios para el filtro")
                    Exit Sub
                End If
            End If

            Dim Almacen As String = Nothing
            If sTipoSistema = "AdminPAQ" Then
                ' Every grid row shows this one warehouse code.
                Almacen = iclsDevuelveDts.DevuelveValor("top 1 CCODIGOA01", "mgw10003", "where CIDALMACEN>0", "S").Trim
            Else
                Almacen = iclsDevuelveDts.DevuelveValor("top 1 CCODIGOALMACEN", "admAlmacenes", "where CIDALMACEN>0", "S").Trim
            End If
            Dim invActual As Double = 0
            Dim ccond As String = Nothing
            If sTipoSistema = "AdminPAQ" Then
                ' Condition text handed to ExistenciasAdmin2, naming the same warehouse by its id.
                ccond = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("top 1 cidalmacen", "mgw10003", "where CIDALMACEN>0", "S").Trim
            Else
                ccond = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("top 1 cidalmacen", "admAlmacenes", "where CIDALMACEN>0", "S").Trim
            End If
            For i As Integer = 0 To cadMP.Rows.Count - 1
                Dim cadSusti As DataTable
                If sTipoSistema = "AdminPAQ" Then
                    ' The product id is looked up again by code. Month and year are cut from the
                    ' date string by position (characters 4–5 and 7–10), which gives month and
                    ' year in a dd/MM/yyyy culture. Stock is rounded to iDecimalesUnidades.
                    invActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("CIDPRODU01", "mgw10005", "where CCODIGOP01='" & cadMP(i)(0).ToString.Trim.Replace("'", "''") & "'", "S"), ccond, Mid(dtpFecha.Value.ToString, 4, 2), Mid(dtpFecha.Value.ToString, 7, 4)), iDecimalesUnidades)
                Else
                    invActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & cadMP(i)(0).ToString.Trim.Replace("'", "''") & "'", "S"), ccond, Mid(dtpFecha.Value.ToString, 4, 2), Mid(dtpFecha.Value.ToString, 7, 4)), iDecimalesUnidades)
                End If

                ' A product is listed itself only when it is not a parent in sustitucionmulti.
                ' Otherwise its substitutes below replace it. Columns are code, name, warehouse,
                ' stock, zero quantity and product id.
                If iclsDevuelveDts.DevuelveValor("count(idprodp)", "sustitucionmulti", "where idprodp=" & cadMP(i)(2), "I") = 0 Then
                    dgvMateriaPrima.Rows.Add(cadMP(i)(0).ToString.Trim, cadMP(i)(1).ToString.Trim, Almacen, FormatNumber(invActual, iDecimalesUnidades), FormatNumber(0, iDecimalesUnidades), cadMP(i)(2).ToString.Trim)
                End If
                ' Substitutes of this product with their code, name and id, filtered on
                ' CCONTROLEXISTENCIA in both systems.
                cadSusti = iclsDevuelveDts.DevuelveDTS(IIf(sTipoSistema = "AdminPAQ", "ccodigop01,cnombrep01,idprodh", "CCODIGOPRODUCTO,CNOMBREPRODUCTO,idprodh"),
                                              "sustitucionmulti SM inner join " & IIf(sTipoSistema = "AdminPAQ", "mgw10005 ", "admProductos ") & "M05 on SM.idprodh=M05." & IIf(sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO"),
                                              "where SM.idprodp=" & cadMP(i)(2).ToString.Trim & "and M05.CCONTROLEXISTENCIA in (1,9, 17,3,25)").Tables(0)
                For j As Integer = 0 To cadSusti.Rows.Count - 1
                    If sTipoSistema = "AdminPAQ" Then

                        invActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("CIDPRODU01", "mgw10005", "where CCODIGOP01='" & cadSusti(j)(0).ToString.Trim.Replace("'", "''") & "'", "S"), ccond, Mid(dtpFecha.Value.ToString, 4, 2), Mid(dtpFecha.Value.ToString, 7, 4)), iDecimalesUnidades)
                    Else

                        invActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & cadSusti(j)(0).ToString.Trim.Replace("'", "''") & "'", "S"), ccond, Mid(dtpFecha.Value.ToString, 4, 2), Mid(dtpFecha.Value.ToString, 7, 4)), iDecimalesUnidades)
                    End If
                    ' The substitute's own id goes in the last column. A substitute shared by
                    ' several parents is added once per parent.
                    dgvMateriaPrima.Rows.Add(cadSusti(j)(0).ToString.Trim, cadSusti(j)(1).ToString.Trim, Almacen, FormatNumber(invActual, iDecimalesUnidades), FormatNumber(0, iDecimalesUnidades), cadSusti(j)(2))
                Next
            Next


        Catch ex As Exception
            ' Any exception ends the fill and shows its message, and rows already added stay in
            ' the grid.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
