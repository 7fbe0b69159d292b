' Computes a product's unit cost and extended amount for FrmCos01 and handles the form's
' cost-option controls. costo reads either the cost-history table or the last-cost history,
' picking the table set by sTipoSistema, and returns formatted text through its ByRef arguments.
' The check-box handlers keep the four cost methods mutually exclusive and rename the first tab to
' match. The order combos work as a pair: picking a start order in CmbOrdPro refills CmbOrd2 with
' later orders, which ChkRango shows or hides. Choosing a row in dgvEstructura and accepting it
' stores its id in the shared iIdMolde.
Imports AdvancedDataGridView
Imports [Librerias].ClsLlenaCtrls
Imports [Librerias].ClsDevuelveDts
Imports Librerias.ClsConexion


Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' sCosto and sImporte are outputs only; sIdProd and dSalidas are read. The cost source is
    ''' chosen by rdbCostotekno, not by the cost-method check boxes.
    ''' </summary>
    Public Sub costo(ByRef sIdProd As String, ByRef sCosto As String, ByRef sImporte As String, ByRef dSalidas As Double)
        Dim blnEstandar As Boolean = rdbCostotekno.Checked
        Dim dtFechaDoc As DateTime = dtpFecha.Value
        ' txtDecimal must hold an integer, or the implicit conversion throws before any query
        ' runs.
        Dim iDecimales As Integer = txtDecimal.Text
        ' Val keeps the leading number and CLng drops fractions and leading zeros, so "00123"
        ' filters on 123.
        Dim sIdFiltro As String = CLng(Val(sIdProd)).ToString
        Select Case blnEstandar
            Case True
                Dim sCodigopro As String
                ' The product's numeric id is turned into its code for fRegresaCostoEstandar,
                ' using the product table of the active system type.
                If sTipoSistema = "AdminPAQ" Then
                    sCodigopro = ICLSdevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", "WHERE Cidprodu01=" & sIdFiltro, "S").ToString
                Else
                    sCodigopro = ICLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & sIdFiltro, "S").ToString
                End If

                Dim sCostoGasto As String
                fRegresaCostoEstandar(sCodigopro, sCostoGasto)

                Dim sCostoHist As String = Nothing
                If sTipoSistema = "AdminPAQ" Then
                    ' Both branches keep only history rows dated on or before the document date,
                    ' newest first. One uses a {^yyyy/MM/dd} date literal and the other a
                    ' 'yyyyMMdd' string.
                    sCostoHist = ICLSdevuelveDts.DevuelveValor("Costo", "tblsegcostoetks", "WHERE Fechacos <= {^" & dtFechaDoc.ToString("yyyy/MM/dd") & "} AND Cidprodu01=" & sIdFiltro & " ORDER BY Fechacos Desc", "S").Trim
                Else
                    sCostoHist = ICLSdevuelveDts.DevuelveValor("Costo", "tblsegcostoetks", "WHERE Fechacos <= '" & dtFechaDoc.ToString("yyyyMMdd") & "' AND Cidprodu01=" & sIdFiltro & " ORDER BY Fechacos Desc", "S").Trim
                End If
                ' A returned text of "NULL" means no cost is recorded, and the cost becomes zero.
                ' With iDecimales = 2, "15.5" becomes "15.50".
                If sCostoHist <> "NULL" Then
                    sCosto = FormatNumber(sCostoHist, iDecimales, TriState.UseDefault, TriState.True, TriState.True)
                Else
                    sCosto = FormatNumber(0, iDecimales, TriState.UseDefault, TriState.False)
                End If

            Case Else
                Dim sCostoUltimo As String
                If sTipoSistema = "AdminPAQ" Then
                    ' The history is read only for warehouse 0 (cidalmacen=0).
                    sCostoUltimo = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdFiltro & " AND cidalmacen=0 AND Cfechaco01<=" & dtFechaDoc.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                Else
                    sCostoUltimo = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdFiltro & " AND cidalmacen=0 AND CFECHACOSTOH<='" & dtFechaDoc.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                End If

                If sCostoUltimo <> "NULL" Then
                    ' Digit grouping is off here, unlike the cost-history branch, so the text has
                    ' no thousands separators.
                    sCosto = FormatNumber(sCostoUltimo, iDecimales, TriState.UseDefault, TriState.True, TriState.False)
                Else
                    sCosto = FormatNumber(0, iDecimales, TriState.UseDefault, TriState.True)
                End If
        End Select

        ' The amount is recomputed from the formatted cost, so it uses the cost after rounding.
        ' For example, 4 units at "15.50" give "62.00".
        sImporte = FormatNumber(dSalidas * CDbl(sCosto), iDecimales, TriState.UseDefault, TriState.True, TriState.False)

    End Sub

    Private Sub TabCostos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCostos.SelectedIndexChanged
        Try
            ' The first tab clears the product fields and enables all four tool buttons. Any other
            ' tab disables three of them and leaves tsbExporta unchanged.
            If TabCostos.SelectedIndex = 0 Then
                txtCodigoP.Text = ""
                txtNombreP.Text = ""
                txtCantidad.Text = ""

                TsbGastos.Enabled = 1
                tsbExporta.Enabled = 1
                tsbGrafico.Enabled = 1
                tsbAfecta.Enabled = 1


            Else
                TsbGastos.Enabled = 0
                tsbGrafico.Enabled = 0
                tsbAfecta.Enabled = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim ICLSInfoCW As New ClsInfoCW
            ICLSInfoCW.ponerFechaReg("18/10/2012")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub chkEstandar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEstandar.CheckedChanged
        ' Unchecking the other boxes raises their handlers, but each handler acts only when its
        ' own box becomes checked, so there is no loop.
        If chkEstandar.Checked = True Then
            chkPromedio.Checked = False
            chkUltimo.Checked = False
            chkAsignado.Checked = False
            TabPage1.Text = "Costo Estandar"
        End If
    End Sub

    Private Sub chkPromedio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPromedio.CheckedChanged
        If chkPromedio.Checked = True Then
            chkEstandar.Checked = False
            chkUltimo.Checked = False
            chkAsignado.Checked = False
            TabPage1.Text = "Costo Promedio"
        End If
    End Sub

    Private Sub chkUltimo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUltimo.CheckedChanged
        If chkUltimo.Checked = True Then
            chkPromedio.Checked = False
            chkEstandar.Checked = False
            chkAsignado.Checked = False

            TabPage1.Text = "Ultimo Costo"
        End If
    End Sub

    Private Sub chkAsignado_CheckedChanged(sender As Object, e As EventArgs) Handles chkAsignado.CheckedChanged
        If chkAsignado.Checked = True Then
            chkUltimo.Checked = False
            chkPromedio.Checked = False
            chkEstandar.Checked = False

            ' The caption for this option is taken from the check box text rather than a literal.
            TabPage1.Text = chkAsignado.Text
        End If
    End Sub

    Private Sub tsbNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Try
            txtCodigoP.Text = ""
            txtCantidad.Text = ""
            txtNombreP.Text = ""
            ' The text fields are cleared here, before nuevo resets the grids and totals.
            nuevo()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub nuevo()
        Dim dtRecuperaOrden As New DataTable
        ' Each grid is cleared together with its bound table. The tables are then replaced with
        ' new empty instances, so later loads start from fresh tables.
        ICLSLlenaControl.LimpiaGrid(DgvComponentes, dtcomponet)
        ICLSLlenaControl.LimpiaGrid(dgvMateriaPrima, dtMatPrim)
        ICLSLlenaControl.LimpiaGrid(dgvEmpaque, dtEmpaque)

        dtcomponet = New DataTable
        dtMatPrim = New DataTable
        dtEmpaque = New DataTable
        dtvPlanea.Nodes.Clear()
        ' The cost totals restart at "0.0" rather than empty, which keeps them readable as
        ' numbers.
        txtCostoDir.Text = "0.0"
        txtCostoProd.Text = "0.0"
        txtGastoOp.Text = "0.0"
        TxtUnid.Text = ""
    End Sub

    Private Sub ChkRango_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRango.CheckedChanged
        ' Range mode shows the second order combo and labels the first one "De:". Single mode
        ' hides it. The plan tree, the totals and Panel8 stay visible in both modes.
        If ChkRango.Checked = True Then
            Label5.Text = "De:"
            Label11.Visible = True
            CmbOrd2.Visible = True
            txtTotalProd.Visible = True
            TxtUnid.Visible = True
            Label6.Visible = False
            dtvPlanea.Visible = True
            Panel8.Visible = True

        Else
            Label5.Text = "Orden de Producción"
            Label11.Visible = False
            CmbOrd2.Visible = False
            txtTotalProd.Visible = True
            TxtUnid.Visible = True
            Label6.Visible = True
            dtvPlanea.Visible = True
            Panel8.Visible = True

        End If
    End Sub

    Private Sub CmbOrdPro_SelectedValueChanged(sender As Object, e As EventArgs) Handles CmbOrdPro.SelectedValueChanged
        ' This handler fills the "to" list for range mode.
        Dim Orden As String = (CmbOrdPro.Text.Trim)
        ' The order number is the text's leading digits ("6302E01" gives 6302).
        Orden = ClsFuncionesTK.NumeroDeOrden(Orden)
        ' "6302E01" gives 6302, so CmbOrd2 then offers only orders numbered above 6302.
        Orden = CLng(Val(Orden)).ToString
        If sTipoSistema = "AdminPAQ" Then
            ' Each entry's lot is the order number joined to its folio, with Ident as its id. Rows
            ' must be top-level (padre='0'), not virtually cancelled, document type 2, not
            ' cancelled and with pending units.
            CmbOrd2.DataSource = ICLSdevuelveDts.DevuelveDTS("allTRIM(STR(orden)) + allTRIM(folio) as lote,Ident", "Planea_Produccion INNER JOIN Mgw10008 ON Planea_Produccion.orden =Mgw10008.cfolio", "WHERE padre='0' AND Cancel_vir=.F. and mgw10008.ciddocum02 =2 AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0 and orden > " & Orden, 0).Tables(0)
        Else
            CmbOrd2.DataSource = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio)) as lote,Ident", "Planea_Produccion INNER JOIN admDocumentos M8 ON Planea_Produccion.orden=M8.cfolio", "WHERE padre='0' AND Cancel_vir=0 and M8.CIDDOCUMENTODE=2 AND M8.ccancelado =0 AND M8.CUNIDADESPENDIENTES>0 and orden>" & Orden, 0).Tables(0)
        End If
    End Sub

    Private Sub picMensajes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMensajes.LostFocus
        ' LblInfo and picMensajes receive an empty message and zero each time the picture loses
        ' focus.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
    End Sub

    Private Sub btnAceptarEstru_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub dgvEstructura_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstructura.CellContentClick

    End Sub

    ''' <summary>
    ''' Marks the clicked row with a tick in column 4 and "1" in column 5. Every row but the last is
    ''' reset to blank and "0".
    ''' </summary>
    Private Sub dgvEstructura_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstructura.CellClick
        ' With 5 rows, indexes 0 to 3 are reset. The extra last row is skipped.
        For x = 0 To dgvEstructura.Rows.Count - 2
            dgvEstructura.Item(4, x).Value = My.Resources.nada
            dgvEstructura.Item(5, x).Value = "0"
        Next
        ' Column 5 holds "1" only on the clicked row, which is also the row that becomes current.
        dgvEstructura.Item(4, e.RowIndex).Value = My.Resources.tick
        dgvEstructura.Item(5, e.RowIndex).Value = "1"

    End Sub

    Private Sub btnAceptarEstru_Click_1(sender As Object, e As EventArgs) Handles btnAceptarEstru.Click
        ' The search panel is re-enabled only after the structure panel is hidden.
        pnlEstructura.Visible = 0
        pnlBuscaProd.Enabled = 1

        ' The structure id comes from column 6 of the current row. Closing the panel hands control
        ' back to the product search.
        iIdMolde = dgvEstructura.Item(6, dgvEstructura.CurrentRow.Index).Value
    End Sub


End Class
