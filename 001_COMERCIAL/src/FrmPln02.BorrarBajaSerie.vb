' Removes a planned component, cancels it virtually, or starts a partial planning series for the
' order chosen in cboOrdenP and the component selected in grdPartidas. Deletion and virtual
' cancellation both need SelOrden to pass and ValidaUsuario to return 1. They then query
' Planea_Produccion through DevuelveBand and stop when the component has already started or
' already has MRP or outputs. Afterwards they reload the form's data, reselect the same order and
' put the cursor back on the former row position. AdminPAQ gets .T./.F. and {^...} date literals,
' while other systems get 1/0 and quoted dates.
Imports Newtonsoft.Json
Imports System.ServiceModel
Partial Public Class FrmPln02
    Inherits Form

    Private Sub tstBOrden_Click(sender As Object, e As EventArgs) Handles tstBOrden.Click

        Try

            If SelOrden() <> False Then
                Dim Band As Byte
                Band = ValidaUsuario(Trim(mskAcceso.Text))
                If Band = 1 Then
                    ' LOTE makes SelectedValue the order key, which the WHERE clauses below
                    ' compare with str(Orden)+folio.
                    cboOrdenP.ValueMember = "LOTE"
                    Dim Orden As String = Trim(cboOrdenP.SelectedValue)
                    Dim CCodigoP01 As String = Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)
                    Dim IdProdu01 As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
                    Dim Ident As Integer = grdPartidas.CurrentRow.Cells("IDENT").Value
                    Dim Serie As Integer = grdPartidas.CurrentRow.Cells("SERIE").Value
                    ' Server time, not the local clock, is the reference point for the
                    ' in-production checks.
                    Dim FInicial As DateTime = ICLSLlenaControl.FechaServer()
                    If MessageBox.Show("¿ Desea borrar el producto: " & CCodigoP01 & " de la orden " & Orden & " Serie=" & Serie & "?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = vbYes Then
                        Dim BandMrp As Byte
                        ' Serie 1 looks for MRP or material outputs on every Planea_Produccion row
                        ' of this order, product and serie. Any other series checks only the
                        ' PlaneaSeries row with this ident.
                        If txtSerie.Text = 1 Then
                            BandMrp = ICLSDevuelveDts.DevuelveBand("ident", "Planea_Produccion", " Where Rtrim(LTRIM(str(Orden))) + folio='" & Orden & "' and IdProdu01=" & IdProdu01 & " and (Mrp>0 or Salida_act>0) and Serie = " & Serie & "")
                        Else
                            BandMrp = ICLSDevuelveDts.DevuelveBand("ident", "Planeaseries", " Where Ident = " & Ident & " and (Mrp>0 or Salida_act>0)")
                        End If
                        Dim BandProd As Byte
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The code treats a result of 1 as a match, meaning a row that started
                            ' before now and is neither reserved nor virtually cancelled.
                            BandProd = ICLSDevuelveDts.DevuelveBand("ident", "Planea_Produccion", " Where Rtrim(LTRIM(str(Orden))) + folio='" & Orden & "' and IdProdu01=" & IdProdu01 & " and FInicial<" & FInicial.ToString("{^yyyy/MM/dd HH:mm:ss}") & " and MpReserva<>.T. and CANCEL_VIR = .F. and Serie= " & Serie & "")
                        Else
                            BandProd = ICLSDevuelveDts.DevuelveBand("ident", "Planea_Produccion", " Where Rtrim(LTRIM(str(Orden))) + folio='" & Orden & "' and IdProdu01=" & IdProdu01 & " and FInicial<'" & FInicial.ToString("yyyyMMdd HH:mm:ss") & "' and MpReserva<>1 and CANCEL_VIR =0 and Serie= " & Serie & "")
                        End If
                        ' The production check runs first, so a component that is both started and
                        ' MRP-processed only shows the production message.
                        If BandProd = 1 Then
                            MessageBox.Show("La planeación del componente no se puede eliminar, se encuentra en producción" & ControlChars.Cr & "Para poder eliminar el movimiento debe de planear la Orden con una fecha mayor a la Actual", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                        ' When MRP blocks the delete, nothing is changed, but the reload below
                        ' still runs.
                        If BandMrp = 1 Then
                            MessageBox.Show("La Orden no se puede borrar, el MRP ya ha sido ejecutado para este pedido, o ya tiene salidas de MP", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            ' Below 2, the planning row and its PlaneaSeries rows are deleted.
                            ' Otherwise the serie-1 row of this order and product stays, with its
                            ' dates, resources, cycles and quantities reset to empty or zero.
                            If txtSerie.Text < 2 Then
                                IClsManttoTablas.operacion("DELETE FROM Planea_produccion WHERE ident=" & Ident)
                                IClsManttoTablas.operacion("DELETE FROM PlaneaSeries WHERE identpp=" & Ident)
                            Else
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' In AdminPAQ, {} is the empty date and .F. is false.
                                    IClsManttoTablas.operacion("UPDATE Planea_produccion SET Finicial={}, Ffinal={}, TInicial=0, TFinal=0, Maquina='', Molde='', PxHora=0, Turnos=0, Turno_Ex=0, Dias=0, BManto=.F., BNoLaboral=.F., Grupo=0, DurHoras=0, Producir=0  WHERE alltrim(str(Orden)) + folio= '" & Orden & "' and IdProdu01=" & IdProdu01 & " and Serie=1")
                                Else
                                    IClsManttoTablas.operacion("UPDATE Planea_produccion SET Finicial='', Ffinal='', TInicial=0, TFinal=0, Maquina='', Molde='', PxHora=0, Turnos=0, Turno_Ex=0, Dias=0, BManto=0, BNoLaboral=0, Grupo=0, DurHoras=0, Producir=0  WHERE Rtrim(LTRIM(str(Orden))) + folio= '" & Orden & "' and IdProdu01=" & IdProdu01 & " and Serie=1")
                                End If
                            End If
                        End If
                        ' The order key is read again before cargarDatos reloads the combo, so the
                        ' same order can be reselected by its text.
                        cboOrdenP.ValueMember = "LOTE"
                        Dim COrden As String = cboOrdenP.SelectedValue
                        Dim renglon As Integer = grdPartidas.CurrentRow.Index
                        cargarDatos()
                        CARGARFOLIOS(0)
                        cboOrdenP.Text = COrden
                        SeleccionaOrden()
                        ' When the last row was deleted, the cursor moves up one row to stay in
                        ' range. For example, deleting row index 4 of 5 leaves 4 rows, so renglon
                        ' becomes 3.
                        If grdPartidas.RowCount <= renglon Then renglon = renglon - 1

                        grdPartidas.CurrentCell = grdPartidas.Item(1, renglon)
                        SeleccionaReg()
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Proceso Terminado... Puede continuar", 2)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TstEVirtual_Click(sender As Object, e As EventArgs) Handles TstEVirtual.Click
        Try

            If SelOrden() <> False Then
                Dim Band As Byte
                Band = ValidaUsuario(Trim(mskAcceso.Text))
                If Band = 1 Then
                    Dim CCodigoP01 As String
                    cboOrdenP.ValueMember = "LOTE"
                    Dim Orden As String = Trim(cboOrdenP.SelectedValue)
                    ' A negative MOVDESTINO marks a grouped order, which cannot be cancelled
                    ' virtually.
                    Dim IdMovdest As Integer = Trim(grdPartidas.CurrentRow.Cells("MOVDESTINO").Value)
                    If IdMovdest < 0 Then
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No se puede Eliminar de forma virtual una orden agrupada... ", 3)
                        Return
                    End If
                    ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
                    CCodigoP01 = Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)
                    Dim IdProdu01 As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
                    Dim Ident As Integer = grdPartidas.CurrentRow.Cells("IDENT").Value
                    Dim Serie As Integer = grdPartidas.CurrentRow.Cells("SERIE").Value
                    Dim FInicial As DateTime = ICLSLlenaControl.FechaServer()
                    ' Here the default button is No, while the delete prompt defaults to Yes.
                    If MessageBox.Show("¿ Desea dar de baja virtual el producto: " & CCodigoP01 & " de la Orden " & Orden & " Serie " & Serie & " ?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = vbYes Then
                            Dim BandProd As Byte
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' For a virtual cancellation, "in production" means the row ends
                                ' after now and is neither reserved nor already cancelled. The
                                ' error message therefore asks for an end date earlier than today.
                                BandProd = ICLSDevuelveDts.DevuelveBand("ident", "Planea_Produccion", " Where ident=" & Ident & " and Ffinal>" & FInicial.ToString("{^yyyy/MM/dd HH:mm:ss}") & " and MpReserva<>.T. and CANCEL_VIR = .F.")
                            Else
                                BandProd = ICLSDevuelveDts.DevuelveBand("ident", "Planea_Produccion", " Where ident=" & Ident & " and Ffinal>'" & FInicial.ToString("yyyyMMdd HH:mm:ss") & "' and MpReserva<>1 and CANCEL_VIR = 0")
                        End If
                        If BandProd = 1 Then
                            MessageBox.Show("La planeación del componente no se puede dar de baja virtual, se encuentra en producción" & ControlChars.Cr & ControlChars.Cr & "Para poder dar de baja el movimiento debe de ajustar su planeación con una fecha de terminación menor a la Actual", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Only the Cancel_Vir flag is set, so the row and its schedule stay in
                            ' the table.
                            IClsManttoTablas.operacion("UPDATE Planea_produccion SET Cancel_Vir=.T. WHERE ident=" & Ident)
                        Else
                            IClsManttoTablas.operacion("UPDATE Planea_produccion SET Cancel_Vir=1 WHERE ident=" & Ident)
                        End If
                        cboOrdenP.ValueMember = "LOTE"
                        Dim COrden As String = cboOrdenP.SelectedValue
                        Dim renglon As Integer = grdPartidas.CurrentRow.Index
                        cargarDatos()
                        CARGARFOLIOS(5)
                        cboOrdenP.Text = COrden
                        SeleccionaOrden()
                        ' renglon is reused without the range adjustment made after a delete.
                        grdPartidas.CurrentCell = grdPartidas.Item(2, renglon)
                        SeleccionaReg()
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Proceso Terminado... Puede continuar", 1)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tstSerie_Click(sender As Object, e As EventArgs) Handles tstSerie.Click

        Try
            If SelOrden() Then
                ' A product row must be selected. Otherwise the user is asked to choose one.
                If grdPartidas.CurrentRow.Selected = True Then
                    ' A Producir of zero or less means serie 1 has not been planned yet, so no
                    ' partial series can follow.
                    If grdPartidas.CurrentRow.Cells("Producir").Value <= 0 Then
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Es necesario Planear la Serie 1", 2)
                        Exit Sub
                    End If
                    ' ValueMember is switched twice to read both ORDEN and FOLIO from the same
                    ' combo item.
                    cboOrdenP.ValueMember = "ORDEN"

                    Dim COrden As String = Trim(cboOrdenP.SelectedValue)
                    cboOrdenP.ValueMember = "FOLIO"
                    Dim Folio As String = Trim(cboOrdenP.SelectedValue)
                    Dim Cancel_Vir As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then Cancel_Vir = ".F." Else Cancel_Vir = "0"
                    Dim IdProdu01 As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
                    Dim Serie As String
                    ' Adds up Producir over all non-cancelled rows of this order, folio and
                    ' product. An empty or "NULL" result counts as 0. If the sum equals TxtTotal
                    ' to two decimals, nothing is left to plan. For example, a total of 100 with
                    ' 100 planned stops here, while 60 planned continues.
                    Serie = ICLSDevuelveDts.DevuelveValor("SUM(PRODUCIR)", "planea_produccion", "where ORDEN=" & COrden & " AND RTRIM(LTRIM(FOLIO))='" & Folio & "' AND IDPRODU01=" & IdProdu01 & "AND CANCEL_VIR=" & Cancel_Vir, "S")
                    If Serie = "" Or Serie = "NULL" Then Serie = "0"
                    If FormatNumber(TxtTotal.Text, 2) = FormatNumber(Serie, 2) Then
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No se tienen unidades Pendientes por Planear", 2)
                        Return
                    End If
                    ' The button caption holds the state. "Parc. Plan." starts a new series and
                    ' changes the caption to "Cancelar", and a second click restores it.
                    If tstSerie.Text = "Parc. Plan." Then
                        tstSerie.Text = "Cancelar"
                        grdPartidas.Enabled = True
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Generando la Nueva Serie", 0)
                        Dim IdProdu As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
                        Dim nSerie As Integer = grdPartidas.CurrentRow.Cells("SERIE").Value
                        ' Starting from the current row's serie, finds the highest SERIE among
                        ' grid rows of the same product. The new series is that maximum plus one,
                        ' so existing series 1 and 2 give txtSerie 3.
                        For i As Integer = 0 To grdPartidas.Rows.Count - 2
                            If IdProdu = grdPartidas.Rows(i).Cells("IDPRODU01").Value Then
                                If nSerie < grdPartidas.Rows(i).Cells("SERIE").Value Then
                                    nSerie = grdPartidas.Rows(i).Cells("SERIE").Value
                                End If
                            End If
                        Next
                        txtSerie.Text = nSerie + 1

                        ' SeleccionaReg reloads the current row. After it, only the series, week,
                        ' pieces-per-hour and production panels stay editable, while resources and
                        ' dates remain locked.
                        SeleccionaReg()
                        pnlSerie.Enabled = True
                        pnlRecursos.Enabled = False
                        pnlSemana.Enabled = True
                        pnlpxh.Enabled = True
                        pnlfechas.Enabled = False
                        pnlproduccion.Enabled = True
                    Else
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 4)
                        tstSerie.Text = "Parc. Plan."
                        ' Cancelling disables the grid and reloads the row. A virtually cancelled
                        ' row then has every editing panel disabled.
                        grdPartidas.Enabled = False
                        SeleccionaReg()
                        If grdPartidas.CurrentRow.Cells("CANCEL_VIR").Value = True Then
                            pnlSerie.Enabled = False
                            pnlRecursos.Enabled = False
                            pnlSemana.Enabled = False
                            pnlpxh.Enabled = False
                            pnlfechas.Enabled = False
                            pnlproduccion.Enabled = False
                        End If
                    End If
                Else
                    ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione un Producto", 2)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
