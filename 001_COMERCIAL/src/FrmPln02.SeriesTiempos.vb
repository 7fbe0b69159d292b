' Two planning steps for the current order. agregaSeries copies a product's component rows from
' planea_produccion into planeaseries under the current serie, expanding section-5 components into
' their own children as it goes. CALCULA_TIEMPOS checks the quantity to program and derives the
' required hours from the quantity, pieces per hour, dead time and mold changeover. It passes
' those hours to IClsFuncionesTK.Verifica_Tiempos and fills the end date, end shift and day fields
' from the reply. Both read form state: txtCantidadP, txtSerie and sLote, and the combos'
' ValueMember, which CALCULA_TIEMPOS switches temporarily and then sets back.
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sOrdenB is the orden followed by a three-character folio, for example "12A01" splits into
    ''' orden 12 and folio "A01".
    ''' </summary>
    Private Sub agregaSeries(ByVal sOrdenB As String, ByVal dPorcentajeProd As Double, ByVal sBusca_Codigo As String, ByVal dtFecha_Inicial As Date, ByVal dtFechaFinal As Date, ByVal iTurnoInicial As Integer, ByVal iTurnoFinal As Integer)
        Dim iIdProd01 As Integer, iSeccion As Integer, iUnidad As Integer, dCant As Double, dCant_u As Double, dTotProd As Double, sPadre As String, sCodigo As String, sProducto As String, iMRP As Integer, dSalida_Act As Double, sBaut As String, iProd01b As Integer, iMovDes As Integer
        Dim iNumReg As Integer
        Dim sAux As String
        Dim dtAux As DataTable

        'Validamos la serie con la que viene la producción
        sAux = sLote
        ' Keeps the text after the first ">", for example "12A01->PED" gives "PED". Without a ">"
        ' the whole string is kept.
        sAux = sAux.Substring(sLote.IndexOf(">") + 1)

        ' Components of the searched code from serie 1. TotalProd is Cantidad_u times the
        ' programmed quantity, for example 2 per unit × 50 = 100.
        dtAux = ICLSDevuelveDts.DevuelveDTS("ident, idprodu01, Seccion, Unidad, Cantidad, Cantidad_u, Cantidad_u*" & CDbl(txtCantidadP.Text) & " as TotalProd, Padre, Codigo, producto, mrp, salida_act, Bautor, idprodu01b, Movdestino", "planea_produccion", "WHERE Orden=" & Mid(sOrdenB, 1, Len(sOrdenB) - 3) & " and Folio='" & Strings.Right(sOrdenB, 3) & "' and padre='" & sBusca_Codigo & "' and tipodoc='" & sAux & "' and serie=1").Tables(0)
        ' IDENT of this serie's row for the code; every inserted row is linked to it through
        ' Identpp.
        Dim [iS] As Integer = ICLSDevuelveDts.DevuelveValor("IDENT", "Planea_produccion", "WHERE Orden=" & Mid(sOrdenB, 1, Len(sOrdenB) - 3) & " and Folio='" & Strings.Right(sOrdenB, 3) & "' and Serie=" & CInt(txtSerie.Text) & " and Codigo='" & sBusca_Codigo & "' and tipodoc='" & sAux & "'", "S")
        Dim iRow As Integer = 0
        iNumReg = dtAux.Rows.Count
        If iNumReg >= 1 Then
            ' A While loop over a live count is used because rows imported below extend dtAux
            ' during the loop.
            While iRow < iNumReg
                iIdProd01 = dtAux.Rows(iRow).Item("idprodu01")
                iSeccion = dtAux.Rows(iRow).Item("Seccion")
                iUnidad = dtAux.Rows(iRow).Item("Unidad")
                dCant = dtAux.Rows(iRow).Item("Cantidad")
                dCant_u = dtAux.Rows(iRow).Item("Cantidad_u")
                dTotProd = dtAux.Rows(iRow).Item("TotalProd")
                sPadre = Trim(dtAux.Rows(iRow).Item("Padre"))
                sCodigo = Trim(dtAux.Rows(iRow).Item("Codigo"))
                sProducto = Trim(dtAux.Rows(iRow).Item("Producto"))
                iMRP = dtAux.Rows(iRow).Item("Mrp")
                dSalida_Act = dtAux.Rows(iRow).Item("Salida_act")
                sBaut = Trim(dtAux.Rows(iRow).Item("Bautor"))
                ' Bautor is converted from text to Boolean and written as 1 or 0 in the SQL.
                If sBaut Then
                    sBaut = 1
                Else
                    sBaut = 0
                End If
                iProd01b = dtAux.Rows(iRow).Item("Idprodu01b")
                iMovDes = dtAux.Rows(iRow).Item("Movdestino")

                ' The two INSERTs differ only in the date literals: the "AdminPAQ" branch writes
                ' {^...} literals with time, and the other writes quoted dates only. ent_prod is
                ' always 0.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    IClsManttoTablas.operacion("INSERT INTO planeaseries (Identpp, idprodu01, Seccion, Unidad, Cantidad, Cantidad_u, TotalProd, Padre, Codigo, Producto, FINICIAL, FFINAL, TINICIAL, TFINAL, Mrp, Salida_act, Bautor, Idprodu01b, Movdestino,ent_prod) VALUES (" & [iS] & "," & iIdProd01 & "," & iSeccion & "," & iUnidad & "," & dCant & "," & dCant_u & "," & dTotProd & ",'" & Replace(sPadre, "'", "''") & "','" & Replace(sCodigo, "'", "''") & "','" & Replace(sProducto, "'", "''") & "'," & dtFecha_Inicial.ToString("{^yyyy/MM/dd HH:mm:ss}") & "," & dtFechaFinal.ToString("{^yyyy/MM/dd HH:mm:ss}") & "," & iTurnoInicial & "," & iTurnoFinal & "," & iMRP & "," & dSalida_Act & "," & sBaut & "," & iProd01b & "," & iMovDes & ",0)")
                Else
                    IClsManttoTablas.operacion("INSERT INTO planeaseries (Identpp, idprodu01, Seccion, Unidad, Cantidad, Cantidad_u, TotalProd, Padre, Codigo, Producto, FINICIAL, FFINAL, TINICIAL, TFINAL, Mrp, Salida_act, Bautor, Idprodu01b, Movdestino,ent_prod) VALUES (" & [iS] & "," & iIdProd01 & "," & iSeccion & "," & iUnidad & "," & dCant & "," & dCant_u & "," & dTotProd & ",'" & Replace(sPadre, "'", "''") & "','" & Replace(sCodigo, "'", "''") & "','" & Replace(sProducto, "'", "''") & "','" & dtFecha_Inicial.ToString("yyyy/MM/dd") & "','" & dtFechaFinal.ToString("yyyy/MM/dd") & "'," & iTurnoInicial & "," & iTurnoFinal & "," & iMRP & "," & dSalida_Act & "," & sBaut & "," & iProd01b & "," & iMovDes & ",0)")
                End If

                ' Section-5 rows pull in their own children with the same column list, so
                ' ImportRow matches. Those children use Cantidad × dPorcentajeProd, have no
                ' tipodoc or serie filter, and are inserted on later passes, so deeper section-5
                ' rows expand too.
                If iSeccion = 5 Then
                    Dim dtCodigo_Auxiliar As DataTable
                    dtCodigo_Auxiliar = ICLSDevuelveDts.DevuelveDTS("ident, idprodu01, Seccion, Unidad, Cantidad, Cantidad_u, Cantidad*" & dPorcentajeProd & " as TotalProd, Padre, Codigo, producto, mrp, salida_act, Bautor, idprodu01b, Movdestino", "planea_produccion", "WHERE Orden=" & Mid(sOrdenB, 1, Len(sOrdenB) - 3) & " and Folio='" & Strings.Right(sOrdenB, 3) & "' and padre='" & sCodigo & "'").Tables(0)
                    Dim iC As Integer = 0
                    Dim iT As Integer = dtCodigo_Auxiliar.Rows.Count - 1
                    While iC <= iT
                        dtAux.ImportRow(dtCodigo_Auxiliar.Rows(iC))
                        iC = iC + 1
                    End While
                    iNumReg = dtAux.Rows.Count
                End If
                iRow = iRow + 1
            End While
        End If
    End Sub

    Private Sub CALCULA_TIEMPOS()
        Dim sError As String
        Dim lBandFinMes As Boolean
        Dim iDSemana As Integer
        Dim iSTurnos As Integer
        Dim iTurnoE As Integer
        Dim iTurnoI As Integer
        Dim iTmuerto As Double
        Dim dtFechaIni As Date
        Dim iCant As Double
        Dim iidgturno As Integer
        Dim dTiempoRequerido As Double
        Dim iHorasNT As Double
        Dim iTurnos_Max As Integer
        Dim iUnidades_Tot As Double
        Try
#Region "Validaciones Necesarias"

            ' An empty quantity becomes "0" and then exits on the next check. A machine and a mold
            ' are also required.
            If txtCantidadP.Text = "" Then
                txtCantidadP.Text = "0"
            End If
            If CDbl(txtCantidadP.Text) <= 0 Then
                Exit Sub
            End If
            If txtMaquina.Text = "" Or txtMolde.Text = "" Then
                Exit Sub
            End If
#End Region
            sError = ""
            ' In "Parc. Plan." the ceiling is the previous plan quantity plus the remaining
            ' quantity, for example 30 + 50 = 80; in other modes it is the remaining quantity.
            ' Answering No keeps the entered quantity.
            If tstSerie.Text = "Parc. Plan." Then
                If CDbl(txtCantidadP.Text) > (CDbl(txtCantidadp_Ant.Text) + CDbl(txtProducir.Text)) Then
                    If MessageBox.Show("La cantidad a programar es mayor a la cantidad requerida, deseas ajustar a la cantidad requerida?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = vbYes Then
                        txtCantidadP.Text = FormatNumber(CDbl(txtProducir.Text) + CDbl(txtCantidadp_Ant.Text), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                    End If
                End If
            Else
                If CDbl(txtProducir.Text) < CDbl(txtCantidadP.Text) Then
                    If MessageBox.Show("La cantidad a programar es mayor a la cantidad requerida, deseas ajustar a la cantidad requerida?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = vbYes Then
                        txtCantidadP.Text = FormatNumber(CDbl(txtProducir.Text), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                    End If
                End If
            End If

            ' Implicit text-to-number conversions; non-numeric text throws and is caught below.
            lBandFinMes = chkNoLaboral.Checked
            iHorasNT = txtpxHora.Text
            iDSemana = txtdSemana.Text
            iSTurnos = txtturnos.Text
            iTurnoE = txtTurnoE.Text
            iTurnoI = txtTurnoI.Text
            iTmuerto = txtTMuerto.Text
            ' Drops the time of day from the start date.
            dtFechaIni = dtpFechaI.Value.ToShortDateString
            iCant = txtCantidadP.Text
            iidgturno = txtIdGTurnos.Text

            ' Only reachable after the adjustment above set the quantity to zero. Calculation
            ' still continues.
            If iCant = 0 Then
                txtCantidadP.SelectAll()
                txtCantidadP.Focus()
            End If

            Dim horast As Integer = 0
            Dim minutost As Double = 0

            ' TCAMBIOM is read as hours.minutes, for example 1.30 gives horast 1 and minutost
            ' 0.30.
            If chkTCambioM.Checked Then
                cboMolde.ValueMember = "TCAMBIOM"
                Dim dPos As Double = Trim(cboMolde.SelectedValue)
                horast = CInt(Fix(dPos))
                minutost = dPos - horast
                cboMolde.ValueMember = "CODIGO_MO"
            End If
            ' The machine's Ftrabajo selects the time source: 4 divides quantity by pieces per
            ' hour, 5 takes txtHTotales as entered, and 1 or less also divides by pieces per hour.
            cboMaquina.ValueMember = "Ftrabajo"
            iTurnos_Max = cboMaquina.SelectedValue
            If iTurnos_Max > 1 Then
                If iTurnos_Max = 4 Then
                    cboMaquina.ValueMember = "Ciclo"
                    ' The Ciclo value read here is replaced on the next line.
                    dTiempoRequerido = cboMaquina.SelectedValue
                    dTiempoRequerido = txtCantidadP.Text / txtpxHora.Text
                    txtHTotales.Enabled = True
                ElseIf iTurnos_Max = 5 Then
                    txtHTotales.Enabled = False
                    dTiempoRequerido = txtHTotales.Text
                End If
            Else
                txtHTotales.Enabled = False
                dTiempoRequerido = iCant / iHorasNT
            End If
            cboMaquina.ValueMember = "CLAVE_MAQ"
            ' Converts decimal hours to hours.minutes: 2.5 h gives 2 + 0.5 × 60 / 100 = 2.30, plus
            ' the changeover minutes. The dead time is added only to dTTotal, which goes to
            ' Verifica_Tiempos; the displayed hours exclude it.
            Dim dHT As Integer = Fix(dTiempoRequerido)
            Dim dMT As Double = ((dTiempoRequerido - dHT) * 60) / 100 + minutost
            Dim dTTotal As Double = dHT + dMT + iTmuerto + horast
            Dim dHNT As Double = dHT + dMT + horast
            Dim iTurnos_Req As Integer = iTurnoI
            txtHTotales.Text = FormatNumber(dHNT, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault)
            Dim sClaveMaq As String = Trim(cboMaquina.SelectedValue)
            ' When the extra shift equals the number of shifts, one day is added to the week.
            If iTurnoE = iSTurnos Then
                iDSemana = iDSemana + 1
            End If
            ' The reply is split on carriage returns. Field 3 is the end date, field 4 the end
            ' shift, and fields 1 and 2 feed the day totals.
            sError = IClsFuncionesTK.Verifica_Tiempos(dtFechaIni, iTurnos_Req, iDSemana, iSTurnos, iTurnoE, iHorasNT, lBandFinMes, iidgturno, sClaveMaq, dTTotal)
            Dim infoTiempos As String() = sError.Split(ControlChars.Cr)
            ' The end date is overwritten only when Ftrabajo is not 1.
            If iTurnos_Max <> 1 Then
                dtpFechaF.Value = CDate(infoTiempos(3))
            End If

            Dim iIdProd01 As Integer
            Dim sClaveM As String
            Dim sClaveM2 As String
            iIdProd01 = CInt(grdPartidas.CurrentRow.Cells("IDPRODU01").Value)

#Region "Cambio de turno pendiente en el primer turno en ventas fuera de hora"

            sClaveM = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m='" & Replace(cboMolde.Text.Trim, "'", "''") & "'", "S")
            sClaveM2 = Replace(cboMaquina.Text.Trim, "'", "''")

            ' Same "3" test as in SeleccionaReg. Those combinations keep the user's end shift and
            ' leave the day fields untouched.
            If ICLSDevuelveDts.DevuelveValor("ftrabajo", "moldes_maquina", "WHERE idprodu01=" & iIdProd01 & " AND cve_molde=" & sClaveM & " AND cve_maq='" & sClaveM2 & "'", "S").Trim <> "3" Then

                txtTurnoF.Text = CInt(infoTiempos(4))
                ' For example, field 1 = 7 with 3 shifts shows 2 days (2.33 truncated), and field
                ' 2 = 7 gives 7 Mod 3 = 1 additional shift.
                iUnidades_Tot = (CDbl(infoTiempos(1))) / iSTurnos
                txtDTotales.Text = FormatNumber(Fix(iUnidades_Tot), 0, TriState.True, TriState.True, TriState.True)
                txtTAdicional.Text = CDbl(infoTiempos(2)) Mod iSTurnos
            End If
#End Region

        Catch ex As Exception
            ' Errors are shown, and any fields already updated keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
