' Loads the production plan, its series rows and the rescheduling log from the database, then
' marks overlapping jobs and feeds the orders combo. CargarTodosDatos runs on the BackgroundWorker
' and only fills the form-level tables dtDatosProduccion, dtseries and dtDatosPlaneacion.
' RunWorkerCompleted then binds the distinct orden_prod values to cmbàrdenesProd, calls
' BuscarXBitacora and sets datCargados to 1. cmbProcesos only requeries once that flag is set.
' Each query is written twice, once per value of OdbConnection.sTipoSistema, because the two
' systems use different table names and SQL functions.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combo that receives the distinct orden_prod list built by CargaràrdenesProd once the
    ''' background load finishes.
    ''' </summary>
    Friend WithEvents cmbàrdenesProd As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Fills the three shared tables in order: production plan, series, rescheduling log. Any
    ''' exception shows its message and skips the remaining loads, so tables assigned before the
    ''' failure keep their new data and later ones keep their previous contents.
    ''' </summary>
    Private Sub CargarTodosDatos()
        Try
            Dim ds As New DataSet
            ' The first branch uses the MGW10005/MGW10008 tables with IIF and TRIM, and leaves
            ' observa empty. orden_prod is the order number and folio joined to tipodoc, plus "_"
            ' and seriedoc when one exists. For example, orden 15, folio "A", tipodoc "OP" and an
            ' empty seriedoc give "15A->OP", while seriedoc "B" gives "15A->OP_B". The
            ' DIAS_NO_LABORALES join matches every non-working day on the same machine inside the
            ' job's date range, so a job with two such days comes back as two rows.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ds = ICLSDevuelveDts.DevuelveDTS(
                    "M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, M8.CRAZONSO01 AS cliente, DNL.FECHA AS fecha_manto, DNL.turno AS turno_manto, " &
                    "IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) AS orden_prod," &
                    "PP.SERIE serie , FC.CFECHAEX01 AS fecha_cli, PP.CFECHAEX01 AS fecha_ent, PP.totalprod as totalprodPP, PP.salida_act, " &
                    "TRIM(PP.proceso) AS proceso , PP.PRODUCIR AS total_prod, PP.DURHORAS AS horas, PP.FINICIAL AS fecha_ini, " &
                    "PP.TINICIAL AS t_ini, PP.FFINAL AS fecha_fin, PP.TFINAL AS t_fin, TRIM(PP.MAQUINA) AS maquina, " &
                    "TRIM(PP.MOLDE) AS molde, mol.Nombre AS nombreMolde, PP.RECHUMANO AS rh, " &
                    "'' AS observa, PP.cancel_vir, '' AS intercalado, PP.orden AS ordenPP, TRIM(PP.folio) AS folioPP, TRIM(PP.padre) AS padrePP, TRIM(PP.codigo) AS codigoPP, PP.ident, PP.seccion, PP.mpreserva, PP.statord",
                    "PLANEA_PRODUCCION PP " &
                    "LEFT JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 " &
                    "LEFT JOIN MGW10008 M8 ON PP.ORDEN = M8.CFOLIO AND M8.CIDCONCE01 = 2 LEFT JOIN FECHA_CLIENTE FC ON PP.CIDMOVIM01 = FC.CIDMOVIM01 " &
                    "LEFT JOIN DIAS_NO_LABORALES DNL ON DNL.MAQUINA = PP.MAQUINA AND (DNL.fecha between PP.FINICIAL AND PP.FFINAL) AND DNL.idtblconce = 2 " &
                    "left join moldes mol on mol.codigo_m=pp.molde",
                    "ORDER BY PP.MAQUINA, PP.FINICIAL, PP.FFINAL, PP.TINICIAL",
                    1
                )
            Else
                ' The second branch does the same with the admProductos/admDocumentos tables and
                ' CASE WHEN, treating a NULL seriedoc like an empty one. It also fills observa and
                ' adds an Observaciones column from the document's observations.
                ds = ICLSDevuelveDts.DevuelveDTS(
                    "M5.CCODIGOPRODUCTO AS codigo, M5.CNOMBREPRODUCTO AS nombre,M8.CRAZONSOCIAL AS cliente,DNL.FECHA AS fecha_manto,DNL.turno AS turno_manto,CASE WHEN(SERIEDOC='' or SERIEDOC IS NULL) THEN LTRIM(RTRIM(STR(orden)+folio))+'->'+LTRIM(RTRIM(tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+folio))+'->'+LTRIM(RTRIM(tipodoc+'_'+SERIEDOC)) END as orden_prod, " &
                                "PP.SERIE as Serie,FC.CFECHAEX01 AS fecha_cli,PP.CFECHAEX01 AS fecha_ent,PP.totalprod as totalprodPP,PP.salida_act,RTRIM(LTRIM(PP.proceso)) AS proceso,PP.PRODUCIR AS total_prod,PP.DURHORAS AS horas,PP.FINICIAL AS fecha_ini,PP.TINICIAL AS t_ini,PP.FFINAL AS fecha_fin,PP.TFINAL AS t_fin,RTRIM(LTRIM(PP.MAQUINA)) AS maquina,RTRIM(LTRIM(PP.MOLDE)) AS molde,mol.Nombre AS nombreMolde,PP.RECHUMANO AS rh," &
                                "M8.COBSERVACIONES AS observa,PP.cancel_vir,'' AS intercalado,PP.orden AS ordenPP,RTRIM(LTRIM(PP.folio)) AS folioPP,RTRIM(LTRIM(PP.padre)) AS padrePP,RTRIM(LTRIM(PP.codigo)) AS codigoPP,PP.ident,PP.seccion,PP.mpreserva,PP.statord,M8.COBSERVACIONES as Observaciones",
                    "PLANEA_PRODUCCION PP " &
                    "LEFT JOIN admProductos M5 ON M5.CIDPRODUCTO=PP.IDPRODU01 " &
                    "LEFT JOIN admDocumentos M8 ON PP.ORDEN=M8.CFOLIO AND M8.CIDCONCEPTODOCUMENTO=2 " &
                    "LEFT JOIN FECHA_CLIENTE FC ON PP.CIDMOVIM01=FC.CIDMOVIM01 " &
                    "LEFT JOIN DIAS_NO_LABORALES DNL ON DNL.MAQUINA=PP.MAQUINA AND (DNL.fecha between PP.FINICIAL AND PP.FFINAL) AND DNL.idtblconce=2 " &
                    "left join moldes mol on mol.codigo_m=pp.molde",
                    "ORDER BY PP.MAQUINA, PP.FINICIAL, PP.FFINAL, PP.TINICIAL",
                    1
                )
            End If
            ' Only the first table of the returned DataSet is kept. Its rows are ordered by
            ' machine, start date, end date and start time.
            dtDatosProduccion = ds.Tables(0)

            'DATOS PARA SERIES
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Series rows come only from planeaseries entries whose Identpp matches a
                ' PLANEA_PRODUCCION ident, because of the inner join. The product comes from the
                ' series row, while dates, machine and order come from the parent plan row. No
                ' ORDER BY is passed, so row order is not fixed.
                dtseries = ICLSDevuelveDts.DevuelveDTS(
                    "PS.Ident, PS.Identpp, PS.seccion, M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, M8.CRAZONSO01 AS cliente, " &
                    " DNL.FECHA AS fecha_manto, " &
                    " TRIM(PS.padre) AS padrePP, TRIM(PS.codigo) AS codigoPP, FC.CFECHAEX01 AS fecha_cli, PP.CFECHAEX01 AS fecha_ent, DNL.turno AS turno_manto," &
                    "IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) AS orden_prod, " &
                    "PP.SERIE serie , PS.totalprod as totalprodPP, PP.salida_act, TRIM(PP.proceso) AS proceso , PP.PRODUCIR AS total_prod, PP.DURHORAS AS horas, " &
                    "PP.FINICIAL AS fecha_ini, " &
                    "PP.TINICIAL AS t_ini, PP.FFINAL AS fecha_fin, PP.TFINAL AS t_fin, TRIM(PP.MAQUINA) AS maquina, " &
                    "TRIM(PP.MOLDE) AS molde, PP.RECHUMANO AS rh, '' AS observa, PP.cancel_vir, '' AS intercalado, PS.idprodu01, PS.unidad, " &
                    "PS.cantidad, PS.cantidad_u, PS.producto, PS.mrp, PS.salida_act, " &
                    "PS.bautor, PS.idprodu01b, PS.movdestino, " &
                    "PP.orden AS ordenPP, TRIM(PP.folio) AS folioPP, PP.mpreserva, PP.statord ",
                    "planeaseries PS " &
                    "inner join PLANEA_PRODUCCION PP on pp.ident =ps.Identpp " &
                    "LEFT JOIN MGW10005 M5 ON M5.CIDPRODU01 = PS.IDPRODU01 " &
                    "LEFT JOIN MGW10008 M8 ON PP.ORDEN = M8.CFOLIO AND M8.CIDCONCE01 = 2 " &
                    "LEFT JOIN FECHA_CLIENTE FC ON PP.CIDMOVIM01 = FC.CIDMOVIM01 " &
                    "LEFT JOIN DIAS_NO_LABORALES DNL ON DNL.MAQUINA = PP.MAQUINA AND (DNL.fecha between PP.FINICIAL  AND PP.FFINAL) AND " &
                    "DNL.idtblconce = 2 ", "", 1
                ).Tables(0)
            Else
                dtseries = ICLSDevuelveDts.DevuelveDTS(
                    "PS.Ident,PS.Identpp,PS.seccion,M5.CCODIGOPRODUCTO AS codigo,M5.CNOMBREPRODUCTO AS nombre,M8.CRAZONSOCIAL AS cliente,DNL.FECHA AS fecha_manto,RTRIM(LTRIM(PS.padre)) AS padrePP,RTRIM(LTRIM(PS.codigo)) AS codigoPP, " &
                                "FC.CFECHAEX01 AS fecha_cli,PP.CFECHAEX01 AS fecha_ent,DNL.turno AS turno_manto,CASE WHEN(SERIEDOC='' or SERIEDOC IS NULL) THEN LTRIM(RTRIM(STR(PP.orden)+folio))+'->'+LTRIM(RTRIM(tipodoc)) ELSE LTRIM(RTRIM(STR(PP.orden)+folio))+'->'+LTRIM(RTRIM(tipodoc+'_'+SERIEDOC)) END as orden_prod," &
                                "PP.SERIE serie,PS.totalprod as totalprodPP,PP.salida_act,RTRIM(LTRIM(PP.proceso)) AS proceso,PP.PRODUCIR AS total_prod,PP.DURHORAS AS horas,PP.FINICIAL AS fecha_ini,PP.TINICIAL AS t_ini," &
                                "PP.FFINAL AS fecha_fin,PP.TFINAL AS t_fin,RTRIM(LTRIM(PP.MAQUINA)) AS maquina,RTRIM(LTRIM(PP.MOLDE)) AS molde,PP.RECHUMANO AS rh,'' AS observa, PP.cancel_vir,'' AS intercalado," &
                                "PS.idprodu01,PS.unidad,PS.cantidad,PS.cantidad_u,PS.producto,PS.mrp,PS.salida_act," &
                                "PS.bautor,PS.idprodu01b,PS.movdestino,PP.orden AS ordenPP,RTRIM(LTRIM(PP.folio)) AS folioPP,PP.mpreserva,PP.statord",
                    "planeaseries PS inner join PLANEA_PRODUCCION PP on pp.ident =ps.Identpp LEFT JOIN admProductos M5 ON M5.CIDPRODUCTO = PS.IDPRODU01 LEFT JOIN admDocumentos M8 ON PP.ORDEN = M8.CFOLIO AND M8.CIDCONCEPTODOCUMENTO = 2 LEFT JOIN FECHA_CLIENTE FC ON PP.CIDMOVIM01 = FC.CIDMOVIM01 LEFT JOIN DIAS_NO_LABORALES DNL ON DNL.MAQUINA = PP.MAQUINA AND (DNL.fecha between PP.FINICIAL  AND PP.FFINAL) AND DNL.idtblconce = 2",
                    "", 1
                ).Tables(0)
            End If

            ' The check compares the date's formatted text, so it only matches when the current
            ' culture formats the value exactly as written. Each match has fecha_fin set to
            ' DBNull, leaving the job without an end date.
            For x As Integer = 0 To dtDatosProduccion.Rows.Count - 1
                If dtDatosProduccion.Rows(x).Item("fecha_fin").ToString = "30/12/1899 12:00:00 a.m." Then
                    dtDatosProduccion.Rows(x).Item("fecha_fin") = DBNull.Value
                End If
            Next

            'DATOS PARA REPROGRAMAR
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Rescheduling log with product code and name. Because of the inner join, log rows
                ' whose product is not found are dropped. descrip_rep is null when the reason does
                ' not match a MOTIVO_REP ident.
                dtDatosPlaneacion = ICLSDevuelveDts.DevuelveDTS("LP.USUARIO, M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS producto, LP.ORDEN, MR.DESCRIP AS descrip_rep, LP.TIPO_REP, LP.ORDEN_MOV, LP.FECHA, LP.HORAS_EXT",
                                                                "LOG_REPROGRAMA LP INNER JOIN MGW10005 M5 ON LP.PRODUCTO = M5.CIDPRODU01 " & "LEFT JOIN MOTIVO_REP MR ON LP.MOTIVO = MR.ident ", "", 1).Tables(0)
            Else
                dtDatosPlaneacion = ICLSDevuelveDts.DevuelveDTS("LP.USUARIO,M5.CCODIGOPRODUCTO AS codigo,M5.CNOMBREPRODUCTO AS producto,LP.ORDEN,MR.DESCRIP AS descrip_rep,LP.TIPO_REP,LP.ORDEN_MOV,LP.FECHA,LP.HORAS_EXT",
                                                                "LOG_REPROGRAMA LP INNER JOIN admProductos M5 ON LP.PRODUCTO = M5.CIDPRODUCTO LEFT JOIN MOTIVO_REP MR ON LP.MOTIVO = MR.ident", "", 1).Tables(0)
            End If
            'FIN DATOS PARA REPROGRAMAR

        Catch ex As Exception : MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Marks pairs of jobs on the same machine whose date ranges overlap. Rows with intercalado "8"
    ''' are skipped on both sides. Each row is compared with itself and every later row, since
    ''' inicio tracks the outer position. Rows sharing an ident get "M". In an overlapping pair, the
    ''' earlier row gets "I" and the later one "F". A row's own self-comparison sets it to "M"
    ''' first, which replaces an "F" given by an earlier row unless a later pair sets it to "I".
    ''' </summary>
    Private Sub VerificarIntercalados(ByRef dtDatos As DataTable)
        Dim inicio As Integer = 0
        For Each row As DataRow In dtDatos.Rows
            ' Maintenance day and shift from the non-working-day join are cleared for every row
            ' before comparing.
            row.Item("turno_manto") = DBNull.Value
            row.Item("fecha_manto") = DBNull.Value
            For process As Integer = inicio To dtDatos.Rows.Count - 1
                If row.Item("intercalado") <> "8" Then
                    If row.Item("ident") = dtDatos.Rows(process).Item("ident") Then dtDatos.Rows(process).Item("intercalado") = "M"  'mismo folio y orden
                    If row.Item("ident") <> dtDatos.Rows(process).Item("ident") And Trim(row.Item("maquina")) = Trim(dtDatos.Rows(process).Item("maquina")) And dtDatos.Rows(process).Item("intercalado") <> "8" Then  'folio, orden diferente, misma maquina
                        ' First test: does the other job's start date fall inside this row's
                        ' range? For example, with this row running from day 1 to day 3 and the
                        ' other starting on day 2, neither boundary matches, so both are marked.
                        If dtDatos.Rows(process).Item("fecha_ini") >= row.Item("fecha_ini") And dtDatos.Rows(process).Item("fecha_ini") <= row.Item("fecha_fin") Then
                            ' Starting on this row's end date counts only if the other job starts
                            ' no later than this row's end time.
                            If dtDatos.Rows(process).Item("fecha_ini") = row.Item("fecha_fin") Then
                                If dtDatos.Rows(process).Item("t_ini") <= row.Item("t_fin") Then
                                    row.Item("intercalado") = "I"
                                    dtDatos.Rows(process).Item("intercalado") = "F"
                                End If
                            ElseIf dtDatos.Rows(process).Item("fecha_ini") = row.Item("fecha_ini") Then
                                If dtDatos.Rows(process).Item("t_ini") <= row.Item("t_ini") Then
                                    row.Item("intercalado") = "I"
                                    dtDatos.Rows(process).Item("intercalado") = "F"
                                End If
                            Else
                                row.Item("intercalado") = "I"
                                dtDatos.Rows(process).Item("intercalado") = "F"
                            End If
                        End If
                        ' Second test: does the other job's end date fall inside this row's range,
                        ' with the same boundary handling applied to end times?
                        If dtDatos.Rows(process).Item("fecha_fin") >= row.Item("fecha_ini") And dtDatos.Rows(process).Item("fecha_fin") <= row.Item("fecha_fin") Then
                            ' Ending on this row's start date counts only when the other end time
                            ' lies between this row's start and end times.
                            If dtDatos.Rows(process).Item("fecha_fin") = row.Item("fecha_ini") Then
                                If dtDatos.Rows(process).Item("t_fin") >= row.Item("t_ini") And dtDatos.Rows(process).Item("t_fin") <= row.Item("t_fin") Then 'hacer en horas en este caso
                                    row.Item("intercalado") = "I"
                                    dtDatos.Rows(process).Item("intercalado") = "F"
                                End If
                            ElseIf dtDatos.Rows(process).Item("fecha_fin") = row.Item("fecha_fin") Then
                                If dtDatos.Rows(process).Item("t_fin") <= row.Item("t_fin") Then
                                    row.Item("intercalado") = "I"
                                    dtDatos.Rows(process).Item("intercalado") = "F"
                                End If
                            Else
                                row.Item("intercalado") = "I"
                                dtDatos.Rows(process).Item("intercalado") = "F"
                            End If
                        End If
                    End If
                End If
            Next
            ' Advancing inicio keeps the inner loop starting at the current outer row, so each
            ' pair is examined once, with the earlier row as the outer one.
            inicio += 1
        Next

    End Sub

    ''' <summary>
    ''' Runs off the UI thread. Only data tables are filled here; binding controls waits for
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CargarTodosDatos()
    End Sub

    ''' <summary>
    ''' Raised after DoWork returns. Setting datCargados last keeps cmbProcesos_SelectedIndexChanged
    ''' from requerying while the combo is still being bound.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        CargaràrdenesProd(dtDatosProduccion, cmbàrdenesProd)
        BuscarXBitacora()
        datCargados = 1
    End Sub

    ''' <summary>
    ''' Builds the combo's list of distinct orden_prod values. It works on a copy so the shared
    ''' production table keeps all its columns.
    ''' </summary>
    Private Sub CargaràrdenesProd(ByVal dtDatosProd As DataTable, ByRef cmbàrdenesProd As ComboBox)
        Try
            Dim dt As DataTable = dtDatosProd.Copy
            ' Columns are iterated on the original table and removed from the copy, so indexes
            ' stay valid while the copy shrinks to the single orden_prod column.
            For x As Integer = 0 To dtDatosProd.Columns.Count - 1
                If dtDatosProd.Columns.Item(x).ColumnName <> "orden_prod" Then dt.Columns.Remove(dtDatosProd.Columns.Item(x).ColumnName)
            Next

            ' Grouping by orden_prod gives one entry per order, sorted ascending. Trim runs after
            ' grouping, and a null orden_prod becomes an empty entry.
            Dim ordenes = From c In dt.AsEnumerable
                          Order By c.Field(Of String)("orden_prod")
                          Group By orden_prod = c.Field(Of String)("orden_prod") Into g = Group
                          Select New With {.orden_prod = Trim(orden_prod)}

            'Cargamos el control
            Dim bs As New BindingSource
            ' The list of anonymous objects goes through a BindingSource so the combo is bound to
            ' a single data source.
            bs.DataSource = ordenes.ToList()
            cmbàrdenesProd.DataSource = bs
            Me.cmbàrdenesProd.SelectedValue = ""

        Catch ex As Exception : MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored until the first full load has finished. After that, it clears the message area and
    ''' requeries through BuscarXBitacora.
    ''' </summary>
    Private Sub cmbProcesos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProcesos.SelectedIndexChanged
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 6)
            BuscarXBitacora()
        End If
    End Sub
End Class
