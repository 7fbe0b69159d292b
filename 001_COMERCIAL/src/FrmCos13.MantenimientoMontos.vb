' Keeps monthly amounts for extra-expense codes of the current expense type (sTipoGasto) and
' exports the amounts grid to Excel. mantenimientoMonto turns the month in cmbMes and the year in
' nudAnio into a first-to-last-day range, then either updates monto and monto1 in tblmonext for
' that code and range or inserts a new row. Dates are written as {^yyyy/MM/dd} when
' OdbConnection.sTipoSistema is "AdminPAQ" and as quoted yyyyMMdd otherwise. The export handler
' reads the same month, year and expense type. Changing the year refills the grid, and nuevo
' resets the entry fields.
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, and turns
    ''' Nothing into an empty string.
    ''' </summary>
    Private Shared Function textoSql(ByVal sValor As String) As String
        Return If(sValor, String.Empty).Replace("'", "''")
    End Function

    Private Sub mantenimientoMonto(ByVal sCodigo As String, ByVal dMonto As Double, ByVal dmonto2 As Double, ByVal iTipo As Integer)
        System.GC.Collect()
        sCodigo = textoSql(sCodigo)
        Dim sTipo As String = textoSql(sTipoGasto)
        ' cmbMes.SelectedIndex is zero-based, so one is added and padded to two digits. For
        ' example, index 2 and year 2024 give "01/03/2024". That string is day/month/year, so it
        ' only converts as intended under a culture that reads the day first.
        Dim dInicio As Date = "01/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & CStr(cmbMes.SelectedIndex + 1), cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value
        ' Builds the last day of the same month from Date.DaysInMonth. For example, February 2024
        ' gives "29/02/2024".
        Dim dFinal As Date = Date.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1) & "/" & IIf((cmbMes.SelectedIndex + 1) < 10, "0" & CStr(cmbMes.SelectedIndex + 1), cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value
        ' A nonzero monto for this code, expense type and month selects the update path. A zero
        ' result falls through to the insert path.
        If iCLSdevuelveDts.DevuelveValor("monto", "tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext",
                                                                            "where codgtoext = '" + sCodigo + "' and fecha between '" + dInicio.ToString("yyyyMMdd") + "' and '" + dFinal.ToString("yyyyMMdd") + "' and tipogasto='" + sTipo + "'", "I") <> 0 Then

            ' iTipo 1 writes only monto and iTipo 2 writes only monto1, each only when its amount
            ' is positive. A zero or negative amount leaves the row untouched.
            If iTipo = 1 Then
                If dMonto > 0 Then
                    ' AdminPAQ gets the unquoted {^yyyy/MM/dd} date form, while other systems get
                    ' a quoted yyyyMMdd string.
                    iClsManttoTablas.operacion("UPDATE tblmonext set monto=" & dMonto & " from tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext = '" + sCodigo + "' and tipogasto='" & sTipo & "' and fecha between " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dInicio.ToString("{^yyyy/MM/dd}"), "'" & dInicio.ToString("yyyyMMdd") & "'") & " and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dFinal.ToString("{^yyyy/MM/dd}"), "'" & dFinal.ToString("yyyyMMdd") & "'"))
                End If
            ElseIf iTipo = 2 Then
                If dmonto2 > 0 Then
                    iClsManttoTablas.operacion("UPDATE tblmonext set monto1=" & dmonto2 & " from tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext = '" + sCodigo + "' and tipogasto='" & sTipo & "' and fecha between " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dInicio.ToString("{^yyyy/MM/dd}"), "'" & dInicio.ToString("yyyyMMdd") & "'") & " and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dFinal.ToString("{^yyyy/MM/dd}"), "'" & dFinal.ToString("yyyyMMdd") & "'"))
                End If
            ElseIf dMonto = 0 And dmonto2 > 0 Then
                iClsManttoTablas.operacion("UPDATE tblmonext set monto1=" & dmonto2 & " from tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext = '" + sCodigo + "' and tipogasto='" & sTipo & "' and fecha between " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dInicio.ToString("{^yyyy/MM/dd}"), "'" & dInicio.ToString("yyyyMMdd") & "'") & " and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dFinal.ToString("{^yyyy/MM/dd}"), "'" & dFinal.ToString("yyyyMMdd") & "'"))
            ElseIf dMonto > 0 And dmonto2 = 0 Then
                iClsManttoTablas.operacion("UPDATE tblmonext set monto=" & dMonto & " from tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext = '" + sCodigo + "' and tipogasto='" & sTipo & "' and fecha between " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dInicio.ToString("{^yyyy/MM/dd}"), "'" & dInicio.ToString("yyyyMMdd") & "'") & " and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dFinal.ToString("{^yyyy/MM/dd}"), "'" & dFinal.ToString("yyyyMMdd") & "'"))
            Else
                ' Reached in every remaining case, including both amounts zero or both positive.
                ' Both columns are overwritten, so amounts 0 and 0 set monto and monto1 to zero.
                iClsManttoTablas.operacion("UPDATE tblmonext set monto=" & dMonto & ",monto1=" & dmonto2 & " from tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext = '" + sCodigo + "' and tipogasto='" & sTipo & "' and fecha between " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dInicio.ToString("{^yyyy/MM/dd}"), "'" & dInicio.ToString("yyyyMMdd") & "'") & " and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", dFinal.ToString("{^yyyy/MM/dd}"), "'" & dFinal.ToString("yyyyMMdd") & "'"))
            End If
        Else
            ' A new row is always dated on the first day of the selected month.
            Dim dtfecha As Date = "01/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & CStr(cmbMes.SelectedIndex + 1), cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value
            ' The connection's sTipo, not iTipo, decides which amounts are inserted. With 1, monto
            ' is 0 and monto1 is dmonto2. With 2, monto is dMonto and monto1 is 0. Any other value
            ' stores both amounts. idgtoext is looked up in tblgextras by code and expense type.
            If OdbConnection.sTipo = 1 Then 'monto 1
                iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(0" & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dtfecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" + sCodigo + "' and tipogasto='" + sTipo + "'", "I") & "," & dmonto2 & ")")
            ElseIf OdbConnection.sTipo = 2 Then
                iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(" & CStr(dMonto) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dtfecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" + sCodigo + "' and tipogasto='" + sTipo + "'", "I") & ",0)")
            Else
                iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(" & CStr(dMonto) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dtfecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" + sCodigo + "' and tipogasto='" + sTipo + "'", "I") & "," & dmonto2 & ")")
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the window handle is destroyed, the form is disposed unless disposal is already in
    ''' progress.
    ''' </summary>
    Private Sub FrmCos13_HandleDestroyed(sender As System.Object, e As System.EventArgs) Handles Me.HandleDestroyed
        System.GC.Collect()
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub grbMovimientos_Enter(sender As System.Object, e As System.EventArgs) Handles grbMovimientos.Enter
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Reloads the amounts grid so it reflects the newly chosen year.
    ''' </summary>
    Private Sub nudAnio_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAnio.ValueChanged
        System.GC.Collect()
        llenarGridMontos()
    End Sub

    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        System.GC.Collect()
        nuevo()
    End Sub

    ''' <summary>
    ''' Empties the code, description, account and amount boxes, and sets sOperacion to "Nuevo" for
    ''' the handlers that read it.
    ''' </summary>
    Private Sub nuevo()
        System.GC.Collect()
        txtCodigo.Clear()
        TxtDescrip.Clear()
        txtCtaAbono.Clear()
        txtCtaCargo.Clear()
        txtMonto.Clear()
        txtMonto1.Clear()
        sOperacion = "Nuevo"
    End Sub

    Private Sub tsbExisten_Click(sender As System.Object, e As System.EventArgs) Handles tsbExisten.Click
        System.GC.Collect()
        ' Copies every row of dgvMontos into dgvExportar. The expense type, year and month name
        ' are appended to each row so the exported sheet carries the period on every line.
        If dgvMontos.RowCount > 0 Then
            dgvExportar.Rows.Clear()

            For i As Integer = 0 To dgvMontos.Rows.Count - 1
                dgvExportar.Rows.Add(dgvMontos.Item("DataGridViewTextBoxColumn31", i).Value, dgvMontos.Item("cSelec", i).Value,
                                     dgvMontos.Item("cCodigo", i).Value, dgvMontos.Item("CctaAbono", i).Value,
                                     dgvMontos.Item("cEstado", i).Value, dgvMontos.Item("cMonto2", i).Value,
                                     dgvMontos.Item("cDiferencia", i).Value, sTipoGasto, CType(nudAnio.Value, String), Me.cmbMes.Text, dgvMontos.Item("cTipo", i).Value)

            Next
            Dim iAuto As ClsAutomatizacionOffice = New ClsAutomatizacionOffice() 'declaramos la clase 
            Dim iResultado As Integer
            Dim sMensaje As String = Nothing
            ' "MOD" titles the report as direct labor; any other expense type is titled indirect
            ' manufacturing costs.
            If sTipoGasto = "MOD" Then
                sMensaje = "Reporte mano de obra directa"
            Else
                sMensaje = "Reporte gastos indirectos de fabricación"
            End If

            iResultado = iAuto.ExportarGridAExcel(dgvExportar, sMensaje + " del mes -->" & cmbMes.Text, "", "Fecha de impresión:   " & FormatDateTime(Now, DateFormat.LongDate), "") 'funcion principal para exportar el archivo

            ' A result of 0 shows no message. A result of 2 reports that Excel is not installed
            ' and stops. Any other nonzero value shows a general export error.
            If Not iResultado = 0 Then 'validamos el envio
                If iResultado = 2 Then
                    MsgBox("Esta computadora no tiene instalado MS Excel")
                    Exit Sub
                End If

                MsgBox("Error al tratar de exportar a MS Excel", MsgBoxStyle.Exclamation)
            End If
        Else
            ' Nothing is exported when the amounts grid has no rows.
            MsgBox("No hay elementos que mostrar", MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form, which in turn triggers the handle-destroyed cleanup above.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        System.GC.Collect()
        Me.Close()
    End Sub
End Class
