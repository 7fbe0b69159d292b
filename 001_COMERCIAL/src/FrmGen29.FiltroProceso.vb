' Drives a filter panel that picks a range by production order, product or process and then loads
' one of three summaries. The three radio buttons keep one mode active and enable only that mode's
' text boxes and lookup buttons. catProceso fills the start and end process boxes through a shared
' lookup dialog and records the chosen identifiers in iInicio and iFinal. The accept handler
' validates the active range, hides the filter, calls consumos, entregas or porcentajeAvance
' according to the form-level sTipo, and then copies each returned row into DtsReportes.Data with
' a delivered percentage.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Microsoft.Reporting.WinForms
Imports System.Reflection.Emit
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "inicio" lists every process ordered by clave. Any other value first requires a start
    ''' process, then lists only processes whose clave is at or above the start code held in
    ''' txtClaveProceso.
    ''' </summary>
    Private Sub catProceso(ByVal sTipo As String)
        Try
            Dim dtsOrigen As DataTable
            If sTipo = "inicio" Then
                dtsOrigen = iclsDevuelveDts.DevuelveDTS("clave codigo,nombre descripcion,id_pross identificador", "procesos", "order by clave", 0).Tables(0)
            Else
                If txtProcIni.Text = "" Then
                    MsgBox("Debe de introducir el código del proceso inicial")
                    Exit Sub
                End If
                ' Single quotes are doubled so a typed code stays inside the SQL literal; for
                ' example, O'B becomes O''B.
                dtsOrigen = iclsDevuelveDts.DevuelveDTS("clave codigo,nombre descripcion,id_pross identificador", "procesos", "where clave >='" + txtClaveProceso.Text.Replace("'", "''") + "' order by clave", 0).Tables(0)
            End If


            ' sTextoF3 holds the target box's current text while BuscaF3 runs, and it is emptied
            ' right after each lookup.
            If sTipo = "inicio" Then
                sTextoF3 = txtProcIni.Text
            Else
                sTextoF3 = txtProcFin.Text
            End If

            If sTipo = "inicio" Then
                Call ICLSConfiguraControl.BuscaF3(txtProcIni, 0, 0, dtsOrigen)
                sTextoF3 = ""
                ' The results are read from shared fields of FrmGen002_Busquedas after BuscaF3
                ' returns. The start lookup also stores the code in txtClaveProceso, which the end
                ' query at the top of this method filters on.
                txtProcIni.Text = FrmGen002_Busquedas.GDescripcion
                txtClaveProceso.Text = FrmGen002_Busquedas.GCodigo
                ' The identifier is copied only when a description came back, so an empty result
                ' leaves iInicio unchanged.
                If txtProcIni.Text <> "" Then
                    iInicio = FrmGen002_Busquedas.Gidentificador
                End If
            Else
                Call ICLSConfiguraControl.BuscaF3(txtProcFin, 1, 1, dtsOrigen)
                sTextoF3 = ""
                txtProcFin.Text = FrmGen002_Busquedas.GDescripcion
                If txtProcFin.Text <> "" Then
                    iFinal = FrmGen002_Busquedas.Gidentificador
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order buttons pass the same "inicio"/"fin" mode strings to catOrden.
    ''' </summary>
    Private Sub btnOrdIni_Click(sender As System.Object, e As System.EventArgs) Handles btnOrdIni.Click
        Call catOrden("inicio")
    End Sub

    Private Sub btnOrdFin_Click(sender As System.Object, e As System.EventArgs) Handles btnOrdFin.Click
        Call catOrden("fin")
    End Sub



    Private Sub rdbOrdProd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbOrdProd.CheckedChanged

    End Sub

    ''' <summary>
    ''' Assigning 1 and 0 converts to True and False. This keeps the three modes mutually exclusive
    ''' and enables only the order-range boxes and buttons.
    ''' </summary>
    Private Sub rdbOrdProd_Click(sender As System.Object, e As System.EventArgs) Handles rdbOrdProd.Click
        rdbOrdProd.Checked = 1
        rdbProd.Checked = 0
        rdbProc.Checked = 0

        txtOrdIni.Enabled = 1
        txtOrdFin.Enabled = 1
        txtProdIni.Enabled = 0
        txtProdFin.Enabled = 0
        txtProcIni.Enabled = 0
        txtProcFin.Enabled = 0

        btnOrdIni.Enabled = 1
        btnOrdFin.Enabled = 1
        btnProdIni.Enabled = 0
        btnProdFin.Enabled = 0
        btnProcIni.Enabled = 0
        btnProcFin.Enabled = 0
    End Sub

    ''' <summary>
    ''' Same pattern as the order mode, but only the product-range controls are enabled.
    ''' </summary>
    Private Sub rdbProd_Click(sender As System.Object, e As System.EventArgs) Handles rdbProd.Click
        rdbOrdProd.Checked = 0
        rdbProd.Checked = 1
        rdbProc.Checked = 0

        txtOrdIni.Enabled = 0
        txtOrdFin.Enabled = 0
        txtProdIni.Enabled = 1
        txtProdFin.Enabled = 1
        txtProcIni.Enabled = 0
        txtProcFin.Enabled = 0

        btnOrdIni.Enabled = 0
        btnOrdFin.Enabled = 0
        btnProdIni.Enabled = 1
        btnProdFin.Enabled = 1
        btnProcIni.Enabled = 0
        btnProcFin.Enabled = 0
    End Sub

    ''' <summary>
    ''' Same pattern, but only the process-range controls are enabled.
    ''' </summary>
    Private Sub rdbProc_Click(sender As System.Object, e As System.EventArgs) Handles rdbProc.Click
        rdbOrdProd.Checked = 0
        rdbProd.Checked = 0
        rdbProc.Checked = 1

        txtOrdIni.Enabled = 0
        txtOrdFin.Enabled = 0
        txtProdIni.Enabled = 0
        txtProdFin.Enabled = 0
        txtProcIni.Enabled = 1
        txtProcFin.Enabled = 1

        btnOrdIni.Enabled = 0
        btnOrdFin.Enabled = 0
        btnProdIni.Enabled = 0
        btnProdFin.Enabled = 0
        btnProcIni.Enabled = 1
        btnProcFin.Enabled = 1
    End Sub

    Private Sub tsbaceptar_Click(sender As System.Object, e As System.EventArgs) Handles tsbaceptar.Click
        Try
            If rdbOrdProd.Checked = True Then
                If txtOrdIni.Text = "" Or txtOrdFin.Text = "" Then
                    MsgBox("Es necesario tener la información de la orden de producción inicial y final")
                    Exit Sub
                End If

                ' A prefix read from tblconceptostk is stripped from both order texts, and the
                ' digits before the first "-" are compared as integers. For example, 12-1 against
                ' 9-4 is rejected because 12 > 9. Text without "-" makes Substring throw, and the
                ' catch shows that message.
                Dim iOriginal As String = txtOrdIni.Text.Replace(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S"), "")
                Dim iOriginal2 As String = txtOrdFin.Text.Replace(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S"), "")

                If CInt(iOriginal.Substring(0, iOriginal.IndexOf("-"))) > CInt(iOriginal2.Substring(0, iOriginal2.IndexOf("-"))) Then
                    MsgBox("Rango invalido de Órdenes de producción")
                    Exit Sub
                End If
            ElseIf rdbProd.Checked = True Then
                If txtProdIni.Text = "" Or txtProdFin.Text = "" Then
                    MsgBox("Es necesario tener la información del producto inicial y final")
                    Exit Sub
                End If

                ' Product codes are compared as text, not as numbers.
                If txtProdIni.Text > txtProdFin.Text Then
                    MsgBox("Rango invalido de Órdenes de producción")
                    Exit Sub
                End If
            Else
                ' For processes, the handler only checks that both ends are filled; their order is
                ' not compared.
                If txtProcIni.Text = "" Or txtProcFin.Text = "" Then
                    MsgBox("Es necesario tener la información del proceso inicial y final")
                    Exit Sub
                End If
            End If

            Dim dtsDatos As DataTable
            dtsDatos = Nothing


            ' The filter panel is hidden and the chart panel is moved to the top-left while
            ' staying hidden; the menu is re-enabled.
            Me.pnlFiltro.Visible = False
            pnlGrafico.Location = New Point(6, 2)
            Me.pnlGrafico.Visible = False
            pnlMenu.Enabled = True


            ' This sTipo is the form-level field, not catProceso's parameter. The title text is
            ' built from the selected month and year.
            If sTipo = "Consumos" Then
                lblTitulo.Text = "Total de consumos del mes de " & cmbMes2.Text & " del año " & nudAnio2.Value
                dgvProceso.Visible = True
                consumos(dtsDatos)
            ElseIf sTipo = "Entregas" Then
                lblTitulo.Text = "Total de entregas del mes de " & cmbMes2.Text & " del año " & nudAnio2.Value
                entregas(dtsDatos)
            ElseIf sTipo = "Avance" Then
                lblTitulo.Text = "Avance de las Órdenes de producción del mes de " & cmbMes2.Text & " del año " & nudAnio2.Value
                dgvProceso.Visible = True
                porcentajeAvance(dtsDatos)
            End If
            ' The report table is cleared before refilling, so rows from a previous run do not
            ' accumulate.
            Me.DtsReportes.Clear()

            If Not dtsDatos Is Nothing Then
                Dim tFinal As Integer = dtsDatos.Rows.Count - 1
                Dim conta As Integer = 0

                Dim tPorcentaje As Double
                Dim tConcepto As String

                Do While conta <= tFinal

                    ' The percentage is entregas * 100 / cantidad, rounded to 2 places; for
                    ' example, 30 of 120 gives 25 and is shown as "25.00%". Because this is Double
                    ' division, a cantidad of 0 yields Infinity or NaN rather than an exception.
                    tPorcentaje = Math.Round((CDbl(dtsDatos(conta)("entregas").ToString.Trim) * 100) / CDbl(dtsDatos(conta)("cantidad").ToString.Trim), 2)
                    ' An empty first column is reported as "N/A".
                    tConcepto = dtsDatos(conta)(0).ToString.Trim
                    If tConcepto = "" Then
                        tConcepto = "N/A"
                    End If
                    ' Columns 2 to 6 are copied by position and the fifth argument is left empty.
                    ' The last argument is the text "entregas / cantidad".
                    Me.DtsReportes.Data.AddDataRow(tConcepto, dtsDatos(conta)(2), dtsDatos(conta)(3), dtsDatos(conta)(4), "", FormatNumber(tPorcentaje, 2) & "%", dtsDatos(conta)(5), dtsDatos(conta)(6),
                                                   FormatNumber(dtsDatos(conta)("entregas"), 2) & " / " & FormatNumber(dtsDatos(conta)("cantidad")))
                    conta = conta + 1
                Loop
                dgvGrafico.Refresh()
                ' The first cell is selected so the grid has a current row after filling.
                If dgvGrafico.Rows.Count > 0 Then
                    dgvGrafico.CurrentCell = dgvGrafico.Rows(0).Cells(0)
                End If
            Else
                ' This message is reached only when dtsDatos is still Nothing after the loader
                ' call.
                MsgBox("No hay elementos para desplegar, inténtelo con otros parámetros")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
