' Builds a production-order report from one of three filters on the form: a folio range, a date
' range or a hand-picked list. Each filter becomes a SQL WHERE fragment over planea_produccion.
' Two configuration flags are read first and stored in form-level fields (cclavesat, producir) as
' column expressions, so they are not passed as parameters. The click handler then picks a grid
' layout and a report routine by the title label, and those fill dgvReporte. If any rows result,
' the grid is exported to a spreadsheet whose title carries the chosen cost method. Every
' exception in the process ends in a message box.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Partial Public Class FrmRpCos01
    Inherits Form

    ''' <summary>
    ''' Runs the whole report. It resolves the filter into sCadenaOrden, then the cost label into
    ''' costoProm, then dispatches and exports. Every validation failure shows a message and leaves
    ''' before any report routine runs.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        Dim costoProm As String
        Dim bAct As Integer

        Dim iConsumo As Byte

        Dim vSalIni As String
        Dim vSalFin As String

        Dim sIniOp As String
        Dim sFinOp As String

        Dim iEntregas As Byte

        Dim sFolios As String

        Try
            ' The grid is cleared first so that the row count checked before export reflects only
            ' this run.
            dgvReporte.Rows.Clear()
            Dim sCveConPro As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
            Dim sCadenaOrden As String = Nothing
            ' validaAnexo and validaPlaneacion decide which column expressions the report queries
            ' receive through the cclavesat and producir fields. The column expression also
            ' depends on the system type in OdbConnection.sTipoSistema.
            validaAnexo = CBool(iCLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 49 and ctipodoc = 101", "S"))
            validaPlaneacion = CBool(iCLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 44 and ctipodoc = 102", "S"))
            If validaAnexo = True Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cclavesat = "MGW10005.cclavesat"
                Else
                    cclavesat = "admProductos.cclavesat"
                End If
            Else
                ' A literal empty column aliased as cclavesat keeps a column of that name in the
                ' select list when the flag is off.
                cclavesat = "'' as cclavesat"
            End If
            If validaPlaneacion = True Then
                producir = "planea_produccion.producir"
            Else
                producir = "planea_produccion.cantidad"
            End If
            If rdbFolio.Checked Then
                Dim dFolI As String = cmbFolioInicio.Text
                Dim dFolF As String = cmbFolioFin.Text
                ' The check only exits when both boxes are empty. If just one is empty, IndexOf
                ' returns -1, Substring throws, and the Catch at the end shows the exception text.
                If dFolI = "" And dFolF = "" Then
                    MsgBox("No hay folios asignados en el filtro")
                    Exit Sub
                End If

                sCveConPro = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
                ' Keeps the text before the first hyphen and removes the concept key from it. For
                ' example, with key "XX", the text "XX123-abc" becomes "123".
                dFolI = dFolI.Substring(0, dFolI.IndexOf("-"))
                dFolI = dFolI.Replace(sCveConPro, "")
                dFolF = dFolF.Substring(0, dFolF.IndexOf("-"))
                dFolF = dFolF.Replace(sCveConPro, "")
                ' CInt makes this a numeric comparison. A folio that is not numeric throws and
                ' ends in the Catch.
                If CInt(dFolI) > CInt(dFolF) Then
                    MsgBox("El folio inicial no debe ser mayor al folio final")
                    Exit Sub
                Else
                    ' bAct is only used by the range clause below. Checking "inactive" selects
                    ' orders whose bActiva is 0.
                    If chkInactivas.Checked Then
                        bAct = 0
                    Else
                        bAct = 1
                    End If
                    ' When both combos show the same text, the single order is selected by the
                    ' combo's SelectedValue ident, and the active flag is ignored.
                    If cmbFolioInicio.Text.Trim = cmbFolioFin.Text.Trim Then
                        sCadenaOrden = "WHERE seccion<=2 AND ident=" & CLng(cmbFolioInicio.SelectedValue).ToString()
                    Else
                        ' For each row, SQL builds a key from orden followed by the folio minus
                        ' its first character, and compares that key with the numeric bounds. For
                        ' example, orden 12 with folio "A5" gives "125". The substring function
                        ' name is chosen per database dialect.
                        sCadenaOrden = "WHERE seccion<=2 and bActiva =" & bAct & " AND (ltrim(rtrim(str(orden,50))) + ltrim(rtrim(" & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "SUBSTR", "SUBSTRING") & "(planea_produccion.folio,2,len(planea_produccion.folio))))>=" & dFolI & _
                        " and ltrim(rtrim(str(orden,50))) + ltrim(rtrim(" & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "SUBSTR", "SUBSTRING") & "(planea_produccion.folio,2,len(planea_produccion.folio))))<=" & dFolF & ")"

                    End If
                End If
            ElseIf rdbFecha.Checked Then
                Dim dtFechaI, dtFechaF As Date
                ' Passing through the short-date text drops the time of day, so both bounds hold
                ' midnight of the chosen days.
                dtFechaI = FormatDateTime(dtpFechaI.Value, vbShortDate)
                dtFechaF = FormatDateTime(dtpFechaF.Value, vbShortDate)

                ' Zero means "no range found". The check after both dialect branches relies on all
                ' four values starting at "0".
                sIniOp = "0"
                sFinOp = "0"
                vSalIni = "0"
                vSalFin = "0"

                iConsumo = 0
                iEntregas = 0

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    ' In this dialect, root OP orders and their dates are loaded in full, and the
                    ' date filter runs in memory with LINQ.
                    Dim dtsConsulSql As DataTable = iCLSdevuelveDts.DevuelveDTS("pp.ident, td.fecha", "planea_produccion pp " &
                                                                                "inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep",
                                                                                "where td.concep = 'OP' and pp.seccion=1 AND pp.padre='0'", 0).Tables(0)

                    Dim queryWhere = From lFoliOP In dtsConsulSql.AsEnumerable()
                                     Where CDate(lFoliOP("fecha")) >= dtFechaI And CDate(lFoliOP("fecha")) <= dtFechaF
                                     Select New With {.ident = lFoliOP.Field(Of Object)("ident")}

                    ' The bounds are the first and last rows in query order, not the minimum and
                    ' maximum. For example, idents 5, 9, 7 give a range of 5 to 7.
                    Dim nNumRows = queryWhere.Count
                    Dim iCont As Integer = 1
                    If nNumRows > 0 Then
                        For Each Row In queryWhere
                            If nNumRows = 1 Then
                                sIniOp = Row.ident
                                sFinOp = Row.ident
                                Exit For
                            Else
                                If iCont = 1 Then
                                    sIniOp = Row.ident
                                End If
                                If iCont = nNumRows Then
                                    sFinOp = Row.ident
                                End If
                            End If
                            iCont = iCont + 1
                        Next
                        ' iEntregas = 2 marks that a delivery range exists. It takes priority when
                        ' the WHERE clause is chosen below.
                        iEntregas = 2
                    End If

                    ' The consumption range is the min and max ident of root P orders whose
                    ' document has concept sIdConcep and falls within the dates. The dates are
                    ' built as date(year, month, day) literals.
                    dtsConsulSql = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join mgw10008 td on pp.orden = td.cfolio",
                                                              "where pp.tipodoc = 'P' and pp.seccion=1 AND pp.padre='0' and td.cidconce01= " & sIdConcep &
                                                              "and td.cfecha between date(" & dtFechaI.Year & ", " & dtFechaI.Month & ", " & dtFechaI.Day &
                                                              ") and date(" & dtFechaF.Year & ", " & dtFechaF.Month & ", " & dtFechaF.Day & ")", 0).Tables(0)

                    If dtsConsulSql.Rows.Count > 0 Then
                        ' MIN/MAX over no matching rows still return one row of nulls, so DBNull
                        ' becomes 0.
                        If dtsConsulSql(0)(0) Is DBNull.Value = True Then
                            vSalIni = 0
                        Else
                            vSalIni = dtsConsulSql(0)(0)
                        End If
                        If dtsConsulSql(0)(1) Is DBNull.Value = True Then
                            vSalFin = 0
                        Else
                            vSalFin = dtsConsulSql(0)(1)
                        End If
                        ' Consumption counts as found only when both bounds are positive.
                        If CInt(vSalIni) > 0 And CInt(vSalFin) > 0 Then
                            iConsumo = 1
                        End If
                    End If

                Else

                    ' In this dialect, SQL computes the min and max directly. Dates are sent as
                    ' yyyyMMdd text, and td.fecha is converted with style 103 before the BETWEEN.
                    Dim dtsConsulSql As DataTable = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp " &
                                                                              "inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep",
                                                                              "where td.concep = 'OP' and pp.seccion=1 AND pp.padre='0' and CONVERT(date,td.fecha,103) between '" & CDate(dtFechaI).ToString("yyyyMMdd") & "' and '" & CDate(dtFechaF).ToString("yyyyMMdd") & "'", 0).Tables(0)

                    If dtsConsulSql.Rows.Count > 0 Then
                        If dtsConsulSql(0)(0) Is DBNull.Value = True Then
                            sIniOp = 0
                        Else
                            sIniOp = dtsConsulSql(0)(0)
                        End If
                        If dtsConsulSql(0)(1) Is DBNull.Value = True Then
                            sFinOp = 0
                        Else
                            sFinOp = dtsConsulSql(0)(1)
                        End If
                        If CInt(sIniOp) > 0 And CInt(sFinOp) > 0 Then
                            iEntregas = 2
                        End If
                    End If

                    ' This is the same consumption lookup as the other dialect, against
                    ' admdocumentos and its CIDCONCEPTODOCUMENTO column.
                    dtsConsulSql = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join admdocumentos td on pp.orden = td.cfolio",
                                                              "where pp.tipodoc = 'P' and pp.seccion=1 AND pp.padre='0' and td.CIDCONCEPTODOCUMENTO = " & sIdConcep &
                                                              " and td.cfecha between '" & CDate(dtFechaI).ToString("yyyyMMdd") & "' and '" & CDate(dtFechaF).ToString("yyyyMMdd") & "'", 0).Tables(0)

                    If dtsConsulSql.Rows.Count > 0 Then
                        If dtsConsulSql(0)(0) Is DBNull.Value = True Then
                            vSalIni = 0
                        Else
                            vSalIni = dtsConsulSql(0)(0)
                        End If
                        If dtsConsulSql(0)(1) Is DBNull.Value = True Then
                            vSalFin = 0
                        Else
                            vSalFin = dtsConsulSql(0)(1)
                        End If
                    End If
                    ' This test sits outside the row-count check. It still works because vSalIni
                    ' and vSalFin were preset to "0".
                    If CInt(vSalIni) > 0 And CInt(vSalFin) > 0 Then
                        iConsumo = 1
                    End If
                End If

                ' The report stops only when neither the delivery range nor the consumption range
                ' was found.
                If CInt(sIniOp) = 0 And CInt(sFinOp) = 0 And (CInt(vSalIni) = 0 And CInt(vSalFin) = 0) Then
                    MsgBox("No existe información con este rango de fecha inténtelo nuevamente cambiando el rango de fechas", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    Exit Sub
                Else
                    ' When a delivery range was found, the OP delivery range is used and any
                    ' consumption range is ignored.
                    If iEntregas = 2 Then
                        sCadenaOrden = "WHERE seccion<=2 AND tipodoc='OP' AND (ident>=" & sIniOp & " and ident<=" & sFinOp & ")"
                    ElseIf iEntregas = 0 And iConsumo = 1 Then
                        sCadenaOrden = "WHERE seccion<=2 AND tipodoc='P' AND (ident>=" & vSalIni & " and ident<=" & vSalFin & ")"
                    ElseIf iEntregas = 0 And iConsumo = 3 Then
                        If CLng(sIniOp) > CLng(vSalIni) Then
                            If CInt(vSalIni) > 97862 Then
                                sIniOp = vSalIni
                            End If
                        Else
                            If CInt(sIniOp) = 97862 Then
                                sIniOp = vSalIni
                            End If
                        End If

                        If CInt(sFinOp) < CInt(vSalFin) Then
                            sFinOp = vSalFin
                        End If
                        sCadenaOrden = "WHERE seccion<=2 AND (ident>=" & sIniOp & " and ident<=" & sFinOp & ")"

                    End If
                End If
            Else
                If rdbLibre.Checked Then
                    If dgvDestino.RowCount > 0 Then
                        sFolios = ""
                        For iFila1 As Integer = 0 To dgvDestino.Rows.Count - 1
                            ' Column 2 of dgvDestino holds the order ident. For example, idents 4
                            ' and 8 build "4,8,", and the trailing comma is cut below to give
                            ' "4,8".
                            sFolios = sFolios & CLng(dgvDestino.Item(2, iFila1).Value).ToString() & ","
                        Next
                        sFolios = sFolios.Substring(0, sFolios.LastIndexOf(","))
                        sCadenaOrden = "WHERE seccion<=2 AND ident in (" & sFolios & ")"
                    Else
                        MsgBox("No existe ningún elemento seleccionado", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                        Exit Sub
                    End If
                Else
                    MsgBox("No ha seleccionado ningún filtro para reportear", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    Exit Sub
                End If
            End If
            ' The cost label is the text of the checked cost radio button. It stays Nothing if
            ' none is checked.
            costoProm = Nothing
            If rdbPromedio.Checked = True Then
                costoProm = rdbPromedio.Text
            ElseIf rdbEstandar.Checked = True Then
                costoProm = rdbEstandar.Text
            ElseIf rdbUltimoCosto.Checked = True Then
                costoProm = rdbUltimoCosto.Text
            ElseIf rdbCostoMovimiento.Checked = True Then
                costoProm = rdbCostoMovimiento.Text

            ElseIf rdbCostoSistema.Checked = True Then
                costoProm = rdbCostoSistema.Text
            End If
            ' Dispatch compares the exact title text. A title that matches no branch leaves the
            ' grid empty, which ends in "No hay elementos que mostrar".
            If lblTitulo.Text = "Consumos por Órdenes de producción" Then
                gridConsumos()
                rptMovCon(sCadenaOrden)
            ElseIf lblTitulo.Text = "Consumos entre real vs estimado" Then
                gridRealConsumo()
                rptReal_Consumido(sCadenaOrden)
            ElseIf lblTitulo.Text = "Entregas por Órdenes de producción" Then
                gridEntregas()
                ' Only the deliveries and missing-inputs reports receive the cost method.
                rptEntregas(sCadenaOrden, costoProm)
            ElseIf lblTitulo.Text = "Insumos faltantes" Then
                gridFaltantes()
                rptFaltantes(sCadenaOrden, costoProm)


            ElseIf lblTitulo.Text = "Resumen de elementos de costos" Then
                gridServicios()
                rptServicios(sCadenaOrden)
                ' The label is cleared so that the export title for this report carries no cost
                ' method.
                costoProm = ""


            End If
            ' Resp reports a failed export or a missing spreadsheet application. Any other value
            ' shows nothing.
            If dgvReporte.RowCount > 0 Then
                Dim Libro As New ClsAutomatizacionOffice
                Dim Resp As Integer
                Resp = Libro.ExportarGridAExcel(Me.dgvReporte, "Reporte " & Me.lblTitulo.Text & " -->" & costoProm, "", "Fecha de impresión:   " & FormatDateTime(Now, DateFormat.LongDate), "")
                Select Case Resp
                    Case ClsAutomatizacionOffice.ERROREXPORTAR
                        MsgBox("Error al tratar de exportar a MS Excel")
                    Case ClsAutomatizacionOffice.NOHAYEXCEL
                        MsgBox("Esta computadora no tiene instalado MS Excel")
                End Select
            Else
                MsgBox("No hay elementos que mostrar")
            End If


        Catch ex As Exception
            ' Parsing errors, query failures and export exceptions all end here with only the
            ' message text. The report is abandoned.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
