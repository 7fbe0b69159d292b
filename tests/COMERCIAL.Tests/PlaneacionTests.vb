Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Planeación: tiempos de una programación (ClsFuncionesTK.Verifica_Tiempos, como la llama
' FrmPln02.CALCULA_TIEMPOS) contra los días no laborables de la empresa demo del SQL Server
' sustituto, y las reglas de los pedidos agrupados (FRMPLN04).
Public Class PlaneacionTests

    <Fact>
    Public Sub VerificaTiemposSaltaElTurnoNoLaborableDeLaMaquina()
        AbreEmpresaDemo()
        Dim lunes As New Date(2030, 1, 7)
        ClsFuncionesTK.ConsultaParametros("DELETE FROM dias_no_laborales WHERE maquina=@p0", "MQPLN")
        ClsFuncionesTK.ConsultaParametros("INSERT INTO dias_no_laborales (fecha, turno, concepto, maquina, idtblconce, idtblturno) VALUES (@p0, 1, 'Mantenimiento', @p1, 0, 0)", lunes, "MQPLN")

        ' 5 días de 3 turnos (8 horas cada uno); 16 horas de trabajo desde el lunes, turno 1.
        Dim partes As String() = New ClsFuncionesTK().Verifica_Tiempos(lunes, 1, 5, 3, 0, 100, False, 0, "MQPLN", 16).Split(Chr(13))
        Assert.Equal(lunes.ToShortDateString, partes(0))
        Assert.Equal("2", partes(1))
        Assert.Equal(lunes.ToShortDateString, partes(3))
        Assert.Equal("3", partes(4))

        ' Otra máquina no tiene el paro: termina un turno antes.
        partes = New ClsFuncionesTK().Verifica_Tiempos(lunes, 1, 5, 3, 0, 100, False, 0, "OTRA", 16).Split(Chr(13))
        Assert.Equal("2", partes(4))
    End Sub

    <Fact>
    Public Sub PedidoAgrupadoNoAceptaPartidasConFechaMayorALaDeEntrega()
        Using frm As New FRMPLN04
            Dim dtp As DateTimePicker = CType(Campo(frm, "dtpFechaEnt"), DateTimePicker)
            Dim grid As DataGridView = CType(Campo(frm, "dgvDetallesNP"), DataGridView)
            dtp.Value = New Date(2030, 1, 10)
            grid.Columns.Add(New CalendarColumn())
            grid.Rows.Add("1", "10", "P1", "Producto", "5", "Cliente", New Date(2030, 1, 10))
            Assert.True(CBool(Llama(frm, "ValidaFechasGrid")))
            grid.Rows.Add("1", "11", "P2", "Producto", "5", "Cliente", New Date(2030, 1, 11))
            Assert.False(CBool(Llama(frm, "ValidaFechasGrid")))
        End Using
    End Sub

    <Fact>
    Public Sub ReagruparSeparaLasPartidasQueEntranDeLasQueSalen()
        Using frm As New FRMPLN04
            Dim antes = CType(Campo(frm, "PedidosAgrupados"), List(Of agrupaPedido))
            Dim despues = CType(Campo(frm, "PedidosAgrupadosActualizados"), List(Of agrupaPedido))
            antes.Add(New agrupaPedido With {.idMovimientoOrigen = "10"})
            antes.Add(New agrupaPedido With {.idMovimientoOrigen = "11"})
            despues.Add(New agrupaPedido With {.idMovimientoOrigen = "11"})
            despues.Add(New agrupaPedido With {.idMovimientoOrigen = "12"})
            Assert.Equal(New List(Of String) From {"12"}, CType(Llama(frm, "partidasParaAgregar"), List(Of String)))
            Assert.Equal(New List(Of String) From {"10"}, CType(Llama(frm, "partidasParaEliminar"), List(Of String)))
        End Using
    End Sub
End Class
