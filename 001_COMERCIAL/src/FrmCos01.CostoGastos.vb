' Computes a product's cost from expense concepts spread over the selected production processes,
' adds the raw material and packaging totals for expense type 0, and can write the result back as
' the product's standard cost. costoProd takes a process-key filter such as the one trataCad
' builds, then walks concepts, their cost rows and the shared process list
' IClsFuncionesTK.listaProc in nested loops; sumaGrid supplies the grid totals. Option Compare
' Text makes string comparisons here ignore case. Most amounts are rounded through FormatNumber to
' the decimals in txtDecimal, so non-numeric text there throws.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Sql

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

#Region "... Tabla Temporal de Producción ..."

    ''' <summary>
    ''' Copies name and price from the first iTotalNodos rows of the dtvPlanea tree into
    ''' raw-material rows with the same code. It then recomputes the amount as quantity (column 2)
    ''' times price (column 4). Only the first matching grid row per code is updated.
    ''' </summary>
    Private Sub actCostoRealMp()

        For J As Integer = 0 To iTotalNodos - 1 Step 1
            Dim CveProducto As String = dtvPlanea(0, J).Value
            Dim NomProducto As String = dtvPlanea(1, J).Value
            Dim Precio_C_Prod As String = dtvPlanea(4, J).Value
            For L As Integer = 0 To dgvMateriaPrima.RowCount - 1 Step 1
                If dgvMateriaPrima.Item(0, L).Value = CveProducto Then
                    dgvMateriaPrima.Item(1, L).Value = NomProducto
                    dgvMateriaPrima.Item(4, L).Value = Precio_C_Prod
                    dgvMateriaPrima.Item(5, L).Value = dgvMateriaPrima.Item(2, L).Value * dgvMateriaPrima.Item(4, L).Value
                    Exit For
                End If
            Next
        Next
    End Sub

#End Region

    Private Sub rdbEstructura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEstructura.CheckedChanged
        ' Choosing the structure option resets the variable percentage to zero.
        txtPorVariable.Text = "0"
    End Sub

    Private Sub tsbCatGastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatGastos.Click
        FrmCos15.ShowDialog()
    End Sub

    Public Function costoProd(ByRef cadena As String, ByRef tipoGasto As Byte) As Double

        Dim dbValorProducUnid As Double = 0
        Dim dbValorActProc As Double = 0
        Dim dbValorProceso As Double = 0
        Dim dbTotProceso As Double = 0
        Dim dbTotalProceso As Double = 0
        Dim costoGastos As Double = 0

        ' One pass per active concept of this expense type. With no concepts the result holds only
        ' the grid totals for type 0, or zero otherwise.
        Dim dtProce As DataTable = ICLSdevuelveDts.DevuelveDTS("DISTINCT Codconcep,Nomconcep", "tblConcepGastosPrinovio", "WHERE estado=0 AND tipogasto=" & tipoGasto).Tables(0)

        For J As Integer = 0 To dtProce.Rows.Count - 1 Step 1
            ' cadena is inserted raw inside the parentheses, so it must be a complete boolean
            ' condition, such as the OR chain from trataCad.
            Dim dtProc As DataTable = ICLSdevuelveDts.DevuelveDTS("tblcostosgraltk.Codcosto,tblcostosgraltk.nomcosto,procesos.clave,tbldetalleCostostk.porcentaje,tblcostosgraltk.Montocosto,cantidad,Factor,tblcostosgraltk.idcosto,nombre", "tblcostosgraltk INNER JOIN tbldetalleCostostk ON tblcostosgraltk.idcosto = tbldetalleCostostk.idcosto INNER JOIN procesos ON procesos.id_pross =tbldetalleCostostk.idproceso INNER JOIN tblConcepGastosPrinovio ON tbldetalleCostostk.idconcepto = tblConcepGastosPrinovio.idconcepto", "WHERE (" & cadena & ") AND tblcostosgraltk.estado=0" & " AND tblConcepGastosPrinovio.Codconcep ='" & dtProce.Rows(J)(0).ToString.Trim & "'").Tables(0)

            dbTotProceso = 0
            Dim indiceProc As Integer = 0
            For K As Integer = 0 To IClsFuncionesTK.listaProc.Count - 1 Step 1
                dbValorActProc = 0
                Dim existeProceso As Boolean
                For L As Integer = 0 To dtProc.Rows.Count - 1 Step 1
                    ' Each process takes only its first matching cost row because of the Exit For
                    ' below; a process with no matching row adds nothing.
                    existeProceso = (dtProc.Rows(L)(2).ToString.Trim = IClsFuncionesTK._listaProc(K).DcveProceso)

                    If existeProceso Then
                        Dim dbHr1Prod As Double = IClsFuncionesTK._listaProc(K).Dprod_hr

                        ' Hours needed are quantity over production per hour, rounded, e.g. 500 /
                        ' 100 = 5.
                        dbValorActProc = FormatNumber(txtCantidad.Text * 1 / IClsFuncionesTK._listaProc(K).Dprod_hr, txtDecimal.Text, TriState.True, TriState.False, TriState.False)

                        ' When column 7 holds zero, the unit cost is derived as (percentage / 100
                        ' × Montocosto) / column 6 / cantidadhr, e.g. 50% of 1000 / 2 / 10 = 25.
                        ' Otherwise Montocosto is used as it stands.
                        If (dtProc.Rows(L)(7).ToString.Trim = 0) Then
                            Dim montoCosto As Double
                            Dim dbCanthr1 As Double = ICLSdevuelveDts.DevuelveValor("cantidadhr", "tblcostunidmtks INNER JOIN tblcostosgraltk ON tblcostunidmtks.idunidad = tblcostosgraltk.idunidad", "WHERE idcosto=" & dtProc.Rows(L)(7).ToString.Trim, "S").Trim
                            montoCosto = dtProc.Rows(L)(4)
                            dbValorProducUnid = FormatNumber(((CDbl(dtProc.Rows(L)(3).ToString.Trim) / 100) * montoCosto) / dtProc.Rows(L)(6).ToString.Trim / dbCanthr1, txtDecimal.Text, TriState.False, TriState.True, TriState.True)
                        Else
                            dbValorProducUnid = FormatNumber(dtProc.Rows(L)(4).ToString.Trim, txtDecimal.Text, TriState.True, TriState.True, TriState.True)
                        End If

                        ' Process cost is unit cost times hours, e.g. 25 × 5 = 125. It is summed
                        ' per concept and then over all concepts.
                        dbValorProceso = dbValorProducUnid * dbValorActProc
                        dbTotProceso += dbValorProceso
                        indiceProc = indiceProc + 1
                        Exit For
                    End If
                Next
            Next
            dbTotalProceso += dbTotProceso
        Next

        ' Only expense type 0 adds the importe totals of the raw material and packaging grids.
        If tipoGasto = 0 Then
            dbTotalProceso += sumaGrid(dgvMateriaPrima)
            dbTotalProceso += sumaGrid(dgvEmpaque)
            costoGastos = FormatNumber(dbTotalProceso, txtDecimal.Text, TriState.True, TriState.True, TriState.False)
        Else
            costoGastos = FormatNumber(dbTotalProceso, txtDecimal.Text, TriState.False, TriState.True, TriState.True)
        End If

        Return costoGastos
    End Function

    ''' <summary>
    ''' Each running total is rounded to txtDecimal places, so rounding happens per row rather than
    ''' once at the end. A DBNull importe counts as zero.
    ''' </summary>
    Public Function sumaGrid(ByRef dataGrid As DataGridView) As Double
        Dim suma As Double = 0
        ' Sums the importe column (5) of every row.
        For K As Integer = 0 To dataGrid.RowCount - 1 Step 1
            Dim precioVal As Double
            If dataGrid.Item(5, K).Value Is DBNull.Value Then
                precioVal = 0
            Else
                precioVal = dataGrid.Item(5, K).Value
            End If

            suma = FormatNumber(suma + precioVal, txtDecimal.Text, TriState.True, TriState.True, TriState.False)
            suma = FormatNumber(suma, txtDecimal.Text, TriState.False, TriState.True, TriState.False)
        Next
        sumaGrid = FormatNumber(suma, txtDecimal.Text, TriState.False, TriState.True, TriState.False)
    End Function

    Private Sub tsbGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGrafico.Click

        ' The chart form reads its inputs from these shared fields, so they are set before
        ' ShowDialog. Gcampo1 gets the highest N_optimo among the product's root structures, and
        ' idProd comes from the last successful code lookup.
        FrmIng14.Gcodigo = txtCodigoP.Text
        Gcampo2 = txtNombreP.Text
        GCampo3 = iIdMolde
        Gcampo1 = ICLSdevuelveDts.DevuelveValor("MAX(N_optimo)", "estruc_producto", "WHERE idprodu01=" & idProd & " AND padre='0'", "S").Trim

        FrmIng14.ShowDialog()
    End Sub

    Private Sub tsbAfecta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAfecta.Click
        Dim tipoMetodo As String
        ' AndAlso stops at the empty-text test, so txtCostoProd is compared with zero only when it
        ' holds text; non-numeric text still throws.
        If txtCodigoP.Text <> "" AndAlso txtCostoProd.Text <> "" AndAlso txtCostoProd.Text <> 0 Then
            Dim codigoSql As String = txtCodigoP.Text.Replace("'", "''")
            If sTipoSistema = "AdminPAQ" Then
                tipoMetodo = ICLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "Where Ccodigop01='" & codigoSql & "'", "S").Trim
            Else
                tipoMetodo = ICLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "Where CCODIGOPRODUCTO='" & codigoSql & "'", "S").Trim
            End If

            ' Only a costing method code of 7 lets the standard cost be written. Any other value
            ' shows a message and changes nothing.
            If tipoMetodo = 7 Then
                Dim costoEstan = CDbl(txtCostoProd.Text)
                If sTipoSistema = "AdminPAQ" Then
                    IClsManttoTablas.operacion("UPDATE mgw10005 SET Ccostoes01=" & costoEstan & "WHERE Ccodigop01='" & codigoSql & "'")
                Else
                    IClsManttoTablas.operacion("UPDATE admProductos SET CCOSTOESTANDAR=" & costoEstan & "WHERE CCODIGOPRODUCTO='" & codigoSql & "'")
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No tiene configurado el método de costeo estandar... Favor de hacer esa configuración en AdminPaq")
                picMensajes.Focus()
            End If
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido el código de producto o no se generado el Costo del producto")
            picMensajes.Focus()
        End If


    End Sub

    Private Sub CmbOrdPro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbOrdPro.KeyPress
        ' A space moves focus to the next control, the same as Tab.
        If e.KeyChar = Chr(32) Then SendKeys.Send("{TAB}")
    End Sub
End Class
