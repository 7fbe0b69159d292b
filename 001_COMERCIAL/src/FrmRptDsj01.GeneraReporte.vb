' Builds a production payroll report from the filters on the form, shows it in DgvReporte and
' exports it to Excel. It also seeds the operator, activity and process range filters with their
' lowest and highest ids. The accept handler turns each checked filter into an SQL fragment
' appended to a criterio string that starts as "Where 1 = 1". It then picks one of three queries
' by the report title and sTipoSistema, passing the select list, the joined tables and criterio to
' iCLSdevuelveDts.DevuelveDTS. The field incidencia gates the run, and the llenaFiltro methods
' fill the Id text boxes that the handler reads for the BETWEEN bounds.
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form

    'CONTROLA EL COMPLETADO DE OPERACIÓN PARA TICKETS ENLAZADOS Y SENCILLOS
    'CONTROLA EL COMPLETADO DE LOS PARÁMETROS DE LA PORDUCCIÓN
    Private Sub tsbAceptarMovEnl_Click(sender As System.Object, e As System.EventArgs) Handles tsbAceptarMovEnl.Click
        Cursor = Cursors.WaitCursor
        Try
            ' With all five checkboxes unchecked there would be no filter at all, so the report is
            ' refused with a message instead of returning every row.
            If (chkFecha.Checked = False And chkOperario.Checked = False And chkActividad.Checked = False And chkProceso.Checked = False And chkOP.Checked = False) Then
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Elije por lo menos un filtro para completar la operación", 2)
            Else
                ' incidencia must be zero on entry; any other value sends control to the message
                ' in the last Else without building a query.
                If incidencia = 0 Then
                    Dim dtReporte As New DataTable
                    ' FormatDateTime yields a short-date string that is converted back to Date,
                    ' which drops the time of day so only the calendar day is compared.
                    Dim fechaIni As Date = FormatDateTime(dtpFechaIni.Value, DateFormat.ShortDate)
                    Dim fechaFin As Date = FormatDateTime(dtpFechaFin.Value, DateFormat.ShortDate)
                    ' Starting with an always-true condition lets every filter be appended as an "
                    ' and ..." clause, whichever filters are checked.
                    Dim criterio As String = "Where 1 = 1"
                    If chkFecha.Checked = True Then
                        ' For AdminPAQ the date filter appends only a space, so the date range
                        ' does not restrict that query.
                        If sTipoSistema = "AdminPAQ" Then
                            criterio += " "
                        Else
                            ' Both sides are compared as dates, with the bounds written as
                            ' eight-digit yyyyMMdd literals; BETWEEN includes both the first and
                            ' the last day.
                            criterio += " and CONVERT(date,cao.fecha,103) between '" & fechaIni.ToString("yyyyMMdd") & "' and '" & fechaFin.ToString("yyyyMMdd") & "'"
                        End If
                    End If
                    If chkOperario.Checked = True Then
                        ' The visible code boxes are tested for text, but the bounds come from the
                        ' Id boxes; Val reads leading digits, so an Id of "12abc" becomes 12 and
                        ' an empty Id becomes 0.
                        If txtOperarioIni.Text <> "" And txtOperarioFin.Text <> "" Then
                            criterio += " and cao.idoperador between " & CLng(Val(txtOperarioIniId.Text.Trim)) & " and " & CLng(Val(txtOperarioFinId.Text.Trim))
                        Else
                            ' Marks the parameters as incomplete, so the query is skipped at the
                            ' check below.
                            incidencia = 1
                        End If
                    End If
                    If chkActividad.Checked = True Then
                        If txtActividadIni.Text <> "" And txtActividadFin.Text <> "" Then
                            criterio += " and cu.Id_act between " & CLng(Val(txtActividadIniId.Text.Trim)) & " and " & CLng(Val(txtActividadFinId.Text.Trim))
                        Else
                            ' Activity sets 2 while operator and process set 1; only zero versus
                            ' nonzero is tested afterwards.
                            incidencia = 2
                        End If
                    End If
                    If chkProceso.Checked = True Then
                        If txtProcesoIni.Text <> "" And txtProcesoFin.Text <> "" Then
                            criterio += " and pr.id_pross between " & CLng(Val(txtProcesoIniId.Text.Trim)) & " and " & CLng(Val(txtProcesoFinId.Text.Trim))
                        Else
                            incidencia = 1
                        End If
                    End If
                    If chkOP.Checked = True Then
                        ' Unlike the other ranges, the folio range is not tested for empty text;
                        ' empty Ids turn into "between 0 and 0".
                        criterio += " and cu.Id_docto between " & CLng(Val(txtFolioIniId.Text.Trim)) & " and " & CLng(Val(txtFolioFinId.Text.Trim))
                    End If
                    If incidencia = 0 Then
                        'HABILITA LA IMAGEN DE INFORMACIÓN
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Ejecutando reporte, por favor espere...", 14)
                        ' The report title selects the query: the general payroll sums per
                        ' operator, while the other branches return one row per operator,
                        ' activity, order, date and capture time.
                        If lblTitulo.Text = "Nómina General" Then
                            ' GROUP BY is appended after the WHERE conditions so it ends the
                            ' criterio string; Pago sums pieces times activity cost, e.g. coupons
                            ' of 10 and 20 pieces at cost 2.5 give unidades 30 and Pago 75.
                            criterio += " group by o.idoperario, o.codoper, o.nomoper order by o.codoper"
                            dtReporte = iCLSdevuelveDts.DevuelveDTS("o.idoperario, RTRIM(LTRIM(o.codoper)) as codoper, RTRIM(LTRIM(o.nomoper)) as nomoper, sum(cu.Num_piezas) as unidades, sum(cu.Num_piezas * ac.COSTACTIV) as Pago ", "tbloperarios o inner join tblcapturaoper cao on o.idoperario = cao.idoperador inner join tblCupones cu on cao.cupones = cu.Id inner join tblActividades ac on cu.Id_act = ac.idactivid inner join tblasignacion ag on cu.Id_act = ag.idactivida and cu.Id_prod = ag.IDPRODU01 inner join moldes mo on ag.idmolde = mo.id_molde inner join procesos pr on mo.proceso = pr.clave", criterio, 0).Tables(0)
                        Else
                            If sTipoSistema = "AdminPAQ" Then
                                ' The AdminPAQ query reads products from mgw10005 and also groups
                                ' by cu.Num_piezas, so coupons with different piece counts stay on
                                ' separate rows.
                                criterio += " group by o.idoperario, ac.codactiv, ac.nomactiv, o.codoper, o.nomoper, pp.seriedoc, pp.orden, pp.folio, pp.tipodoc, ac.COSTACTIV, cu.Num_piezas, cao.fecha, p.ccodigop01, pr.clave, cao.horacap order by o.codoper"
                                ' OP joins order number and folio, then the document type after
                                ' "->", then the series after "_" when seriedoc is not empty;
                                ' orden 5, folio "A", tipodoc "OP" and seriedoc "X" give
                                ' "5A->OP_X". STR pads the number on the left, and LTRIM removes
                                ' that padding.
                                dtReporte = iCLSdevuelveDts.DevuelveDTS("o.idoperario, RTRIM(LTRIM(ac.codactiv)) as codactiv, RTRIM(LTRIM(ac.nomactiv)) as nomactiv, RTRIM(LTRIM(o.codoper)) as codoper, RTRIM(LTRIM(o.nomoper)) as nomoper, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as OP, sum(cu.Num_piezas) as unidades, ac.COSTACTIV as precio, sum(cu.Num_piezas * ac.COSTACTIV) as Pago, cao.fecha as Producido, p.ccodigop01, cao.fecha as fecha_captura_ticket, pr.clave, cao.horacap as Hora_captura", "tbloperarios o inner join tblcapturaoper cao on o.idoperario = cao.idoperador inner join tblCupones cu on cao.cupones = cu.Id inner join planea_produccion pp on cu.Id_docto = pp.ident inner join mgw10005 p on cu.Id_prod = p.cidprodu01 inner join tblActividades ac on cu.Id_act = ac.idactivid inner join tblasignacion ag on cu.Id_act = ag.idactivida and cu.Id_prod = ag.IDPRODU01 inner join moldes mo on ag.idmolde = mo.id_molde inner join procesos pr on mo.proceso = pr.clave", criterio, 1).Tables(0)
                            Else
                                ' Products come from admProductos here, and the OP expression is
                                ' repeated in GROUP BY because SQL Server cannot group by a select
                                ' alias; a NULL seriedoc is treated like an empty one.
                                criterio += " group by o.idoperario, ac.codactiv, ac.nomactiv, o.codoper, o.nomoper, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END, ac.COSTACTIV, cao.fecha, p.CCODIGOPRODUCTO, pr.clave, cao.horacap order by o.codoper"
                                dtReporte = iCLSdevuelveDts.DevuelveDTS("o.idoperario, RTRIM(LTRIM(ac.codactiv)) as codactiv, RTRIM(LTRIM(ac.nomactiv)) as nomactiv, RTRIM(LTRIM(o.codoper)) as codoper, RTRIM(LTRIM(o.nomoper)) as nomoper, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as OP, sum(cu.Num_piezas) as unidades, ac.COSTACTIV as precio, sum(cu.Num_piezas * ac.COSTACTIV) as Pago, cao.fecha as Producido, p.CCODIGOPRODUCTO, cao.fecha as fecha_captura_ticket, pr.clave, cao.horacap as Hora_captura", "tbloperarios o inner join tblcapturaoper cao on o.idoperario = cao.idoperador inner join tblCupones cu on cao.cupones = cu.Id inner join planea_produccion pp on cu.Id_docto = pp.ident inner join admProductos p on cu.Id_prod = p.CIDPRODUCTO inner join tblActividades ac on cu.Id_act = ac.idactivid inner join tblasignacion ag on cu.Id_act = ag.idactivida and cu.Id_prod = ag.IDPRODU01 inner join moldes mo on ag.idmolde = mo.id_molde inner join procesos pr on mo.proceso = pr.clave", criterio, 0).Tables(0)
                            End If
                        End If
                        ' An empty result skips the grid and the export and tells the user in a
                        ' message box.
                        If dtReporte.Rows.Count > 0 Then
                            'LLENA EL DGV CON EL RESULTADO DE DTREPORTE
                            DgvReporte.DataSource = dtReporte
                            If lblTitulo.Text = "Nómina General" Then
                                'AJUSTA EL DGV REPORTE
                                DgvReporte.Columns(1).HeaderText = "Código del Operario"
                                DgvReporte.Columns(2).HeaderText = "Nombre del Operario"
                                DgvReporte.Columns(3).HeaderText = "Unidades"
                                DgvReporte.Columns(4).HeaderText = "Pago"
                                'EXPORTA DGV A EXCEL.---
                                Dim aplicacion As New Microsoft.Office.Interop.Excel.Application
                                Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook
                                Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet
                                ' A new workbook is created and passed, together with the sheet
                                ' variable and an empty activo string, to exportarExcel; Excel is
                                ' made visible only after the export returns.
                                libros_trabajo = aplicacion.Workbooks.Add
                                hoja_trabajo = New Microsoft.Office.Interop.Excel.Worksheet
                                Dim activo As String = ""
                                exportarExcel(libros_trabajo, hoja_trabajo, activo)
                                aplicacion.Application.Visible = True
                                ' Clearing the variables drops this method's references to the
                                ' Excel objects, while the application stays open for the user.
                                hoja_trabajo = Nothing
                                libros_trabajo = Nothing
                                aplicacion = Nothing
                                '----------------------------
                            Else
                                'AJUSTA EL DGV REPORTE
                                DgvReporte.Columns(1).HeaderText = "Código de Actividad"
                                ' These indexes match the detail select list: 0 is idoperario,
                                ' then activity, operator, OP, units, price, payment, dates,
                                ' product, process and capture time.
                                DgvReporte.Columns(2).HeaderText = "Nombre de Actividad"
                                DgvReporte.Columns(3).HeaderText = "Código del Operario"
                                DgvReporte.Columns(4).HeaderText = "Nombre del Operario"
                                DgvReporte.Columns(5).HeaderText = "OP"
                                DgvReporte.Columns(6).HeaderText = "Unidades"
                                DgvReporte.Columns(7).HeaderText = "Precio"
                                DgvReporte.Columns(8).HeaderText = "Pago"
                                DgvReporte.Columns(9).HeaderText = "Producido"
                                DgvReporte.Columns(10).HeaderText = "Código del Producto"
                                DgvReporte.Columns(11).HeaderText = "Captura del Ticket"
                                DgvReporte.Columns(12).HeaderText = "Código del Proceso"
                                DgvReporte.Columns(13).HeaderText = "Hora de Captura"
                                'EXPORTA DGV A EXCEL.---
                                Dim aplicacion As New Microsoft.Office.Interop.Excel.Application
                                Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook
                                Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet
                                ' Same export sequence as the general payroll branch.
                                libros_trabajo = aplicacion.Workbooks.Add
                                hoja_trabajo = New Microsoft.Office.Interop.Excel.Worksheet
                                Dim activo As String = ""
                                exportarExcel(libros_trabajo, hoja_trabajo, activo)
                                aplicacion.Application.Visible = True
                                hoja_trabajo = Nothing
                                libros_trabajo = Nothing
                                aplicacion = Nothing
                                '----------------------------
                            End If
                        Else
                            'NO LLENA EL DGV
                            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 26)
                            MsgBox("No hay información que mostrar", MsgBoxStyle.Information)
                        End If
                        'DESACTIVA LA IMAGEN DE INFORMACIÓN
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 16)
                    Else
                        ' Reached when a checked range had an empty bound during this run.
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No se puede ejecutar el reporte, corrija los parámetros", 15) 'DESACTIVA LA IMAGEN DE INFORMACIÓN
                        Exit Sub
                    End If
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No se puede ejecutar el reporte, corrija los parámetros", 3) 'DESACTIVA LA IMAGEN DE INFORMACIÓN
                End If
            End If
        Catch ex As Exception
            ' Any failure in building, querying or exporting is reported only by its message.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'LLENADO DE FILTROS
    Private Sub llenaFiltroOperario()
        Try
            Dim dtInicial As New DataTable
            Dim dtFinal As New DataTable
            ' The subqueries pick the rows with the lowest and highest id, so the default range
            ' covers the whole table; if the table is empty, reading the first row throws and the
            ' Catch shows the message.
            dtInicial = iCLSdevuelveDts.DevuelveDTS("idoperario, codoper", "tbloperarios", "where idoperario = (select min(idoperario) from tbloperarios)", 0).Tables(0)
            dtFinal = iCLSdevuelveDts.DevuelveDTS("idoperario, codoper", "tbloperarios", "where idoperario = (select max(idoperario) from tbloperarios)", 0).Tables(0)
            'IDOPERARIO INICIAL
            txtOperarioIniId.Text = dtInicial(0)("idoperario").ToString
            'CODIGO OPERARIO INICIAL
            txtOperarioIni.Text = dtInicial(0)("codoper").ToString
            'IDOPERARIO FINAL
            txtOperarioFinId.Text = dtFinal(0)("idoperario").ToString
            'CODIGO OPERARIO FINAL
            txtOperarioFin.Text = dtFinal(0)("codoper").ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same min/max seeding for activities; the last DevuelveDTS argument here is 5 and 6, where
    ''' the other filters pass 0.
    ''' </summary>
    Private Sub llenaFiltroActividad()
        Try
            Dim dtInicial As New DataTable
            Dim dtFinal As New DataTable
            dtInicial = iCLSdevuelveDts.DevuelveDTS("idactivid, codactiv", "tblActividades", "where idactivid = (select min(idactivid) from tblActividades)", 5).Tables(0)
            dtFinal = iCLSdevuelveDts.DevuelveDTS("idactivid, codactiv", "tblActividades", "where idactivid = (select max(idactivid) from tblActividades)", 6).Tables(0)
            'IDACTIVID INICIAL
            txtActividadIniId.Text = dtInicial(0)("idactivid").ToString
            'CODIGO ACTIVIDAD INICIAL
            txtActividadIni.Text = dtInicial(0)("codactiv").ToString
            'IDACTIVID FINAL
            txtActividadFinId.Text = dtFinal(0)("idactivid").ToString
            'CODIGO ACTIVIDAD FINAL
            txtActividadFin.Text = dtFinal(0)("codactiv").ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Seeds the process range from procesos, whose id_pross bounds feed the pr.id_pross condition
    ''' of the report.
    ''' </summary>
    Private Sub llenaFiltroProceso()
        Try
            Dim dtInicial As New DataTable
            Dim dtFinal As New DataTable
            dtInicial = iCLSdevuelveDts.DevuelveDTS("id_pross, clave", "procesos", "where id_pross = (select min(id_pross) from procesos)", 0).Tables(0)
            dtFinal = iCLSdevuelveDts.DevuelveDTS("id_pross, clave", "procesos", "where id_pross = (select max(id_pross) from procesos)", 0).Tables(0)
            'id_pross INICIAL
            txtProcesoIniId.Text = dtInicial(0)("id_pross").ToString
            'CODIGO clave INICIAL
            txtProcesoIni.Text = dtInicial(0)("clave").ToString
            'id_pross FINAL
            txtProcesoFinId.Text = dtFinal(0)("id_pross").ToString
            'CODIGO clave FINAL
            txtProcesoFin.Text = dtFinal(0)("clave").ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
