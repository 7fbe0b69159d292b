Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    'turnos extra al limpiar la maquina/molde
    Private Const TE As String = "0"

    Private Enum EnumTipoMsg As Short
        Informacion = 0
        LimpiaMsg = 0
    End Enum

    Private Class ModConstantes
        Enum EnumBaseDatos As Byte
            BD_COMPAC = 0
        End Enum
        Enum EnumLimpiar As Byte
            NoLimpiar = 0
            Limpiar = 1
        End Enum
    End Class

    'derechos del usuario en esta pantalla ("0" = solo lectura)
    Private Class Permisos
        Public Shared iEscritura As String = "1"
    End Class

    Private Class FileUtilPln
        'deja solo los digitos de la serie ("S-01" -> "01"); vacia = "0"
        Public Shared Function Eliminabits(ByVal serie As String) As String
            Dim digitos As String = New String(serie.Where(Function(c) Char.IsDigit(c)).ToArray)
            Return If(digitos = "", "0", digitos)
        End Function
    End Class

    'limpia los grids auxiliares (reporte y tiempos muertos) al cambiar de orden
    Private Sub limpiaGridArr()
        dgvRpt.DataSource = Nothing
        dgvRpt.Rows.Clear()
        dgvTiemposMuertos.DataSource = Nothing
        dgvTiemposMuertos.Rows.Clear()
    End Sub

    'guarda en planea_produccion la maquina, molde, fechas, turnos y horas de la partida actual
    Private Sub GuardaPlaneacion()
        Try
            If grdPartidas.CurrentRow Is Nothing Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione una partida", 1)
                Exit Sub
            End If
            If txtMaquina.Text.Trim = "" Or txtMolde.Text.Trim = "" Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Debe asignar máquina y molde", 1)
                Exit Sub
            End If
            Dim ident As Integer = CInt(grdPartidas.CurrentRow.Cells("IDENT").Value)
            ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET maquina=@p0, molde=@p1, finicial=@p2, tinicial=@p3, ffinal=@p4, tfinal=@p5, durhoras=@p6, tmuerto=@p7, totalprod=@p8 WHERE ident=@p9",
                                              txtMaquina.Text.Trim, txtMolde.Text.Trim, dtpFechaI.Value.Date, CInt(Val(txtTurnoI.Text)), dtpFechaF.Value.Date, CInt(Val(txtTurnoF.Text)),
                                              Val(txtHTotales.Text.Replace(",", "")), Val(txtTMuerto.Text.Replace(",", "")), Val(txtCantidadP.Text.Replace(",", "")), ident)
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Se guardó la planeación de la partida", 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
