' Builds the production and raw-material consumption reports on this form and exports them to
' Excel. BuscarXBitacora turns the selected report type, date range and process into a DataTable
' filter expression kept in the shared filtro field. It then starts BackgroundWorker2, whose
' DoWork applies that filter to dtDatosProduccion and leaves the result in dttDatosFiltrados. For
' the consumption report, ObtenerMPsMZC expands each matching parent row into the component rows
' beneath it. tstExportar_Click sends the grid to Excel, and the datCargados flag decides what the
' CheckedChanged handlers do.
Imports System.Data.SqlClient


Imports ObviLio.cls00000
Imports ObviLio.cls10000
Imports ObviLio.cls10001


Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form


    ''Inicializa funciones del sist

    ''Definición de variables de conexión de captura de datos

    Private Sub BuscarXBitacora()
        Try

            ' A row matches when its start or its end falls inside the range, or when it
            ' starts before the range and ends after it.
            Dim sRango As String = "((fecha_ini >= '" + dtpFechaIniProd.Text + "' AND fecha_ini <= '" + dtpFechaFinProd.Text + "') OR (fecha_fin >= '" + dtpFechaIniProd.Text + "' " +
                "AND fecha_fin <= '" + dtpFechaFinProd.Text + "') OR (fecha_ini <= '" + dtpFechaIniProd.Text + "' AND fecha_fin >= '" + dtpFechaFinProd.Text + "'))"
            ' The machine and mold reports build the same filter and differ only in the sort order
            ' DoWork applies. When the all-processes box is unchecked, the trimmed selected
            ' process is added as an extra condition.
            If rdoProdMaq.Checked = True Then
                filtro = sRango + " AND maquina <> '' AND molde <> '' AND (seccion = 1 OR seccion = 2) AND statord = 0 AND cancel_vir <> True"
                If chkTodosProcesos.Checked = 0 Then
                    filtro &= " AND proceso = '" & Trim(cmbProcesos.SelectedValue) & "'"
                End If
            End If


            If rdoProdMol.Checked = True Then
                filtro = sRango + " AND maquina <> '' AND molde <> '' AND (seccion = 1 OR seccion = 2) AND statord = 0 AND cancel_vir <> True"
                If chkTodosProcesos.Checked = 0 Then
                    filtro &= " AND proceso = '" & Trim(cmbProcesos.SelectedValue) & "'"
                End If
            End If

            ' The machine-mold report ignores the end of the range: any row that starts or ends on
            ' or after the start date qualifies, and statord is not tested.
            If rdoProdMaMd.Checked = True Then
                filtro = "(fecha_ini >= '" + dtpFechaIniProd.Text + "' OR fecha_fin >= '" + dtpFechaIniProd.Text + "') AND maquina <> ''" & " AND molde <> ''" & " AND (seccion = 1 OR seccion = 2) AND cancel_vir <> True"
                If chkTodosProcesos.Checked = 0 Then
                    filtro &= " AND proceso = '" & Trim(cmbProcesos.SelectedValue) & "'"
                End If
            End If


            ' The consumption report keeps only the date range, non-cancelled section 1 or 2 rows
            ' and a null Turno_Manto, and it never adds the process condition.
            If rdoProdMP.Checked = True Then
                filtro = sRango + " AND cancel_vir <> True AND (seccion = 1 OR seccion = 2)AND Turno_Manto Is Null "
            End If

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", Enumeraciones.CLASIFICACION_MSJ.NORMAL)
            ICLSLlenaControl.BloqueaControl(Me, True)
            ' Binding an empty copy with the same columns clears the grid before the worker
            ' refills dttDatosFiltrados, so earlier rows are not shown during the search.
            If dttDatosFiltrados IsNot Nothing Then
                Dim dtCopia As DataTable = dttDatosFiltrados.Clone()
                dgvReporteProd.DataSource = dtCopia
            End If
            ' DoWork reads filtro and the radio buttons, so the filter must already be set when
            ' this call is made.
            BackgroundWorker2.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns each parent row of dtComponentes followed immediately by its components. Serie 1
    ''' parents find their components in dtOrigenDatos by matching padrePP, ordenPP and folioPP to
    ''' the parent's codigoPP, ordenPP and folioPP, within sections 3 to 6. Other parents take the
    ''' rows from dtseries whose Identpp equals the parent's Ident. For example, a serie 1 parent
    ''' with codigoPP 'A', ordenPP 5 and folioPP 'F' gives padrePP = 'A' AND ordenPP = 5 AND folioPP
    ''' = 'F' plus the section test.
    ''' </summary>
    Private Function ObtenerMPsMZC(dtComponentes As DataTable, dtOrigenDatos As DataTable) As DataTable
        Dim consulta As String = ""
        Dim dtDatosRetorno As DataTable = dtOrigenDatos.Clone()
        For Each registroPadres As DataRow In dtComponentes.Rows
            dtDatosRetorno.ImportRow(registroPadres)

            Dim dtHijos As DataTable = dtOrigenDatos.Clone()
            Dim ArrayComponentes() As DataRow
            Dim campos As String
            If registroPadres("serie") = 1 Then
                consulta = "padrePP = '" & registroPadres("codigoPP") & "' AND ordenPP = " & registroPadres("ordenPP") & " AND folioPP = '" & registroPadres("folioPP") & "' AND (seccion = 3 OR seccion = 4  OR seccion = 5  OR seccion = 6)"
                ArrayComponentes = dtOrigenDatos.Select(consulta)
                campos = " and serie=1 "
            Else
                ArrayComponentes = dtseries.Select("Identpp= " & registroPadres("Ident"))
                campos = " and serie=2 "
            End If


            ' Select returns the live rows, so the parent's fecha_fin and proceso are written into
            ' dtOrigenDatos or dtseries themselves, before each copy is imported.
            For indice As Integer = 0 To ArrayComponentes.Count - 1
                ArrayComponentes(indice)("fecha_fin") = registroPadres("fecha_fin")
                ArrayComponentes(indice)("proceso") = registroPadres("proceso")

                ' A section 2 component is not returned itself; its section 3 rows with the same
                ' serie are returned in its place. The serie 1 query only selects sections 3 to 6,
                ' so only rows taken from dtseries reach this branch.
                If ArrayComponentes(indice)("seccion") = 2 Then
                    consulta = "padrePP = '" & ArrayComponentes(indice)("codigoPP") & "' AND ordenPP = " & ArrayComponentes(indice)("ordenPP") & " AND folioPP = '" & ArrayComponentes(indice)("folioPP") & "' AND seccion = 3 " & campos
                    Dim ArrayRetrabajo() As DataRow
                    ArrayRetrabajo = dtOrigenDatos.Select(consulta)
                    For indice2 As Integer = 0 To ArrayRetrabajo.Count - 1
                        ArrayRetrabajo(indice2)("fecha_fin") = registroPadres("fecha_fin")
                        ArrayRetrabajo(indice2)("proceso") = registroPadres("proceso")
                        dtDatosRetorno.ImportRow(ArrayRetrabajo(indice2))
                    Next


                Else

                    dtDatosRetorno.ImportRow(ArrayComponentes(indice))
                End If
            Next
        Next
        Return dtDatosRetorno
    End Function

    ''' <summary>
    ''' Replaces dttDatosFiltrados with a table that has the same columns and holds the rows
    ''' matching condition, in the order given by modOrdenacion. An empty sort string leaves
    ''' Select's default order. On an error the message is shown and dttDatosFiltrados keeps
    ''' whatever rows it held at that point.
    ''' </summary>
    Private Sub FiltrarDatos(ByVal dttDatos As DataTable, ByVal condicion As String, Optional modOrdenacion As String = "")
        Try
            dttDatosFiltrados = New DataTable()
            dttDatosFiltrados = dttDatos.Clone()

            Dim ListVertical() = dttDatos.Select(condicion, modOrdenacion)
            For dataI = 0 To ListVertical.Count - 1
                dttDatosFiltrados.ImportRow(ListVertical(dataI))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdoProdMP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoProdMP.CheckedChanged
        ' The checkbox that adds components matters only for the consumption report. It is
        ' therefore enabled only while that option is selected, and only when datCargados is
        ' VERDADERO.
        If datCargados = Enumeraciones.OPC_BOOLEANO.VERDADERO Then
            If rdoProdMP.Checked = True Then
                chkMuestraComp.Enabled = Enumeraciones.OPC_CHECKED.MARCADO
            Else
                chkMuestraComp.Enabled = Enumeraciones.OPC_CHECKED.NO_MARCADO
            End If
        End If

    End Sub

    Private Sub tstExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstExportar.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", Enumeraciones.CLASIFICACION_MSJ.NORMAL)
        ' With an empty grid nothing is exported, but the status message, unlocking and focus
        ' steps after this block still run, using the datExportados value already held.
        If dgvReporteProd.RowCount > Enumeraciones.VALORES_INT.INT_CERO Then

            ' Starts as success, so that a tab with no export step ends with the message cleared.
            datExportados = ClsAutomatizacionOffice.EXPORTO
            ' The first tab is the production program, and any other tab counts as raw-material
            ' consumption.
            If TabControl1.SelectedIndex = 0 Then
                fichaDatos = Enumeraciones.AUX_REPORTES.PROGRAMACION_PRODUCCION
            Else
                fichaDatos = Enumeraciones.AUX_REPORTES.CONSUMO_MP
            End If

            datCargados = Enumeraciones.OPC_BOOLEANO.VERDADERO


            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Exportando Datos", Enumeraciones.CLASIFICACION_MSJ.INFORMACION)
            ICLSLlenaControl.BloqueaControl(Me, True)


            If CInt(fichaDatos) = Enumeraciones.AUX_REPORTES.PROGRAMACION_PRODUCCION Then


                If dgvReporteProd.ColumnCount > Enumeraciones.VALORES_INT.INT_CERO Then

                    ' Each report type gets its own title and a different third argument: none for
                    ' machine, "Molde,Máquina" for mold, "Máquina" for machine-mold and "Código"
                    ' for consumption. The fourth argument is the print-date caption, followed by
                    ' one space and today's short date.
                    If rdoProdMaq.Checked = True Then
                        datExportados = IClsAutomatizacionOffice.ExportarGridAExcel(dgvReporteProd, "PROGRAMA DE PRODUCCIÓN", "", "Fecha de impresión de Reporte" + Chr(Enumeraciones.ASCII.DOS_PUNTOS) + New String(" "c, 1) + FormatDateTime(Now, DateFormat.ShortDate), "")
                    ElseIf rdoProdMol.Checked = True Then
                        datExportados = IClsAutomatizacionOffice.ExportarGridAExcel(dgvReporteProd, "PROGRAMA DE PRODUCCIÓN", "Molde,Máquina", "Fecha de impresión de Reporte" + Chr(Enumeraciones.ASCII.DOS_PUNTOS) + New String(" "c, 1) + FormatDateTime(Now, DateFormat.ShortDate), "")
                    ElseIf rdoProdMaMd.Checked = True Then
                        datExportados = IClsAutomatizacionOffice.ExportarGridAExcel(dgvReporteProd, "PROGRAMA DE PRODUCCIÓN", "Máquina", "Fecha de impresión de Reporte" + Chr(Enumeraciones.ASCII.DOS_PUNTOS) + New String(" "c, 1) + FormatDateTime(Now, DateFormat.ShortDate), "")
                    Else
                        datExportados = IClsAutomatizacionOffice.ExportarGridAExcel(dgvReporteProd, "PROGRAMA DE CONSUMO DE MATERIA PRIMA", "Código", "Fecha de impresión de Reporte" + Chr(Enumeraciones.ASCII.DOS_PUNTOS) + New String(" "c, 1) + FormatDateTime(Now, DateFormat.ShortDate), "")
                    End If

                End If

            Else

            End If

        End If

        ' The exporter returns one of three codes: EXPORTO for done, ERROREXPORTAR for failure, and
        ' NOHAYEXCEL when Excel is not installed.
        Select Case CInt(datExportados)

            Case ClsAutomatizacionOffice.EXPORTO
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", Enumeraciones.CLASIFICACION_MSJ.NORMAL)
            Case ClsAutomatizacionOffice.ERROREXPORTAR
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error al tratar de exportar a MS Excel", Enumeraciones.CLASIFICACION_MSJ.ERR)
            Case ClsAutomatizacionOffice.NOHAYEXCEL
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Esta computadora no tiene instalado MS Excel", Enumeraciones.CLASIFICACION_MSJ.WRN)
        End Select

        ' These steps run on every click, whether or not anything was exported, so the form is
        ' always unlocked again.
        ICLSLlenaControl.BloqueaControl(Me, False)

        Me.tstMenu.Focus()

        ' Resets the flag that the CheckedChanged handlers test.
        datCargados = Enumeraciones.OPC_BOOLEANO.NO_DEFINIDO


    End Sub

    Private Sub chkMuestraComp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMuestraComp.CheckedChanged
        ' Reruns the search only while datCargados is PIVOTE and the consumption report is
        ' selected, so toggling the checkbox switches straight between showing and hiding the
        ' parent rows.
        If datCargados = Enumeraciones.OPC_BOOLEANO.PIVOTE Then

            If rdoProdMP.Checked = True Then

                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", Enumeraciones.CLASIFICACION_MSJ.NORMAL)
                BuscarXBitacora()
            End If
        End If

    End Sub

    Private Sub ObtenerReporteSegPlan()
        Try
            Dim bs As New BindingSource
            bs.DataSource = dtDatosPlaneacion
            ' Trims the selected order and compares it as text with the orden column.
            bs.Filter = "orden = '" + Trim(cmbàrdenesProd.SelectedValue) + "'"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork


        Try

            If rdoProdMaq.Checked = True Then
                ''Realiza filtro y ordenamiento
                FiltrarDatos(dtDatosProduccion, filtro, "maquina ASC")
            End If

            If rdoProdMol.Checked = True Then
                ''Realiza filtro y ordenamiento
                FiltrarDatos(dtDatosProduccion, filtro, "molde ASC")
            End If

            ' Rows passing the filter are copied into dtRegistros and handed to
            ' VerificarIntercalados. The grid then gets only rows whose intercalado column is '1',
            ' sorted by machine, then by start date and end date. filtro is overwritten here, and
            ' BuscarXBitacora rebuilds it on the next search.
            If rdoProdMaMd.Checked = True Then
                Dim dtRegistros As DataTable
                Dim drInterP() As DataRow

                ''Realiza filtro
                dtRegistros = dtDatosProduccion.Clone
                drInterP = dtDatosProduccion.Select(filtro)
                For dataI = 0 To drInterP.Count - 1

                    dtRegistros.ImportRow(drInterP(dataI))
                Next


                VerificarIntercalados(dtRegistros)

                ''Genera tabla solo con los valores a mostrar
                filtro = "intercalado = '1'"
                FiltrarDatos(dtRegistros, filtro, "maquina ASC, fecha_ini ASC, fecha_fin ASC")

            End If

            If rdoProdMP.Checked = True Then

                Dim dtDatosConsumo As DataTable = dtDatosProduccion.Clone
                Dim drFilrosComp() As DataRow = dtDatosProduccion.Select(filtro, "fecha_ini ASC, fecha_fin ASC")
                For dataI = 0 To drFilrosComp.Count - 1
                    dtDatosConsumo.ImportRow(drFilrosComp(dataI))
                Next

                ' Parents are copied sorted by start and end date, so the expanded table lists
                ' them in that order. Each parent is followed by its components, looked up in the
                ' full dtDatosProduccion.
                Dim dtMPsMZC As DataTable = ObtenerMPsMZC(dtDatosConsumo, dtDatosProduccion)

                ' Checked keeps both parents and components. Unchecked removes every section 1 or
                ' 2 row, which drops all parents because the consumption filter admits only those
                ' sections.
                If chkMuestraComp.Checked = True Then
                    dttDatosFiltrados = New DataTable()
                    dttDatosFiltrados = dtMPsMZC.Copy()
                Else
                    filtro = "seccion <> 1 AND seccion <> 2"
                    FiltrarDatos(dtMPsMZC, filtro)
                End If

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
