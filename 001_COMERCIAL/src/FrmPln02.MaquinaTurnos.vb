' Drives the machine and shift part of the planning form. Choosing a mold clears the machine
' fields, then loads into dttMaquinasNomb the active machines linked to that mold and to the
' product of the current grid row. Choosing a machine fills its shift group and pieces per hour,
' and resets the totals. The day, shift and quantity boxes are checked when they lose focus, and
' most of them then call CALCULA_TIEMPOS. The combos' ValueMember is switched before each read, so
' a mold must be picked before a machine, and grdPartidas needs a current row.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.ServiceModel
Imports System.Math
Imports System.Security.Cryptography
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

#Region "COntroles adicionales"

    ''' <summary>
    ''' Clearing the machine fields first keeps a machine chosen for the previous mold from staying
    ''' on screen while DatosMaquina rebinds the machine list.
    ''' </summary>
    Private Sub cboMolde_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboMolde.SelectionChangeCommitted
        Try

            cboMaquina.Text = ""
            txtMaquina.Text = ""


            ' SelectedValue follows ValueMember, so this switch reads the mold-name column of the
            ' same selected row. DatosMaquina switches it again right after.
            cboMolde.ValueMember = "NOMBRE_MO"
            txtMolde.Text = Trim(cboMolde.SelectedValue)

            DatosMaquina()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cboMaquina_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboMaquina.SelectionChangeCommitted
        'SELECCIONAR UNA MAQUINA Y SE LLENARAN LOS DATOS DEL PRODUCTO,MOLDE Y MAQUINA FILTRANDO JUNTO CON LA ORDEN SELECCIONADA

        Selecciona_Maquina()

    End Sub


#End Region

#Region "Llenar Cbo"
    ''' <summary>
    ''' Lists the active machines linked to both the selected mold and the current grid row's
    ''' product, and binds them to cboMaquina. With no current grid row, reading IDPRODU01 throws
    ''' and only the message is shown.
    ''' </summary>
    Private Sub DatosMaquina()
        Try

            Dim iMolde As Integer
            Dim iProducto As Integer

            cboMolde.ValueMember = "ID_MOLDE"
            iMolde = cboMolde.SelectedValue

            ' This leaves cboMolde on CODIGO_MO when the method ends. iProducto comes from the
            ' grid, not from the combo.
            cboMolde.ValueMember = "CODIGO_MO"
            iProducto = grdPartidas.CurrentRow.Cells("IDPRODU01").Value

            ' Set before binding so the new list reports the machine key. Selecciona_Maquina reads
            ' both CLAVE_MAQ and NOMBRE_MAQ from this table.
            cboMaquina.ValueMember = "CLAVE_MAQ"
            ' The branches differ in how a true flag is written (.T. versus 1) and in trimming.
            ' The other branch also drops machines whose estado is 1.
            If sTipoSistema = "AdminPAQ" Then
                dttMaquinasNomb = ICLSDevuelveDts.DevuelveDTS("DISTINC MA.CLAVE AS CLAVE_MAQ,ALLTRIM(MA.NOMBRE) AS NOMBRE_MAQ, MQ.L_ENSAMBLE, MQ.CICLO, MQ.FTRABAJO",
                                                            "MAQUINAS MA INNER JOIN MOLDES_MAQUINA MQ ON MQ.CVE_MAQ=MA.CLAVE",
                                                            " WHERE  MQ.ACTIVA = .T. AND MQ.CVE_MOLDE=" & iMolde & " AND IDPRODU01=" & iProducto & "ORDER BY CLAVE ASC").Tables(0)
            Else
                dttMaquinasNomb = ICLSDevuelveDts.DevuelveDTS("distinct MA.CLAVE AS CLAVE_MAQ,MA.NOMBRE AS NOMBRE_MAQ, MQ.L_ENSAMBLE, MQ.CICLO, MQ.FTRABAJO",
                                                          "MAQUINAS MA INNER JOIN MOLDES_MAQUINA MQ ON MQ.CVE_MAQ=MA.CLAVE",
                                                          " WHERE  MQ.ACTIVA = 1 AND MQ.CVE_MOLDE=" & iMolde & " AND IDPRODU01=" & iProducto & " and ma.estado <> 1 ORDER BY CLAVE ASC").Tables(0)
            End If

            cboMaquina.DataSource = dttMaquinasNomb


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

#Region "Seleccion de Elementos"
    ''' <summary>
    ''' Fills the shift-group and pieces-per-hour fields for the chosen machine, then resets the day
    ''' and shift totals. It stops early when the machine has no group or no product/mold/machine
    ''' rate.
    ''' </summary>
    Private Sub Selecciona_Maquina()
        Try

            Dim iPedidoPart As Integer
            iPedidoPart = grdPartidas.CurrentRow.Cells("IDPRODU01").Value

            Dim sMolde As Integer, sMaquina As String

            cboMolde.ValueMember = "ID_MOLDE"
            sMolde = cboMolde.SelectedValue

            ' Two switches read the name and the key from the same selected machine row.
            ' cboMaquina is left on CLAVE_MAQ, the value DatosMaquina bound it with.
            cboMaquina.ValueMember = "NOMBRE_MAQ"
            txtMaquina.Text = Trim(cboMaquina.SelectedValue)
            cboMaquina.ValueMember = "CLAVE_MAQ"
            sMaquina = Trim(cboMaquina.SelectedValue)

            ' recuperamos Grupo de turno para mostrar el ciclos
            Dim ddtsG As DataTable
            ddtsG = ICLSDevuelveDts.DevuelveDTS("TT.NOMBREGRUP, TT.DIACOMPLET, TT.TURNODIARI, TT.DIAADI, TT.TURNOADI, TT.IDTURNO", "TBLTURNOS TT INNER JOIN GRUPOS GP ON TT.IDTURNO=GP.IDTURNO",
                                                " WHERE GP.MAQUINA='" & sMaquina & "'").Tables(0)
            If ddtsG.Rows.Count >= 1 Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "")
                ' If the machine belongs to more than one group, each row overwrites the fields,
                ' so the last row read wins.
                For Each row In ddtsG.Rows
                    txtdSemana.Text = row.Item("DIACOMPLET")
                    txtturnos.Text = row.Item("TURNODIARI")
                    txtTurnoE.Text = row.Item("TURNOADI")
                    txtDiaAdicional.Text = row.Item("DIAADI")
                    txtGturnos.Text = row.Item("NOMBREGRUP")
                    txtIdGTurnos.Text = row.Item("IDTURNO")
                Next
            Else
                ' Without a group, the time fields are cleared and the rate is not looked up.
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El Centro de trabajo no tiene asociado un Ciclo en el catalogo de Grupos")
                LimpiaTiempos()
                Exit Sub
            End If
            'OBTIENE EL PXH DE LA MAQUINA, SI EL PXH ES NULL ENTONCES NO CALCULARA EL TIEMPO TOTAL DE PRODUCCION
            Dim PhTotales As String = ICLSDevuelveDts.DevuelveValor("P_hora", "MOLDES_MAQUINA", " WHERE IDPRODU01=" & iPedidoPart & " AND CVE_MOLDE=" & sMolde & " AND CVE_MAQ='" & sMaquina & "'", "S")
            ' Both an empty string and the text NULL count as no rate. In that case txtpxHora
            ' keeps its previous value and the totals are not reset.
            If PhTotales = "" Or PhTotales = "NULL" Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No se ha creado la relación Producto/Molde/Maquina ...")
                Exit Sub
            Else
                txtpxHora.Text = CDbl(PhTotales)
            End If
            '*************************************************************************

            '*****LIMPIA TOTALES DE LA MAQUINA
            txtDTotales.Text = "0"                     'DIAS NECESARIOS
            ' Totals restart at zero days with shifts 1 to 1. The quantity box is enabled only
            ' after a rate was found.
            txtTurnoI.Text = "1"                       'TURNO INICIAL
            txtTurnoF.Text = "1"                       'TURNO FINAL
            txtCantidadP.Enabled = 1
            Exit Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Llenar Cbo2"

#End Region

#Region "Numeros Enteros"
    Private Sub txtdSemana_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdSemana.KeyPress
        ICLSLlenaControl.Enteros(e, txtdSemana, 1)
    End Sub
    Private Sub txtTurnoE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTurnoE.KeyPress
        ICLSLlenaControl.Enteros(e, txtTurnoE, 2)
    End Sub
    Private Sub txtTurnoI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTurnoI.KeyPress
        ICLSLlenaControl.Enteros(e, txtTurnoI, 7)
    End Sub
    Private Sub txtHTotales_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHTotales.KeyPress
        ICLSLlenaControl.Enteros(e, txtHTotales, 5)
    End Sub
#End Region

#Region "Al salir del control"
    ''' <summary>
    ''' Empty or 0 becomes 1, and values above 7 get a warning, with focus returned to the box.
    ''' Non-numeric text makes the numeric comparison throw, because this handler has no Try.
    ''' </summary>
    Private Sub txtdSemana_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdSemana.LostFocus
        If txtdSemana.Text = "" Or txtdSemana.Text = "0" Then
            txtdSemana.Text = "1"
        End If

        If txtdSemana.Text < 0 Or txtdSemana.Text > 7 Then
            MessageBox.Show("Los días de la semana no pueden ser menor de 1 ni mayor a 7...", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtdSemana.SelectAll()
            txtdSemana.Focus()
            Exit Sub
        End If

        ' The extra-shift box is usable only for a seven-day week, where it starts at 1. For fewer
        ' days it is disabled but keeps its text.
        If txtdSemana.Text = 7 Then
            txtTurnoE.Text = 1
            txtTurnoE.Enabled = 1
        Else
            txtTurnoE.Enabled = 0
        End If
    End Sub
    Private Sub txtTurnoE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTurnoE.LostFocus
        If txtTurnoE.Text = "" Then
            ' An empty value defaults to one less than the daily count. For example, 3 daily
            ' cycles give 2.
            txtTurnoE.Text = CDbl(txtturnos.Text) - 1
        Else
            ' This reads as (txtTurnoE < txtturnos) = 0, so it fires when the value is not below
            ' the daily count, and the value is then replaced with that count.
            If txtTurnoE.Text < txtturnos.Text = 0 Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El Ciclo Inicial no puede ser mayor a los Ciclos diarios...")
                txtTurnoE.Text = txtturnos.Text
            End If
        End If
    End Sub
    Private Sub txtHTotales_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHTotales.LostFocus
        CALCULA_TIEMPOS()
    End Sub
    Private Sub txtTurnoI_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTurnoI.LostFocus
        'SUSTITUCIONES: Valida si ya esta seleccionada la orden para trabajar NO UTILICE LO SIGUIENTE

        If SelOrden() > 0 Then Exit Sub

        ' An empty or 0 start cycle becomes 1. Anything above the daily count is then capped to
        ' it, so 5 with 3 daily cycles becomes 3.
        If txtTurnoI.Text = "" Or txtTurnoI.Text = "0" Then
            txtTurnoI.Text = "1"
        End If

        'VALIDA QUE EL TURNO INICIAL NO SEA MAYOR AL CICLO DIARIO
        If txtTurnoI.Text > CDbl(txtturnos.Text) Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El Ciclo Inicial no puede ser mayor a los Ciclo diarios...")
            txtTurnoI.Text = txtturnos.Text
        End If

        'VALIDACIONES PARA TERMINAR EL TURNO INICIAL
        If txtTurnoE.Text > 1 Then
            Dim iDiaSem As Short
            ' Weekday counts Sunday as 1 by default, so 5 days gives 6, which matches a Friday
            ' start date. Only on that weekday is the start cycle limited to the extra-shift
            ' value.
            iDiaSem = txtdSemana.Text + 1

            If Weekday(dtpFechaI.Value) = iDiaSem Then

                If txtTurnoI.Text > txtTurnoE.Text Then
                    ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El Ciclo Inicial se encuentra fuera del rango permitido...")
                    txtTurnoI.Text = 1
                End If

            End If
        End If


        '*******************************************************************************
        CALCULA_TIEMPOS()
    End Sub
    Private Sub dtpFechaI_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaI.LostFocus
    End Sub

#End Region

#Region "Numeros"
    Private Sub txtCantidadP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidadP.KeyPress
        ICLSLlenaControl.numeros(e, txtCantidadP, 6, 9)
    End Sub

#End Region

#Region "Limpiar Todo"

#End Region


#Region "Al salir de controles"
    ''' <summary>
    ''' An empty box becomes 0 so CALCULA_TIEMPOS gets a number. The recalculation sees the
    ''' unformatted text, and only afterwards is the value formatted with iDecimalesUnidades
    ''' decimals and digit grouping. For example, 1500 with 2 decimals shows as 1,500.00 under comma
    ''' grouping.
    ''' </summary>
    Private Sub txtCantidadP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidadP.LostFocus
        If txtCantidadP.Text = "" Then
            txtCantidadP.Text = "0"
        End If
        CALCULA_TIEMPOS()
        txtCantidadP.Text = FormatNumber(txtCantidadP.Text, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
    End Sub

#End Region

#Region "Botones"
    ''' <summary>
    ''' GuardaPlaneacion runs between the two assignments, and the button is disabled once it
    ''' returns. An exception from it is not caught here.
    ''' </summary>
    Private Sub tstPlanear_Click(sender As Object, e As EventArgs) Handles tstPlanear.Click

        tstPlanear.Enabled = True
        'PLANEA LA MAQUINA SELECCIONADA SEMANALMENTE Y DIARIAMENTE
        GuardaPlaneacion()
        tstPlanear.Enabled = False
    End Sub

#End Region

End Class
