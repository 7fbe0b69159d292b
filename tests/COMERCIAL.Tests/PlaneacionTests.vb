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

    ' Una orden de producción OP (documento, movimiento y renglón padre del plan) sobre PT001.
    Private Shared Function SiembraOrden(folio As Integer) As Integer
        BorraOrden(folio)
        Sql("INSERT INTO transacciodocto (concep, folio, fecha, sistemorig) VALUES ('OP', @p0, '15/01/2030', 'LORLEREL')", folio)
        Dim iddocto As Integer = CInt(Sql("SELECT iddocto FROM transacciodocto WHERE concep='OP' AND folio=@p0", folio)(0)(0))
        Sql("INSERT INTO transacciomovi (iddocto, consec, unidades, codprod, idprod) VALUES (@p0, 1, 5, 'PT001', 1)", iddocto)
        Dim idmovi As Integer = CInt(Sql("SELECT idmovi FROM transacciomovi WHERE iddocto=@p0", iddocto)(0)(0))
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, unidad, cantidad, reservado, salida_act, ent_prod, cidmovim01, orden, folio, seriedoc, tipodoc, cnombrep01, proceso, bactiva, bcierrecos, bestatus) " &
            "VALUES ('0', 'PT001', 1, 1, '1', 5, 0, 0, 2, @p0, @p1, '', '', 'OP', 'PRODUCTO TERMINADO UNO', '', 0, 0, 0)", idmovi, folio)
        Return CInt(Sql("SELECT ident FROM planea_produccion WHERE orden=@p0 AND tipodoc='OP'", folio)(0)(0))
    End Function

    Private Shared Sub BorraOrden(folio As Integer)
        Sql("DELETE FROM planea_produccion WHERE orden=@p0 AND tipodoc='OP'", folio)
        Sql("DELETE FROM transacciomovi WHERE iddocto IN (SELECT iddocto FROM transacciodocto WHERE concep='OP' AND folio=@p0)", folio)
        Sql("DELETE FROM transacciodocto WHERE concep='OP' AND folio=@p0", folio)
    End Sub

    ' Corre una prueba con la cultura del programa (fechas dd/MM/yyyy en transacciodocto.fecha).
    Private Shared Sub EnCulturaMx(prueba As Action)
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            prueba()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ' Trabajo: Reporte de estatus (FrmRpEst02), selección libre de una orden, Generar.
    <Fact>
    Public Sub ReporteDeEstatusListaLaOrdenAbierta()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9101)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRpEst02
            Llama(frm, "FrmRpEst02_Load", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Dim fila As DataGridViewRow = fuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = ident)
            Assert.Equal("9101->OP", fila.Cells(0).Value.ToString)
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add(fila.Cells(0).Value, ident)
            Llama(frm, "rdbLibre_Click", frm, EventArgs.Empty)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim reporte As DataGridView = CType(Campo(frm, "dgvReporte"), DataGridView)
            Assert.Equal(1, reporte.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("01/15/2030", reporte.Rows(0).Cells(1).Value)
            Assert.Equal("Abierta", reporte.Rows(0).Cells(6).Value)
            Assert.Equal("Activa", reporte.Rows(0).Cells(7).Value)
        End Using
                    End Sub)
        BorraOrden(9101)
    End Sub

    ' Trabajo: Validación de movimientos (FrmUti01), selección libre: sin entradas del SDK ligadas
    ' (tblplaneamov) lo producido de la orden vuelve a 0.
    <Fact>
    Public Sub ValidacionDeMovimientosRecalculaLoProducido()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9102)
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmUti01
            Llama(frm, "FrmUti01_Load", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9102->OP")
            CType(Campo(frm, "rdbLibre"), RadioButton).Checked = True
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add("9102->OP", ident)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
        End Using
        Assert.Equal({"El proceso terminó de forma satisfactoria"}, avisos)
        Assert.Equal(0D, CDec(Sql("SELECT ent_prod FROM planea_produccion WHERE ident=@p0", ident)(0)(0)))
        BorraOrden(9102)
    End Sub

    ' Trabajo: explosión masiva de órdenes (FrmRptPnl01), selección libre de una orden liberada
    ' (seguimiento.estado 21): el consolidado suma lo pedido del producto y lo que falta surtir.
    <Fact>
    Public Sub ExplosionMasivaConsolidaLaOrden()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9103)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND tipodoc='OP'", 9103)
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (@p0, 21, 'OP', '')", 9103)
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRptPnl01
            CType(Campo(frm, "chkActiva"), CheckBox).Checked = True
            Llama(frm, "FrmRptPnl01_Load", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9103->OP")
            CType(Campo(frm, "rdbLibre"), RadioButton).Checked = True
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add("9103->OP", ident)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim consolidado As DataTable = CType(CType(Campo(frm, "dgvConsolidado"), DataGridView).DataSource, DataTable)
            Dim renglon As DataRow = consolidado.Rows.Cast(Of DataRow).Single()
            Assert.Equal("PT001", renglon(0).ToString.Trim)
            Assert.Equal(5D, CDec(renglon(3)))
            Assert.Equal(5D, CDec(renglon(4)))   ' neto_req = cantidad - salida_act
        End Using
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND tipodoc='OP'", 9103)
        BorraOrden(9103)
    End Sub

    ' Trabajo: avance de órdenes de producción (FrmGen28), Buscar y Aceptar con selección libre:
    ' 2 entregadas de 5 dan 40 %.
    <Fact>
    Public Sub AvanceDeOrdenMuestraElPorcentajeEntregado()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9104)
        Sql("DELETE FROM procesos WHERE clave=@p0", "PLN28")
        Sql("INSERT INTO procesos (clave, nombre) VALUES (@p0, 'Ensamble')", "PLN28")
        Sql("UPDATE planea_produccion SET proceso=@p0 WHERE ident=@p1", "PLN28", ident)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
        Using t As Timer = CierraAvisos(avisos), frm As New FrmGen28
            Llama(frm, "FrmGen28_Load", frm, EventArgs.Empty)
            Llama(frm, "TsbBuscar_Click", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9104->OP")
            Llama(frm, "rdbLibre_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add("9104->OP", ident.ToString)
            Llama(frm, "TsbAceptarMovEnl_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim datos As DataTable = CType(Campo(frm, "DtsReportes"), DataSet).Tables("Data")
            Dim renglon As DataRow = datos.Rows.Cast(Of DataRow).Single()
            Assert.Equal("PT001", renglon(0).ToString)
            Assert.Equal("40% de 5", renglon(4).ToString)
        End Using
                    End Sub)
        Sql("DELETE FROM procesos WHERE clave=@p0", "PLN28")
        BorraOrden(9104)
    End Sub
End Class
