' Lets the user look up orders in two ways: by area (sales, treasury, planning or shipping),
' filtering preloaded data into dgvReporte, or by folio, loaded into dgvRepFolio. The rbDA and
' rbNF radio buttons switch between the modes and enable or disable the matching panels.
' BackgroundWorker1 and BackgroundWorker2 do the loading off the UI thread, and their completion
' handlers unlock the form. Selecting a row in dgvReporte fills the detail boxes and computes
' pending units, which are the ordered units minus units already recorded against the same
' folio-item-product key. BuscarEntParciales expands an order row into one row per partial
' delivery.
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Microsoft.Reporting.WinForms.Internal.Soap.ReportingServices2005.Execution
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmGen05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks in dtEntParciales for partial deliveries of one order line, matched by folio and
    ''' movement id and dated on or before fecha. For each match it overwrites rw's fields with that
    ''' delivery's values and imports a copy, so three matches add three rows to dtEmbarques.
    ''' Because rw is reused, it keeps the last match's values after the loop. With tipBusca 0, a
    ''' line with no matches adds nothing; any other tipBusca adds rw unchanged instead.
    ''' </summary>
    Private Sub BuscarEntParciales(ByRef dtEmbarques As DataTable, ByVal rw As DataRow, ByRef fecha As String, ByVal folio As String, ByVal idmov As String, Optional tipBusca As Byte = 0)
        Try
            Dim drs() As DataRow
            If tipBusca = 0 Then
                drs = dtEntParciales.Select("FECHANUE <= '" & fecha & "' AND FPEDIDO = " & folio & " AND IDMOV = " & idmov)
                For Each drnvo In drs
                    rw.Item("CFOLIO") = drnvo.Item("fpedido")
                    rw.Item("CCODIGOC01") = drnvo.Item("codigoc")
                    rw.Item("CRAZONSO01") = drnvo.Item("nombrec")
                    rw.Item("CUNIDADES") = drnvo.Item("cantidad")
                    rw.Item("CUNIDADE03") = (drnvo.Item("cantidadr"))
                    rw.Item("CFECHAEX01") = drnvo.Item("fechanue")
                    rw.Item("CIDMOVIM01") = drnvo.Item("idmov")
                    dtEmbarques.ImportRow(rw)
                Next
            Else
                'validar que tenga embarques parciales
                drs = dtEntParciales.Select("FECHANUE <= '" & fecha & "' AND FPEDIDO = " & folio & " AND IDMOV = " & idmov)
                ' If no partial deliveries exist, the order line still appears once with its own
                ' data rather than being dropped.
                If drs.Count = 0 Then
                    dtEmbarques.ImportRow(rw)
                End If
                For Each drnvo In drs
                    rw.Item("CFOLIO") = drnvo.Item("fpedido")
                    rw.Item("CCODIGOC01") = drnvo.Item("codigoc")
                    rw.Item("CRAZONSO01") = drnvo.Item("nombrec")
                    rw.Item("CUNIDADES") = drnvo.Item("cantidad")
                    rw.Item("CUNIDADE03") = (drnvo.Item("cantidadr"))
                    rw.Item("CFECHAEX01") = drnvo.Item("fechanue")
                    rw.Item("CIDMOVIM01") = drnvo.Item("idmov")
                    dtEmbarques.ImportRow(rw)
                Next
            End If

        Catch ex As Exception
            ' Rows imported before an error stay in dtEmbarques; the error is only shown, not
            ' passed to the caller.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so CargarDatos must not touch controls directly; the UI is
    ''' updated in RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        CargarDatos()

    End Sub

    ''' <summary>
    ''' Runs after the load finishes. It unlocks the form and selects the by-area mode, which runs
    ''' rbNF_CheckedChanged to disable the folio panels and move focus to the sales option.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
        ICLSLlenaControl.BloqueaControl(Me, False)
        rbDA.Checked = True
    End Sub

    ''' <summary>
    ''' Any edit to the folio clears the last status message so it does not describe an earlier
    ''' search.
    ''' </summary>
    Private Sub txtFFolio_TextChanged(sender As Object, e As EventArgs) Handles txtFFolio.TextChanged

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
    End Sub

    ''' <summary>
    ''' The date only matters to the area search, so it reruns automatically only while no folio is
    ''' typed.
    ''' </summary>
    Private Sub dtpFFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFFecha.ValueChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        If txtFFolio.Text = "" Then
            BuscarXArea()
        End If

    End Sub

    ''' <summary>
    ''' Each area option clears the folio so it cannot mix with the area search, then reruns the
    ''' search for the newly chosen area.
    ''' </summary>
    Private Sub rdoFVentas_Click(sender As Object, e As EventArgs) Handles rdoFVentas.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        txtFFolio.Text = ""
        BuscarXArea()
    End Sub

    Private Sub rdoFPlaneacion_Click(sender As Object, e As EventArgs) Handles rdoFPlaneacion.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        txtFFolio.Text = ""
        BuscarXArea()
    End Sub

    Private Sub rdoFEmbarques_Click(sender As Object, e As EventArgs) Handles rdoFEmbarques.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        txtFFolio.Text = ""
        BuscarXArea()
    End Sub

    Private Sub rdoFTesoreria_Click(sender As Object, e As EventArgs) Handles rdoFTesoreria.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        txtFFolio.Text = ""
        BuscarXArea()
    End Sub

    Private Sub RadioButton1_Click(sender As Object, e As EventArgs)
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", enumMensaje.Ninguno)
        txtFFolio.Text = ""
        BuscarXArea()
    End Sub

    ''' <summary>
    ''' Builds a DataTable filter expression for the checked area and shows the result in
    ''' dgvReporte, hiding the folio grid. Each area has its own estado condition plus the concept
    ''' id in idDocPed; for example, idDocPed 5 under sales gives "ESTADO &lt;= 9 and
    ''' CIDCONCEPTODOCUMENTO=5". Each area also shows its own set of columns. If no area is checked,
    ''' only the grid swap happens. An empty result clears the detail boxes.
    ''' </summary>
    Private Sub BuscarXArea()
        Try
            Dim filtro As String

            ' A concept must be chosen first, because every filter includes idDocPed.
            If txtCodPed.Text = "" Then
                MsgBox("Debes elegir el concepto del pedido", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            filtro = ""

            dgvRepFolio.Visible = False
            dgvRepFolio.TabStop = False

            dgvReporte.Visible = True
            dgvReporte.TabStop = True


            If rdoFVentas.Checked = True Then
                filtro = "ESTADO <= 9 and  CIDCONCEPTODOCUMENTO=" & idDocPed
                FiltrarDatos(filtro)
                dgvReporte.DataSource = bsDatosFiltrados
                dgvReporte.Columns("estado").Visible = True
                dgvReporte.Columns("cfecha").Visible = True
                dgvReporte.Columns("CIDMOVIM01").Visible = False
                dgvReporte.Columns("CIDCLIEN01").Visible = True
                dgvReporte.Columns("CIDPRODU01").Visible = False
                dgvReporte.Columns("ORDEN_CLI").Visible = False
                dgvReporte.Columns("CIDCONCE01").Visible = False
                dgvReporte.Columns("cimporte02").Visible = False
                dgvReporte.Columns("cPartida").Visible = False

                ICLSLlenaControl.TrimDataGridView(dgvReporte)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
            End If

            ' The checks are separate Ifs, not ElseIf, but the area options are expected to be
            ' mutually exclusive, so only one block runs.
            If rdoFTesoreria.Checked = True Then
                filtro = "ESTADO = 15 and  CIDCONCEPTODOCUMENTO=" & idDocPed
                FiltrarDatos(filtro)
                dgvReporte.DataSource = bsDatosFiltrados
                dgvReporte.Columns("estado").Visible = False
                dgvReporte.Columns("cfecha").Visible = True
                dgvReporte.Columns("CIDMOVIM01").Visible = True
                dgvReporte.Columns("CIDCLIEN01").Visible = False
                dgvReporte.Columns("CIDPRODU01").Visible = False
                dgvReporte.Columns("ORDEN_CLI").Visible = True
                dgvReporte.Columns("CIDCONCE01").Visible = False
                dgvReporte.Columns("cimporte02").Visible = False
                dgvReporte.Columns("cPartida").Visible = False

                ICLSLlenaControl.TrimDataGridView(dgvReporte)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
            End If

            If rdoFPlaneacion.Checked = True Then
                Dim idCiens As String = ICLSDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", " WHERE ident = 16", "S")
                filtro = "(ESTADO = 20 OR ESTADO = 21 OR ESTADO = 22) and  CIDCONCEPTODOCUMENTO=" & idDocPed
                FiltrarDatos(filtro)
                dgvReporte.DataSource = bsDatosFiltrados
                dgvReporte.Columns("estado").Visible = True
                dgvReporte.Columns("cfecha").Visible = True
                dgvReporte.Columns("CIDMOVIM01").Visible = False
                dgvReporte.Columns("CIDCLIEN01").Visible = False
                dgvReporte.Columns("CIDPRODU01").Visible = True
                dgvReporte.Columns("ORDEN_CLI").Visible = True
                dgvReporte.Columns("CIDCONCE01").Visible = False
                dgvReporte.Columns("cimporte02").Visible = False
                dgvReporte.Columns("cPartida").Visible = False

                ICLSLlenaControl.TrimDataGridView(dgvReporte)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
            End If

            ' Shipping differs from the other areas: it also limits rows to a ship date on or
            ' before the picker's text and excludes the client id read from configuration. It
            ' loads through CargarDatosEmbarque with that date rather than through FiltrarDatos.
            If rdoFEmbarques.Checked = True Then
                Dim idCiens As String = ICLSDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", " WHERE ident = 16", "S")
                filtro = "CFECHAEX01 <= '" & dtpFFecha.Text & "' AND CIDCLIEN01 <> " & idCiens & " AND (ESTADO = 10 OR ESTADO = 22) and  CIDCONCEPTODOCUMENTO=" & idDocPed
                CargarDatosEmbarque(filtro, dtpFFecha.Text)
                ' A column name missing from the bound data makes Columns(...) fail; the Catch
                ' below then reports it.
                dgvReporte.Columns("estado").Visible = False
                dgvReporte.Columns("cfecha").Visible = True
                dgvReporte.Columns("CIDMOVIM01").Visible = False
                dgvReporte.Columns("CIDCLIEN01").Visible = True
                dgvReporte.Columns("CIDPRODU01").Visible = False
                dgvReporte.Columns("ORDEN_CLI").Visible = False
                dgvReporte.Columns("CIDCONCE01").Visible = False
                dgvReporte.Columns("cimporte02").Visible = False
                dgvReporte.Columns("cPartida").Visible = False

                ICLSLlenaControl.TrimDataGridView(dgvReporte)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
            End If

            If dgvReporte.RowCount = 0 Then
                LimpiarDatos()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        CargarDatosReporteFolio()
    End Sub

    ''' <summary>
    ''' Binds the folio result loaded by BackgroundWorker2 and shows the folio grid in place of the
    ''' area grid.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try

            dgvRepFolio.DataSource = dtReporteFolio
            ICLSLlenaControl.TrimDataGridView(dgvRepFolio)
            dgvRepFolio.Visible = True
            dgvReporte.Visible = False

            If dgvRepFolio.RowCount = 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", enumMensaje.Avertencia)
                ' When the folio is not found, the fields are cleared and the screen is unlocked
                ' (Consultar and Salir with it), with the folio panel (Panel2) open for another folio.
                ICLSLlenaControl.BloqueaControl(Me, False)
                LimpiarDatos()
                If rbNF.Checked = True Then
                    Panel2.Enabled = True
                End If
                txtFFolio.Focus()
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", enumMensaje.Correcto)
                ICLSLlenaControl.BloqueaControl(Me, False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail boxes from the current row and replaces the raw unit count in txtUP with
    ''' the pending count. Clearing first means no values from the previous row remain if a later
    ''' step fails, for example when CDate gets an empty date.
    ''' </summary>
    Private Sub dgvReporte_SelectionChanged(sender As Object, e As EventArgs) Handles dgvReporte.SelectionChanged
        Try
            Dim f As DateTime
            If dgvReporte.RowCount > 0 Then
                If dgvReporte.SelectedRows.Count > 0 Then

                    LimpiarDatos()

                    txtdepto.Text = dgvReporte.Item("cnombreconcepto", dgvReporte.CurrentRow.Index).Value.ToString
                    txtEdoA.Text = dgvReporte.Item("estado", dgvReporte.CurrentRow.Index).Value.ToString
                    f = CDate(dgvReporte.Item("cfecha", dgvReporte.CurrentRow.Index).Value.ToString)
                    EstableceFecha(f, MTBM)
                    txtUE.Text = dgvReporte.Item("CUNIDADE03", dgvReporte.CurrentRow.Index).Value.ToString
                    f = CDate(dgvReporte.Item("CFECHAEX01", dgvReporte.CurrentRow.Index).Value.ToString)
                    EstableceFecha(f, MTBE)
                    txtUS.Text = dgvReporte.Item("CRAZONSO01", dgvReporte.CurrentRow.Index).Value.ToString
                    txtUP.Text = dgvReporte.Item("CUNIDADES", dgvReporte.CurrentRow.Index).Value.ToString

                    Dim num As Double = 0
                    ' Builds the key that other movements store in their extra text field: the
                    ' folio, then the concept key from tblconceptostk, then the item number padded
                    ' to two digits, then "->P". For example, folio 120, key K and item 7 give
                    ' "120K07->P"; item 12 gives "120K12->P".
                    Dim folio As String = dgvReporte.Item("cfolio", dgvReporte.CurrentRow.Index).Value & ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S") & IIf(CInt(dgvReporte.Item("cpartida", dgvReporte.CurrentRow.Index).Value) < 10, "0" & dgvReporte.Item("cpartida", dgvReporte.CurrentRow.Index).Value, dgvReporte.Item("cpartida", dgvReporte.CurrentRow.Index).Value) & "->P"
                    ' The same sum is written for each schema, because table and column names
                    ' depend on sTipoSistema: one set for AdminPAQ and another for any other
                    ' value. Single quotes are doubled so the folio and product code stay valid
                    ' inside the SQL string literals.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        num = ICLSDevuelveDts.DevuelveValor("sum(CUNIDADES)", "MGW10010 M10 inner join MGW10005 M05 on M10.CIDPRODU01=M05.CIDPRODU01", "where M10.CTEXTOEX01='" & folio.Replace("'", "''") & "' and CIDDOCUM02=32 and CCODIGOP01='" & Convert.ToString(dgvReporte.Item("CCODIGOP01", dgvReporte.CurrentRow.Index).Value).Replace("'", "''") & "'", "I")
                    Else
                        num = ICLSDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO", "where M10.CTEXTOEXTRA1='" & folio.Replace("'", "''") & "' and CIDDOCUMENTODE=32 and CCODIGOPRODUCTO='" & Convert.ToString(dgvReporte.Item("CCODIGOPRODUCTO", dgvReporte.CurrentRow.Index).Value).Replace("'", "''") & "'", "I")
                    End If

                    ' Pending units are the row's units minus the sum found. For example, 100
                    ' ordered with 40 recorded shows 60. If the lookup throws, txtUP keeps the raw
                    ' value set above.
                    txtUP.Text = CDbl(dgvReporte.Item("CUNIDADES", dgvReporte.CurrentRow.Index).Value) - num
                End If
            Else
                LimpiarDatos()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the detail boxes; the masked boxes keep whatever mask EstableceFecha last set.
    ''' </summary>
    Private Sub LimpiarDatos()
        Try
            txtdepto.Text = ""
            txtEdoA.Text = ""
            MTBE.Text = ""
            MTBM.Text = ""
            txtUE.Text = ""
            txtUP.Text = ""
            txtUS.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the mask from the length of the date as CStr renders it under the current culture. A
    ''' date-only value renders as 10 characters like dd/mm/yyyy and gets a date mask. A value with
    ''' a time portion renders longer and gets the date-and-time mask. A value with no date part
    ''' renders as a time only, with no slash, and the box shows an empty date placeholder.
    ''' </summary>
    Private Sub EstableceFecha(fecha As DateTime, ByRef MTB As MaskedTextBox)
        Try

            If CStr(fecha).Contains("/") Then
                If CStr(fecha).Length = 10 Then
                    MTB.Mask = "00/00/0000"
                    MTB.Text = fecha
                Else
                    If CStr(fecha).Length > 10 Then
                        MTB.Mask = "00/00/0000 00:00"
                        MTB.Text = fecha
                    End If
                End If
            Else
                MTB.Text = "__/__/____"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Handles both options, so one switch fires twice, once for the option being unchecked and
    ''' once for the one being checked. Both calls read the current state, so the result is the
    ''' same. The area mode locks Panel2 and Panel3; the folio mode unlocks them. Consultar stays
    ''' enabled in both modes.
    ''' </summary>
    Private Sub rbNF_CheckedChanged(sender As Object, e As EventArgs) Handles rbDA.CheckedChanged, rbNF.CheckedChanged

        Try
            If rbDA.Checked = True Then
                Panel2.Enabled = False
                tstConsultar.Enabled = True
                Panel3.Enabled = False
                rdoFVentas.Focus()
            Else
                If rbNF.Checked = True Then
                    Panel2.Enabled = True
                    tstConsultar.Enabled = True
                    Panel3.Enabled = True
                    txtFFolio.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The button only forwards to folios, which runs the folio lookup.
    ''' </summary>
    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        folios()
    End Sub

End Class
