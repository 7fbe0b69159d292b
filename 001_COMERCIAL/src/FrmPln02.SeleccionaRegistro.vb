' Loads the grid's current order line into the planning editor. It works out the quantity still to
' produce as CANTIDAD minus the grid's RESERVADO and the PRODUCIR already planned in
' planea_produccion. Before unlocking the resource panels it refuses lines held in a grouping
' order, lines with unplanned child products and lines that are fully reserved. It then refills
' the mold list for the product. In "Parc. Plan." mode it restores the row's saved mold, machine,
' shift and dates; otherwise it sets defaults and calls DatosMaquina and Selecciona_Maquina.
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Public Class FrmPln02
    Inherits Form

    Private Sub SeleccionaReg()
        Try
            ' Runs before the row checks, so every early exit below happens after it.
            LimpiaTiempos()
            ' Every CurrentRow read below needs at least one grid row.
            If grdPartidas.Rows.Count < 1 Then Exit Sub
            Dim Idprodu01 As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
            Dim Proceso As String = grdPartidas.CurrentRow.Cells("PROCESO").Value
            Dim Ident As String = grdPartidas.CurrentRow.Cells("IDENT").Value
            Dim Orden As String
            Dim Folio As String
            Dim CVE_PED As Integer
            ' The combo's ValueMember is switched to read two columns of the same selected item,
            ' and it stays on FOLIO afterwards.
            cboOrdenP.ValueMember = "ORDEN"
            Orden = Trim(cboOrdenP.SelectedValue)
            cboOrdenP.ValueMember = "FOLIO"
            Folio = Trim(cboOrdenP.SelectedValue)
            Dim canceladas As String
            Dim RESERVADO As String
            ' The not-cancelled literal in the SQL depends on the backend: an xBase-style logical
            ' false for "AdminPAQ", and 0 for the other backend.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                canceladas = ".F."
            Else
                canceladas = "0"
            End If
            ' This check runs after SelectedValue has already been read, so an empty combo is
            ' caught here and its text is cleared.
            If cboOrdenP.Items.Count = 0 Then
                cboOrdenP.Text = ""
                Exit Sub
            End If

            ' Rebuilds the order's display key and compares it with the combo text, for example
            ' orden 12, folio "A01", tipodoc "PED" gives "12A01->PED", or "12A01->PED_B" when
            ' seriedoc is "B". It then sums PRODUCIR for this product and process over rows that
            ' are not cancelled.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                RESERVADO = ICLSDevuelveDts.DevuelveValor("SUM(PRODUCIR)", "planea_produccion", "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" & cboOrdenP.Text.Trim.Replace("'", "''") & "' AND IDPRODU01=" & Idprodu01 & " AND CANCEL_VIR =" & canceladas & " AND proceso='" & Proceso & "'", "S")
            Else
                RESERVADO = ICLSDevuelveDts.DevuelveValor("SUM(PRODUCIR)", "planea_produccion", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END ='" & cboOrdenP.Text.Trim.Replace("'", "''") & "' AND IDPRODU01=" & Idprodu01 & " AND CANCEL_VIR =" & canceladas & " AND proceso='" & Proceso & "'", "S")
            End If
            ' SUM returns nothing when no planning rows match, so the value is normalised to 0 for
            ' the CDbl below.
            If RESERVADO = "" Or RESERVADO = "NULL" Then
                RESERVADO = 0
            End If
            ' A negative MOVDESTINO is used as the orden of the grouping order that holds this
            ' product. Its start date is shown, the mold and machine fields are cleared, and
            ' selection stops.
            Dim MD As Integer = FormatNumber(grdPartidas.CurrentRow.Cells("MOVDESTINO").Value, 3)
            If MD < 0 Then
                Dim Finicial As Date
                Finicial = ICLSDevuelveDts.DevuelveValor("Finicial", "Planea_produccion", "Where orden = " & MD & " and idprodu01 = " & Idprodu01, "D")
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Este producto se encuentra agrupado en la orden agrupadora: " & Trim(Str(MD)) & " Fecha de Producción: " & Finicial, 3)
                cboMolde.Text = ""
                txtMolde.Text = ""
                cboMaquina.Text = " "
                txtMaquina.Text = ""
                Exit Sub
            End If
            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, " ", 1)
            TxtTotal.Text = FormatNumber(grdPartidas.CurrentRow.Cells("CANTIDAD").Value, OdbConnection.iDecimalesUnidades,, TriState.False, TriState.True)
            ' Remaining quantity, for example CANTIDAD 100, grid RESERVADO 20 and planned SUM 30
            ' gives 50.
            txtProducir.Text = FormatNumber(grdPartidas.CurrentRow.Cells("CANTIDAD").Value - (grdPartidas.CurrentRow.Cells("RESERVADO").Value + CDbl(RESERVADO)), OdbConnection.iDecimalesUnidades, , , )
            txtReservados.Text = FormatNumber(grdPartidas.CurrentRow.Cells("RESERVADO").Value, OdbConnection.iDecimalesUnidades, , , )

            txtRH.Text = grdPartidas.CurrentRow.Cells("RECHUMANO").Value
            TxtRecursoHumano.Text = grdPartidas.CurrentRow.Cells("RECHUMANO").Value


            ' In "Parc. Plan." mode the previous quantity is the row's own PRODUCIR; otherwise it
            ' equals the remaining quantity.
            If tstSerie.Text = "Parc. Plan." Then
                txtCantidadp_Ant.Text = FormatNumber(grdPartidas.CurrentRow.Cells("PRODUCIR").Value, OdbConnection.iDecimalesUnidades, , TriState.True)
            Else
                txtCantidadp_Ant.Text = txtProducir.Text
            End If

            txtTMuerto.Text = FormatNumber(grdPartidas.CurrentRow.Cells("TMUERTO").Value, OdbConnection.iDecimalesUnidades, , , TriState.False)
            txtdSemana.Text = FormatNumber(grdPartidas.CurrentRow.Cells("DIAS").Value, 0, , , TriState.True)

            If tstSerie.Text = "Parc. Plan." Then
                txtSerie.Text = grdPartidas.CurrentRow.Cells("SERIE").Value
            Else
                txtSerie.Text = txtSerie.Text
            End If

            ' Proposed quantity: when nothing remains it is the row's PRODUCIR; when nothing has
            ' been taken yet it is the remaining quantity; otherwise "Parc. Plan." uses the row's
            ' PRODUCIR and any other mode uses the remaining quantity.
            If txtProducir.Text = 0 Then
                txtCantidadP.Text = FormatNumber(grdPartidas.CurrentRow.Cells("PRODUCIR").Value, OdbConnection.iDecimalesUnidades, , , TriState.False)
            ElseIf TxtTotal.Text = txtProducir.Text Then
                txtCantidadP.Text = FormatNumber(txtProducir.Text, OdbConnection.iDecimalesUnidades, , , )
            Else
                If tstSerie.Text = "Parc. Plan." Then
                    txtCantidadP.Text = FormatNumber(grdPartidas.CurrentRow.Cells("PRODUCIR").Value, OdbConnection.iDecimalesUnidades, , , )
                Else
                    txtCantidadP.Text = FormatNumber(txtProducir.Text, OdbConnection.iDecimalesUnidades, , , )
                End If
            End If

            Dim pedido As String
            pedido = Trim(grdPartidas.CurrentRow.Cells("CODIGO").Value)


            Dim mayor As Integer
            Dim tmayor As Integer
            Dim j As Integer
            Dim f As String
            Dim s As String
            ' Scans every grid row and acts only on the children of this line, meaning rows whose
            ' PADRE equals its CODIGO.
            mayor = grdPartidas.Rows.Count - 1
            tmayor = 0
            For j = tmayor To mayor
                f = Trim(grdPartidas.Rows(j).Cells("PADRE").Value)
                s = Trim(grdPartidas.Rows(j).Cells("CCODIGOP01").Value)

                If Trim(pedido) = Trim(f) Then
                    ' A child flagged ASIGNA_T, with MOVDESTINO 0 and no FINICIAL, must be planned
                    ' first, so selection stops and the child code is reported.
                    If grdPartidas.Rows(j).Cells("ASIGNA_T").Value = True Then
                        If grdPartidas.Rows(j).Cells("Movdestino").Value = 0 Then
                            Dim Finicial As String
                            Finicial = grdPartidas.Rows(j).Cells("FINICIAL").Value
                            If Finicial = "" Then : Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Falta planear el producto: " & s, 4) : cboMolde.Text = "" : txtMolde.Text = "" : cboMaquina.Text = " " : txtMaquina.Text = "" : Exit Sub : End If
                        End If
                    Else
                        ' For other children the date pickers are reset to the server date, or set
                        ' to the child's FFINAL when MOVDESTINO is negative and FFINAL is present.
                        If grdPartidas.Rows(j).Cells("Movdestino").Value >= 0 Then
                            dtpFechaI.Value = ICLSLlenaControl.FechaServer
                            dtpFechaF.Value = ICLSLlenaControl.FechaServer
                        Else
                            Dim FechaF As String = grdPartidas.Rows(j).Cells("FFINAL").Value
                            If FechaF <> "" Then
                                dtpFechaI.Value = grdPartidas.Rows(j).Cells("FFINAL").Value
                                dtpFechaF.Value = grdPartidas.Rows(j).Cells("FFINAL").Value
                            End If
                        End If
                    End If

                    Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 2)
                Else
                    Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 5)
                End If


            Next

            ' The comparison is on formatted text. A fully reserved line locks the resource panel
            ' and stops here.
            If txtReservados.Text = TxtTotal.Text Then
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No se puede planear un producto reservado", 1)
                pnlRecursos.Enabled = False
                Exit Sub
            End If
            ' With a partial reservation the proposal becomes total minus reserved, for example
            ' 100 - 20 = 80.
            If txtReservados.Text > 0 Then
                txtCantidadP.Text = FormatNumber(TxtTotal.Text - txtReservados.Text, OdbConnection.iDecimalesUnidades, , TriState.False, TriState.UseDefault)
            End If
            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 3)


            pnlRecursos.Enabled = True
            If grdPartidas.CurrentRow.Cells("BNOLABORAL").Value = True Then
                ' -1 converts to True for the Boolean Checked property.
                chkNoLaboral.Checked = -1
            Else
                chkNoLaboral.Checked = False
            End If
            txtpxHora.Text = grdPartidas.CurrentRow.Cells("PXHORA").Value
            txtHTotales.Text = grdPartidas.CurrentRow.Cells("DURHORAS").Value

            ' An MRP that is zero or negative falls back to 3.
            If grdPartidas.CurrentRow.Cells("MRP").Value > 0 Then : txtMRP.Text = FormatNumber(grdPartidas.CurrentRow.Cells("MRP").Value, 0, , , ) : Else : txtMRP.Text = 3 : End If
            '---SELECCIONA_MOLDE---------
            Dim MOLDE As String = ""
            Dim MAQUINA As String = ""
            chkTCambioM.Checked = False
            Dim Ident_E As Integer
            Ident_E = grdPartidas.CurrentRow.Cells("IDENT").Value

            txtSufijo.Text = grdPartidas.CurrentRow.Cells("SUFIJO").Value
            ' Only "Parc. Plan." restores the saved mold and machine. Empty values send the code
            ' to the defaults branch below.
            If tstSerie.Text = "Parc. Plan." Then
                MOLDE = Trim(grdPartidas.CurrentRow.Cells("MOLDE").Value)
                MAQUINA = Trim(grdPartidas.CurrentRow.Cells("MAQUINA").Value)

                chkTCambioM.Checked = grdPartidas.CurrentRow.Cells("BTCAMBIOM").Value
            Else
                MOLDE = ""
                MAQUINA = ""

                chkTCambioM.Checked = False
            End If
            ' Both combos are cleared before dttMoldesNomb is replaced by the new query.
            ICLSLlenaControl.LimpiaCombo(cboMolde, dttMoldesNomb)
            cboMolde.Text = ""
            txtMolde.Text = ""
            ICLSLlenaControl.LimpiaCombo(cboMaquina, dttMaquinasNomb)
            cboMaquina.Text = ""
            txtMaquina.Text = ""
            cboMolde.ValueMember = "CODIGO_MO"

            Dim IDPRODUCTOPRODU As Integer
            ' Lists distinct molds with ESTADO=1 that have an active machine assignment for this
            ' product, sorted by code. NOMBRE_MO reads like "name->Cavidades:4".
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dttMoldesNomb = ICLSDevuelveDts.DevuelveDTS("DISTINC MO.CODIGO_M AS CODIGO_MO, ALLTRIM(MO.NOMBRE)+ '->Cavidades:' +ALLTRIM(STR(MO.N_CAV)) AS NOMBRE_MO, MO.ID_MOLDE, MO.N_CAV, MO.NOMBRE, MO.TCAMBIOM, INTEGRADOR", "MOLDES MO INNER JOIN MOLDES_MAQUINA MQ ON MO.ID_MOLDE=MQ.CVE_MOLDE AND MO.ESTADO=1 LEFT JOIN ESTRUC_PRODUCTO ET ON MQ.CVE_MOLDE=ET.ID_MOLDE", " WHERE MQ.ACTIVA = .T. AND MQ.IDPRODU01=" & Idprodu01 & " ORDER BY CODIGO_M ASC", 1).Tables(0)
            Else
                dttMoldesNomb = ICLSDevuelveDts.DevuelveDTS("distinct MO.CODIGO_M AS CODIGO_MO, RTRIM(LTRIM(MO.NOMBRE))+'->Cavidades:'+RTRIM(LTRIM(STR(MO.N_CAV))) AS NOMBRE_MO, MO.ID_MOLDE, MO.N_CAV, MO.NOMBRE, MO.TCAMBIOM, INTEGRADOR", "MOLDES MO INNER JOIN MOLDES_MAQUINA MQ ON MO.ID_MOLDE=MQ.CVE_MOLDE AND MO.ESTADO=1 LEFT JOIN ESTRUC_PRODUCTO ET ON MQ.CVE_MOLDE=ET.ID_MOLDE", " WHERE MQ.ACTIVA = 1 AND MQ.IDPRODU01=" & Idprodu01 & " ORDER BY CODIGO_M ASC", 0).Tables(0)
            End If

            cboMolde.DataSource = dttMoldesNomb
            ' Without molds the method stops here, after pnlRecursos was enabled above.
            If dttMoldesNomb.Rows.Count <= 0 Then
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No existen moldes disponibles para este producto, favor de revisar con Ingenieria", 1)
                Exit Sub
            End If
            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
            ' Defaults branch: shifts 1 to 3, zero pieces per hour, the first listed mold, and
            ' then DatosMaquina followed by Selecciona_Maquina.
            If MOLDE = "" Or MAQUINA = "" Then
                txtdSemana.Text = 0
                txtTurnoE.Text = TE
                txtturnos.Text = grdPartidas.CurrentRow.Cells(TURNOS.Index).Value
                txtpxHora.Text = 0
                chkNoLaboral.Checked = False
                txtTurnoI.Text = 1
                txtTurnoF.Text = 3
                ' ValueMember is switched to read the display name and then set back, so later
                ' SelectedValue reads return the mold code.
                cboMolde.ValueMember = "NOMBRE_MO"
                txtMolde.Text = Trim(cboMolde.SelectedValue)
                cboMolde.ValueMember = "CODIGO_MO"
                DatosMaquina()
                Selecciona_Maquina()
            Else
                ' DatosMaquina runs after the saved mold is selected and before the saved machine
                ' is selected.
                cboMolde.SelectedValue = MOLDE
                cboMolde.ValueMember = "NOMBRE_MO"
                txtMolde.Text = Trim(cboMolde.SelectedValue)
                cboMolde.ValueMember = "CODIGO_MO"

                DatosMaquina()

                cboMaquina.SelectedValue = MAQUINA
                cboMaquina.ValueMember = "NOMBRE_MAQ"
                txtMaquina.Text = Trim(cboMaquina.SelectedValue)
                cboMaquina.ValueMember = "CLAVE_MAQ"

                ' Shift group tied to the machine through GRUPOS. If several rows come back, the
                ' loop leaves the last row's values.
                Dim DTS_SEMANA As DataTable = ICLSDevuelveDts.DevuelveDTS("TT.NOMBREGRUP, TT.DIACOMPLET, TT.TURNODIARI, TT.DIAADI, TT.TURNOADI, TT.IDTURNO", _
                                                 "TBLTURNOS TT INNER JOIN GRUPOS GP ON TT.IDTURNO=GP.IDTURNO", _
                                                 " WHERE GP.MAQUINA='" & MAQUINA & "'", 6).Tables(0)
                If DTS_SEMANA.Rows.Count < 1 Then
                    Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El Centro de trabajo no tiene asociado un Ciclo en el catalogo de Grupos", 4)
                    LimpiaTiempos()
                    Exit Sub
                Else

                    For Each linea As Object In DTS_SEMANA.Rows
                        txtDiaAdicional.Text = linea.Item("DIAADI")
                        txtGturnos.Text = linea.Item("NOMBREGRUP")
                        txtIdGTurnos.Text = linea.Item("IDTURNO")
                    Next

                    ' Restores the saved days, shifts, dates and shift range from the grid row.
                    txtdSemana.Text = grdPartidas.CurrentRow.Cells("DIAS").Value
                    txtturnos.Text = grdPartidas.CurrentRow.Cells("TURNOS").Value
                    txtTurnoE.Text = grdPartidas.CurrentRow.Cells("TURNO_EX").Value
                    dtpFechaI.Value = grdPartidas.CurrentRow.Cells("FINICIAL").Value
                    dtpFechaF.Value = grdPartidas.CurrentRow.Cells("FFINAL").Value
                    txtTurnoI.Text = grdPartidas.CurrentRow.Cells("TINICIAL").Value
                    txtTurnoF.Text = grdPartidas.CurrentRow.Cells("TFINAL").Value

                End If
            End If


            ' A cancelled row locks every editing panel; otherwise all of them are enabled,
            ' overriding the pnlRecursos state set earlier.
            If grdPartidas.CurrentRow.Cells("CANCEL_VIR").Value = True Then
                pnlSerie.Enabled = False
                pnlRecursos.Enabled = False
                pnlSemana.Enabled = False
                pnlpxh.Enabled = False
                pnlfechas.Enabled = False
                pnlproduccion.Enabled = False
            Else
                pnlSerie.Enabled = True
                pnlRecursos.Enabled = True
                pnlSemana.Enabled = True
                pnlpxh.Enabled = True
                pnlfechas.Enabled = True
                pnlproduccion.Enabled = True
            End If

            Dim cve_molde As String
            Dim cve_maq As String
            ' Looks up ftrabajo for this product, mold and machine. When it is "3", the end date
            ' and end shift become editable; other values leave them as they are.
            cve_molde = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m='" & cboMolde.Text.Trim.Replace("'", "''") & "'", "S")
            cve_maq = cboMaquina.Text.Trim.Replace("'", "''")
            Dim ft As String = ICLSDevuelveDts.DevuelveValor("ftrabajo", "moldes_maquina", "WHERE idprodu01=" & Idprodu01 & " AND cve_molde=" & cve_molde & " AND cve_maq='" & cve_maq & "'", "S").Trim

            If ft = "3" Then
                dtpFechaF.Enabled = True
                txtTurnoF.Enabled = True
            Else

            End If

            ' Zero pieces per hour stops with a message. Non-numeric text throws and is caught
            ' below.
            If txtpxHora.Text = 0 Then
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Favor de revisar la asignación de ciclos de producción", 3)
                Exit Sub
            End If


        Catch ex As Exception
            ' Any error is shown, and the fields filled so far keep their values.
            MessageBox.Show(ex.Message)

        End Try

    End Sub
End Class
