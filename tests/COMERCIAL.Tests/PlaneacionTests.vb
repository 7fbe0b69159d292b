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

    ' ClsFuncionesTK.Act_Fechas: un componente sin revisar ("NO") se recalcula y luego se revisa contra
    ' su padre y sus hijos en planea_produccion. Su padre empezó el día anterior; sin hijos que
    ' empiecen a tiempo avisa, y el No del usuario (el aviso se cierra) deja la bandera en 4.
    <Fact>
    Public Sub ActFechasRevisaElComponenteSinRevisar()
        AbreEmpresaDemo()
        Dim lunes As New Date(2030, 1, 7)
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9511)
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, serie, finicial) VALUES (@p0, '', 'OP', '', '0', 'PT001', 1, 1, '1', @p1)", 9511, lunes.AddDays(-1))
        Dim orden As New DataTable
        For Each c In {"Padre", "Codigo", "Folio", "CCodigoP01", "RevisadoT", "Maquina"}
            orden.Columns.Add(c, GetType(String))
        Next
        For Each c In {"Orden", "Serie", "Turno_Ini", "Dias", "Turnos", "Turno_ex", "IdTurno", "Turno_Fin"}
            orden.Columns.Add(c, GetType(Integer))
        Next
        orden.Columns.Add("Fecha_Ini", GetType(Date)) : orden.Columns.Add("Fecha_Fin", GetType(Date))
        orden.Columns.Add("DurHoras", GetType(Double)) : orden.Columns.Add("Horas_ext", GetType(Double))
        orden.Columns.Add("BNoLaboral", GetType(Boolean))
        Dim r As DataRow = orden.Rows.Add("PT001", "MP001", "", "MP001", "NO", "", 9511, 1, 1, 5, 3, 0, 0, 1)
        r("Fecha_Ini") = lunes : r("DurHoras") = 0 : r("Horas_ext") = 0 : r("BNoLaboral") = False
        Dim avisos As New List(Of String), bandera As Byte = 0
        Using CierraAvisos(avisos)
            Call New ClsFuncionesTK().Act_Fechas(bandera, orden)
        End Using
        Assert.Equal("SI", r("RevisadoT"))
        Assert.True(avisos.Count = 1 AndAlso avisos(0).Contains("La fecha del hijo del Componente MP001"), String.Join(" | ", avisos))
        Assert.Equal(4, CInt(bandera))
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9511)
    End Sub

    ' Trabajo: Planeación (FrmPln02) carga las órdenes al abrir (cargarDatos, en segundo plano). La forma
    ' no se arma aquí (runtime de protección): se corre la carga sobre una instancia sin diseño. Una
    ' orden con folio X (sin seguimiento) se agrega a la lista; su ASIGNA_T 'FALSE' no cabía en la
    ' columna numérica y la carga paraba en un aviso.
    <Fact>
    Public Sub PlaneacionCargaLaOrdenConFolioX()
        AbreEmpresaDemo()
        BorraOrdenX()
        Sql("INSERT INTO procesos (clave, nombre) VALUES ('P9581', 'PROCESO 9581')")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, proceso, estado, cantidad, bcierrecos) " &
            "VALUES (9581, 'X01', 'OP', '', '0', 'PT001', 1, 1, 'P9581', 0, 2.5, 0)")
        Try
            Dim frm As FrmPln02 = SinDiseno(Of FrmPln02)()
            Asigna(frm, "ICLSDevuelveDts", New CLSdevuelveDts)
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            Asigna(frm, "sIdConcep", "2")
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "cargarDatos")
            End Using
            Assert.Empty(avisos)
            Dim fila As DataRow = CType(Campo(frm, "dttPlaneaProd"), DataTable).Rows.Cast(Of DataRow).Single(Function(r) CInt(r("ORDEN")) = 9581)
            Assert.Equal("X01", Trim(fila("FOLIO")))
            Assert.Equal(0, CInt(fila("ASIGNA_T")))
        Finally
            BorraOrdenX()
        End Try
    End Sub

    Private Shared Sub BorraOrdenX()
        Sql("DELETE FROM planea_produccion WHERE orden=9581 AND folio='X01'")
        Sql("DELETE FROM procesos WHERE clave='P9581'")
    End Sub

    ' Trabajo: Planeación, Tiempo Extra (FrmPln02; panel de tiempos abierto para tiempo extra, tipo 2),
    ' sobre una instancia sin diseño. Guardar 1.5 horas deja en la lista y en el total el tiempo extra
    ' de la orden, no su tiempo muerto (4 horas).
    <Fact>
    Public Sub TiempoExtraGuardadoSeQuedaEnLaLista()
        AbreEmpresaDemo()
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        BorraTiempos()
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (9582, 'PNOP', 'Paro 9582', 70), (9583, 'PNOP', 'Extra 9583', 72)")
        Sql("INSERT INTO tiempome (identpp, tipo, fecha, horas, identtc) VALUES (9582, 1, '2030-01-07', 4, 9582)")
        Try
            Dim frm As FrmPln02 = SinDiseno(Of FrmPln02)()
            Asigna(frm, "ICLSDevuelveDts", New CLSdevuelveDts)
            Asigna(frm, "IClsManttoTablas", New ClsManttoTablas)
            Asigna(frm, "bTiempoME", CByte(2))
            frm.grdPartidas = New DataGridView
            frm.grdPartidas.Columns.Add("IDENT", "IDENT")
            frm.grdPartidas.Rows.Add(New Object() {9582})
            frm.grdPartidas.CurrentCell = frm.grdPartidas(0, 0)
            frm.dgvTiemposMuertos = New DataGridView
            frm.dtpTiempoME = New DateTimePicker With {.Value = New Date(2030, 1, 8)}
            frm.cboTiempoMuerto = New ComboBox With {.BindingContext = New BindingContext, .ValueMember = "ident",
                .DataSource = Sql("SELECT descrip, ident FROM tblconceptostk WHERE ident=9583 AND ctipodoc=72")}
            frm.txtTiempoME = New TextBox With {.Text = "1.5"}
            frm.txtTotalTME = New TextBox
            Llama(frm, "tstGuardar_Click", Nothing, EventArgs.Empty)
            Dim lista As DataTable = CType(frm.dgvTiemposMuertos.DataSource, DataTable)
            Assert.Equal(1.5D, CDec(lista.Rows.Cast(Of DataRow).Single()("Horas")))
            Assert.Equal("1.50", frm.txtTotalTME.Text)
        Finally
            BorraTiempos()
        End Try
    End Sub

    Private Shared Sub BorraTiempos()
        Sql("DELETE FROM tiempome WHERE identpp=9582")
        Sql("DELETE FROM tblconceptostk WHERE ident IN (9582, 9583) AND ctipodoc IN (70, 72)")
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


    ' Trabajo: Reporte de estatus (FrmRpEst02), selección libre de una orden, Generar; luego el rango
    ' 9101R01->OP a 9105R01->OP (folio con la letra R de la empresa) lista las dos órdenes.
    <Fact>
    Public Sub ReporteDeEstatusListaLaOrdenAbierta()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9101)
        SiembraOrden(9105)
        Sql("UPDATE planea_produccion SET folio='R01' WHERE orden IN (9101, 9105)")
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRpEst02
            Llama(frm, "FrmRpEst02_Load", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Dim fila As DataGridViewRow = fuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = ident)
            Assert.Equal("9101R01->OP", fila.Cells(0).Value.ToString)
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add(fila.Cells(0).Value, ident)
            Llama(frm, "rdbLibre_Click", frm, EventArgs.Empty)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim reporte As DataGridView = CType(Campo(frm, "dgvReporte"), DataGridView)
            Assert.Equal(1, reporte.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal(New Date(2030, 1, 15), reporte.Rows(0).Cells(1).Value)
            Assert.Equal("Abierta", reporte.Rows(0).Cells(6).Value)
            Assert.Equal("Activa", reporte.Rows(0).Cells(7).Value)
            CType(Campo(frm, "rdbFolio"), RadioButton).Checked = True
            CType(Campo(frm, "txtOrdInicio"), TextBox).Text = "9101R01->OP"
            CType(Campo(frm, "txtOrdFin"), TextBox).Text = "9105R01->OP"
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Assert.Equal(2, reporte.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
                    End Sub)
        BorraOrden(9101)
        BorraOrden(9105)
    End Sub

    ' Trabajo: Validación de movimientos (FrmUti01), selección libre: sin entradas del SDK ligadas
    ' (tblplaneamov) lo producido de la orden vuelve a 0; la lista recargada sigue sin la orden 9106,
    ' cerrada por recosteo, y el rango de fechas de las dos órdenes no la toca (sus 2 producidas quedan).
    <Fact>
    Public Sub ValidacionDeMovimientosRecalculaLoProducido()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9102)
        Sql("UPDATE planea_produccion SET bcierrecos=1 WHERE ident=@p0", SiembraOrden(9106))
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmUti01
            Llama(frm, "FrmUti01_Load", frm, EventArgs.Empty)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9102->OP")
            CType(Campo(frm, "rdbLibre"), RadioButton).Checked = True
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add("9102->OP", ident)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9102->OP")
            Assert.DoesNotContain(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9106->OP")
            CType(Campo(frm, "dtpFechaI"), DateTimePicker).Value = New Date(2030, 1, 15)
            Llama(frm, "rdbFecha_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "dtpFechaF"), DateTimePicker).Value = New Date(2030, 1, 15)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
        End Using
        Assert.Equal({"El proceso terminó de forma satisfactoria", "El proceso terminó de forma satisfactoria"}, avisos)
        Assert.Equal(0D, CDec(Sql("SELECT ent_prod FROM planea_produccion WHERE ident=@p0", ident)(0)(0)))
        Assert.Equal(2D, CDec(Sql("SELECT ent_prod FROM planea_produccion WHERE orden=@p0", 9106)(0)(0)))
        BorraOrden(9102)
        BorraOrden(9106)
    End Sub

    ' Trabajo: explosión masiva de órdenes (FrmRptPnl01), selección libre de una orden liberada
    ' (seguimiento.estado 21): el consolidado suma lo pedido del producto y lo que falta surtir. Con la
    ' orden 9103R01->OP (letra R de la empresa) como Desde, la lista Hasta empieza en ella.
    <Fact>
    Public Sub ExplosionMasivaConsolidaLaOrden()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9103)
        Sql("UPDATE planea_produccion SET folio='R01' WHERE ident=@p0", ident)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND tipodoc='OP'", 9103)
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (@p0, 21, 'OP', '')", 9103)
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRptPnl01
            CType(Campo(frm, "chkActiva"), CheckBox).Checked = True
            Llama(frm, "FrmRptPnl01_Load", frm, EventArgs.Empty)
            Dim desde As ComboBox = CType(Campo(frm, "cmbFolioInicio"), ComboBox)
            desde.SelectedIndex = desde.FindStringExact("9103R01->OP")
            Assert.Equal("9103R01->OP", CType(Campo(frm, "cmbFolioFin"), ComboBox).Text)
            Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
            Assert.Contains(fuente.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "9103R01->OP")
            CType(Campo(frm, "rdbLibre"), RadioButton).Checked = True
            CType(Campo(frm, "dgvDestino"), DataGridView).Rows.Add("9103R01->OP", ident)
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
    ' 320.3 entregadas de 800.75 dan 40 %, con la cantidad en los decimales de la empresa.
    <Fact>
    Public Sub AvanceDeOrdenMuestraElPorcentajeEntregado()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden(9104)
        Sql("UPDATE planea_produccion SET cantidad=800.75, ent_prod=320.3 WHERE ident=@p0", ident)
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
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
            Assert.Equal({"9104->OP", "PT001", "40% de 800.75", "ABIERTA/ACTIVA"}, {renglon("ordpro"), renglon("codigo"), renglon("avance"), renglon("estatus")})
            ' La leyenda junto al rojo (Panel3, más de 100 %) dice "mayor"; junto al verde (Panel1, 100 %), "igual".
            Assert.Equal({"mayor", "igual"}, {"Label1", "Label3"}.Select(Function(l) CType(Campo(frm, l), Label).Text.Split(" "c)(5)).ToArray)
        End Using
                    End Sub)
        Sql("DELETE FROM procesos WHERE clave=@p0", "PLN28")
        BorraOrden(9104)
    End Sub

    ' Trabajo: orden de producción hecha a mano (FrmPln06): Nuevo, PT001 por 10 en el almacén 1 (búsquedas F3),
    ' división en 3 partidas iguales (Calcular, Aceptar), Guardar; la forma la vuelve a desplegar y Salir la cierra.
    <Fact>
    Public Sub OrdenDeProduccionManualDivididaSeGuarda()
        AbreEmpresaDemo()
        BorraOrden(9500)
        Sql("DELETE FROM seguimiento WHERE cfolio=9500 AND tipodoc='OP'")
        Sql("DELETE FROM seguimientolog WHERE cfolio=9500 AND tipodoc='OP'")
        Dim diasCapacidad As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=14").Rows.Count = 0
        If diasCapacidad Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (14, 3, 'Dias de capacidad', 0, 101)")
        Dim valida44 As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102").Rows.Count = 0
        If valida44 Then Sql("INSERT INTO tblconfiguraciontk (ident, ctipodoc, validar, valor) VALUES (44, 102, 0, 0)")
        Dim estructura As Boolean = Sql("SELECT codigo FROM estruc_producto WHERE idprodu01=1 AND padre='0'").Rows.Count = 0
        If estructura Then Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E-PT001', 'PT001-HIJOS', 1, 77, 'ENS', 0, 1, '1', 2, 'ENSAMBLE', 1)")
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
        Using t As Timer = CierraAvisos(avisos), frm As New FrmPln06
            frm.Show()
            Llama(frm, "TsbNuevo_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "txtFolio"), TextBox).Text = "9500"
            CType(Campo(frm, "TxtCodigo"), TextBox).Text = "C001"
            ' transacciomovi.fechaprod va como dd/MM/yyyy y el sustituto lee MDY: un día <= 12 pasa.
            CType(Campo(frm, "dtpFechaPed"), DateTimePicker).Value = New Date(2030, 1, 2)
            Assert.True(CType(Campo(frm, "btnDivProd"), Button).Enabled)
            Dim grid As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
            ' el producto y el almacén de la partida se eligen en la búsqueda F3 de su celda
            For Each celda In {Tuple.Create(0, "PT001"), Tuple.Create(2, "1")}
                grid.CurrentCell = grid(celda.Item1, 0)
                Llama(frm, "DgvPedidos_CellClick", grid, New DataGridViewCellEventArgs(celda.Item1, 0))
                Using b As Timer = EligeEnBusqueda(celda.Item2, avisos)
                    Llama(frm, "desplegarVentana", "")
                End Using
                Assert.Equal(celda.Item2, CStr(grid(celda.Item1, 0).Value))
            Next
            ' la cantidad se teclea en la celda; cada tecla pasa por la validación de la rejilla
            Llama(frm, "DgvPedidos_CellClick", grid, New DataGridViewCellEventArgs(3, 0))
            Dim tecleado As String = ""
            For Each c As Char In "10"
                Dim tecla As New KeyPressEventArgs(c)
                Llama(frm, "Valid", grid, tecla)
                If Not tecla.Handled Then tecleado &= c
            Next
            grid(3, 0).Value = tecleado
            Llama(frm, "DgvPedidos_CellEndEdit", grid, New DataGridViewCellEventArgs(3, 0))
            Assert.Equal("10.00", grid(3, 0).Value)
            Llama(frm, "btnDivProd_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "rdbDivOrd"), RadioButton).Checked = True
            CType(Campo(frm, "txtDivPart"), TextBox).Text = "3"
            Llama(frm, "btnAcepDiv_Click", frm, EventArgs.Empty)
            Llama(frm, "ToolStripButton9_Click", frm, EventArgs.Empty)
            Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
            Assert.Equal(3, grid.RowCount)
            Assert.Equal("PT001", grid(0, 1).Value)
            Assert.NotEqual("", CStr(grid(7, 1).Value))
            ' recién guardada, Salir cierra sin preguntar
            Llama(frm, "TsbSalir_Click", frm, EventArgs.Empty)
            Assert.Equal({"Transacción realizada con éxito"}, avisos)
            Assert.True(frm.IsDisposed)
        End Using
                    End Sub)
        Dim movs As DataTable = Sql("SELECT m.codprod, m.unidades, m.consec FROM transacciomovi m INNER JOIN transacciodocto d ON m.iddocto=d.iddocto WHERE d.concep='OP' AND d.folio=9500 ORDER BY m.consec")
        Assert.Equal({3.33D, 3.33D, 3.33D}, movs.Rows.Cast(Of DataRow).Select(Function(r) CDec(r(1))).ToArray)
        Assert.Equal(3, Sql("SELECT partida FROM seguimiento WHERE cfolio=9500 AND tipodoc='OP' AND estado=20").Rows.Count)
        If diasCapacidad Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=14")
        If valida44 Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102")
        If estructura Then Sql("DELETE FROM estruc_producto WHERE idprodu01=1 AND codigo='E-PT001'")
        OdbConnection.iDecimalesUnidades = 0
        Sql("DELETE FROM seguimiento WHERE cfolio=9500 AND tipodoc='OP'")
        Sql("DELETE FROM seguimientolog WHERE cfolio=9500 AND tipodoc='OP'")
        BorraOrden(9500)
    End Sub

    ' Orden de producción (FrmPln06) con MP002 ya capturado y un renglón en blanco: la cantidad 4.25 de PT001,
    ' cuyo molde integrador 9570 lleva MP001 y MP002, pasa a MP002 en su propio renglón y agrega MP001 con el
    ' almacén y la cantidad de PT001.
    <Fact>
    Public Sub MoldeIntegradorPasaLaCantidadAlRenglonDelComponente()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM moldeintegrador WHERE id_molde=9570")
                        Sql("DELETE FROM moldes_maquina WHERE cve_molde=9570")
                        Sql("DELETE FROM moldes WHERE id_molde=9570")
                    End Sub
        borra()
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre, codigo_m, integrador, estado) VALUES (9570, 'M9570', 'MOLDE 9570', 'M9570', 1, 1)")
        Sql("INSERT INTO moldes_maquina (idprodu01, cve_molde, cve_maq) VALUES (1, 9570, 'MAQ9570')")
        Sql("INSERT INTO moldeintegrador (idprodu01, id_molde) VALUES (2, 9570), (3, 9570)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
            Using t As Timer = CierraAvisos(avisos), frm As New FrmPln06
                frm.Show()
                Llama(frm, "TsbNuevo_Click", frm, EventArgs.Empty)
                Dim grid As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
                grid.Rows.Clear()
                grid.Rows.Add("MP002", "MATERIA PRIMA DOS", "2", "1.50", "PIEZA")
                grid.Rows.Add("PT001", "PRODUCTO TERMINADO UNO", "1", "", "PIEZA")
                grid.Rows.Add()
                grid.CurrentCell = grid(3, 1)
                Llama(frm, "DgvPedidos_CellClick", grid, New DataGridViewCellEventArgs(3, 1))
                grid(3, 1).Value = "4.25"
                Llama(frm, "DgvPedidos_CellEndEdit", grid, New DataGridViewCellEventArgs(3, 1))
                ' Tras los componentes puede quedar otro renglón en blanco, según el orden en que lleguen.
                Assert.Equal({"MP002|2|4.25", "PT001|1|4.25", "||", "MP001|1|4.25"}, grid.Rows.Cast(Of DataGridViewRow).Take(4).Select(Function(r) CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(2).Value) & "|" & CStr(r.Cells(3).Value)).ToArray)
            End Using
                        End Sub)
            Assert.Empty(avisos)
        Finally
            borra()
        End Try
    End Sub

    ' Orden de producción (FrmPln06), Nuevo: el servicio SV9710 (tipo 3, con estructura) elegido con F3 en el
    ' código de la partida se revisa en admProductos (la revisión de estructura del tipo de sistema), sin avisos.
    <Fact>
    Public Sub OrdenDeProduccionAceptaUnServicioConEstructura()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM estruc_producto WHERE idprodu01=9710")
                        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=9710")
                    End Sub
        borra()
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CTIPOPRODUCTO, CSTATUSPRODUCTO, CIDUNIDADBASE) VALUES (9710, 'SV9710', 'SERVICIO 9710', 3, 1, 1)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, comp_mt) VALUES ('0', 'E-SV9710', 'SV9710', 9710, 1)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
            Using t As Timer = CierraAvisos(avisos), frm As New FrmPln06
                frm.Show()
                Llama(frm, "TsbNuevo_Click", frm, EventArgs.Empty)
                Dim grid As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
                grid.CurrentCell = grid(0, 0)
                Llama(frm, "DgvPedidos_CellClick", grid, New DataGridViewCellEventArgs(0, 0))
                Using b As Timer = EligeEnBusqueda("SV9710", avisos)
                    Llama(frm, "desplegarVentana", "")
                End Using
                Assert.Equal("SV9710", CStr(grid(0, 0).Value))
            End Using
                        End Sub)
            Assert.Empty(avisos)
        Finally
            borra()
        End Try
    End Sub


    ' Con las fórmulas activas (configuración 77), elegir un producto cuyo subensamble (comp_mt 2) tiene su
    ' propia estructura reúne también la fórmula del componente de ese subensamble.
    <Fact>
    Public Sub OrdenDeProduccionReuneLaFormulaDelSubensamble()
        AbreEmpresaDemo()
        Dim agregado As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=77 AND ctipodoc=102").Rows.Count = 0
        If agregado Then Sql("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (77,0,'Formulas',0,102)")
        Dim validar As Object = Sql("SELECT validar FROM tblconfiguraciontk WHERE ident=77 AND ctipodoc=102")(0)(0)
        Dim borra = Sub()
                        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9711, 9712) OR padre='E-SB9712'")
                        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9711, 9712)")
                    End Sub
        borra()
        Sql("UPDATE tblconfiguraciontk SET validar=1 WHERE ident=77 AND ctipodoc=102")
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CTIPOPRODUCTO, CSTATUSPRODUCTO, CIDUNIDADBASE) VALUES (9711, 'AR9711', 'ARMADO 9711', 1, 1, 1), (9712, 'SB9712', 'SUBENSAMBLE 9712', 1, 1, 1)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, comp_mt) VALUES ('0', 'E-AR9711', 'AR9711', 9711, 1), ('E-AR9711', 'E-AR9711-1', 'SB9712', 9712, 2), ('0', 'E-SB9712', 'SB9712', 9712, 1)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, comp_mt, formula) VALUES ('E-SB9712', 'E-SB9712-1', 'MP001', 2, 3, 'LARGO:[A=2.5]*2')")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
            Using t As Timer = CierraAvisos(avisos), frm As New FrmPln06
                frm.Show()
                Dim grid As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
                grid.CurrentCell = grid(0, grid.Rows.Add())
                grid(0, grid.CurrentRow.Index).Value = "AR9711"
                Llama(frm, "desplegarFormula")
                Assert.Contains("MP001!MATERIA PRIMA UNO!3!LARGO:[A=2.5]*2!E-SB9712-1", CType(Campo(frm, "lstFormulas"), List(Of String)))
            End Using
                        End Sub)
            Assert.Empty(avisos)
        Finally
            borra()
            If agregado Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=77 AND ctipodoc=102") Else Sql("UPDATE tblconfiguraciontk SET validar=@p0 WHERE ident=77 AND ctipodoc=102", validar)
        End Try
    End Sub


    ' Eliminar la orden de producción 9560 de la serie B borra las características de sus renglones y
    ' deja las de la orden del mismo folio sin serie.
    <Fact>
    Public Sub EliminarOrdenDeProduccionDejaLaDelMismoFolioEnOtraSerie()
        AbreEmpresaDemo()
        BorraOrden(9560)
        Dim movimientos As New List(Of String)
        For Each serie In {"", "B"}
            Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, sistemorig) VALUES ('OP', 9560, @p0, '15/01/2030', 'LORLEREL')", serie)
            Dim iddocto As Integer = CInt(Sql("SELECT iddocto FROM transacciodocto WHERE concep='OP' AND folio=9560 AND serie=@p0", serie)(0)(0))
            Sql("INSERT INTO transacciomovi (iddocto, consec, unidades, codprod, idprod) VALUES (@p0, 1, 5, 'PT001', 1)", iddocto)
            movimientos.Add(CStr(Sql("SELECT idmovi FROM transacciomovi WHERE iddocto=@p0", iddocto)(0)(0)))
            Sql("INSERT INTO tblEstrucCaracteristicas (idcodpad, idprodu01, cantidad) VALUES (@p0, 1, 5)", movimientos.Last())
            Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (9560, 1, 'OP', @p0, 1)", serie)
        Next
        Dim avisos As New List(Of String)
        Using si As Timer = ContestaSi(avisos), t As Timer = CierraAvisos(avisos), frm As New FrmPln06
            frm.Show()
            CType(Campo(frm, "txtFolio"), TextBox).Text = "9560"
            CType(Campo(frm, "Txtserie"), TextBox).Text = "B"
            Llama(frm, "tsbEliminar_Click", frm, EventArgs.Empty)
        End Using
        Assert.Equal("Transacción realizada con éxito", avisos.Last())
        Dim quedan As DataTable = Sql("SELECT idcodpad FROM tblEstrucCaracteristicas WHERE idcodpad IN (@p0, @p1)", movimientos(0), movimientos(1))
        Assert.Equal({movimientos(0)}, quedan.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Sql("DELETE FROM tblEstrucCaracteristicas WHERE idcodpad=@p0", movimientos(0))
        Sql("DELETE FROM seguimiento WHERE cfolio=9560 AND tipodoc='OP'")
        BorraOrden(9560)
    End Sub

    ' Trabajo: calendario de producción (FrmGen13): número de orden + Enter, elegir el producto;
    ' la rejilla trae el renglón planeado y la fecha de entrega.
    <Fact>
    Public Sub CalendarioMuestraLaOrdenPlaneada()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden IN (9501, 9502)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=9550")
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9550, 'PT9550', 'PRODUCTO PLANEACION')")
        ' El mismo producto en otra orden (9502) con otra fecha de entrega; la 9501 con su máquina y su molde.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, sufijo, cnombrep01, tinicial, tfinal, cfechaex01, tipodoc, seriedoc) " &
            "VALUES ('0', 'PT9550', 9550, 1, 9502, 'A001', '1', 'PRODUCTO PLANEACION', 1, 2, @p0, 'OP', '')", New Date(2030, 3, 15))
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, sufijo, cnombrep01, tinicial, tfinal, cfechaex01, tipodoc, seriedoc) " &
            "VALUES ('0', 'PT9550', 9550, 1, 9501, 'A001', '1', 'PRODUCTO PLANEACION', 1, 2, @p0, 'OP', '')", New Date(2030, 2, 20))
        Sql("UPDATE planea_produccion SET maquina='MAQ9501', molde='MOL9501' WHERE orden=9501")
        Sql("DELETE FROM maquinas WHERE clave='MAQ9501'")
        Sql("DELETE FROM moldes WHERE codigo_m='MOL9501'")
        Sql("INSERT INTO maquinas (clave, nombre) VALUES ('MAQ9501', 'MAQUINA 9501')")
        Sql("INSERT INTO moldes (id_molde, codigo_m, nombre, n_cav) VALUES (9501, 'MOL9501', 'MOLDE 9501', 2)")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmGen13
            frm.Show()
            Dim pedido As TextBox = CType(Campo(frm, "txtPedido"), TextBox)
            Espera(Function() pedido.Enabled)
            pedido.Text = "9501"
            Llama(frm, "txtPedido_KeyDown", pedido, New KeyEventArgs(Keys.Enter))
            Dim productos As ComboBox = CType(Campo(frm, "cbOrdenProd"), ComboBox)
            Espera(Function() productos.Items.Count > 1)
            Assert.Equal("PT9550A001", productos.GetItemText(productos.Items(1)).Trim)
            productos.SelectedIndex = 1
            Dim ordenes As DataGridView = CType(Campo(frm, "dgvÓrdenesP"), DataGridView)
            Espera(Function() ordenes.RowCount > 0)
            ' Pendiente: al llenar el combo de productos la forma muestra "Index was out of range" (origen sin ubicar).
            Assert.DoesNotContain(avisos, Function(a) a.Contains("NULL"))
            Assert.Equal("PT9550", ordenes.Rows(0).Cells("Codigo").Value.ToString.Trim)
            ' La fecha de entrega es la de la orden elegida y el molde muestra su nombre (antes, el de la máquina).
            Assert.Equal(CStr(New Date(2030, 2, 20)), CType(Campo(frm, "lblFE"), Label).Text)
            Assert.StartsWith("MOLDE 9501-->", CType(Campo(frm, "txtoper"), TextBox).Text)
        End Using
        Sql("DELETE FROM planea_produccion WHERE orden IN (9501, 9502)")
        Sql("DELETE FROM maquinas WHERE clave='MAQ9501'")
        Sql("DELETE FROM moldes WHERE codigo_m='MOL9501'")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=9550")
    End Sub

    ' Trabajo: agrupación de órdenes (FRMPLN05), camino SQL: Nuevo, marcar con un clic la partida de PT001 de los
    ' pedidos 9628 (3 piezas) y 9629 (4), cada uno de dos partidas (la segunda de MP001) con un renglón de
    ' seguimiento por partida, como los deja Liberación: cada partida sale una vez, una fila agrupada de 7
    ' con su componente; PT001 lleva en cada pedido su hijo MP002 (sección 2, sufijo 2, como los escribe la explosión),
    ' que sale en los componentes con 0.5 por pieza; Aceptar los agrupa en la orden 9628 (movdestino de sus renglones del plan)
    ' con su fecha de entrega; el cuadro Orden, delante de su borde, la vuelve a abrir, y Editar saca de ella una partida.
    <Fact>
    Public Sub AgrupacionDeDosPedidosDelMismoProductoSeGuarda()
        AbreEmpresaDemo()
        BorraPedidos(9628, 9629)
        For Each folio As Integer In {9628, 9629}
            Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CFECHA, CRAZONSOCIAL) VALUES (@p0, 2, @p0, @p1, @p2)", folio, New Date(2030, 1, 10), "CLIENTE " & folio)
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CUNIDADES) VALUES (@p0, @p0, 1, @p1), (@p0 + 10, @p0, 2, 1.5)", folio, folio - 9625)
            Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (@p0, 20, 'P', '', 1), (@p0, 20, 'P', '', 2)", folio)
            Sql("INSERT INTO planea_produccion (padre, codigo, producto, idprodu01, seccion, sufijo, orden, folio, cidmovim01, movdestino, tipodoc, seriedoc, cnombrep01, totalprod, proceso) " &
                "VALUES ('0', 'PT001', 'PT001', 1, 1, 1, @p0, '', @p0, 0, 'P', '', 'PRODUCTO TERMINADO UNO', @p1, ''), ('0', 'MP001', 'MP001', 2, 1, 1, @p0, '', @p0 + 10, 0, 'P', '', 'MATERIA PRIMA UNO', 1.5, ''), " &
                "('PT001', 'MP002', 'MP002', 3, 2, 2, @p0, '', @p0, 0, 'P', '', 'MATERIA PRIMA DOS', @p1 / 2.0, '')", folio, folio - 9625)
        Next
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FRMPLN05
            frm.Show()
            Dim bw As ComponentModel.BackgroundWorker = CType(Campo(frm, "BW"), ComponentModel.BackgroundWorker)
            Espera(Function() CType(Campo(frm, "dttDatos"), DataTable).Rows.Count > 0 AndAlso Not bw.IsBusy)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Assert.True(CType(Campo(frm, "tsbAceptar"), ToolStripButton).Available)
            Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
            Dim detalles As DataGridView = CType(Campo(frm, "dgvDetalles"), DataGridView)
            For Each folio As String In {"9628", "9629"}
                pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = folio).Cells(0)
                Llama(frm, "dgvPedidos_SelectionChanged", pedidos, EventArgs.Empty)
                Assert.Equal({"MP001", "PT001"}, detalles.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(c) c).ToArray)
                ' el clic del usuario: la casilla se marca sola y luego llega el CellClick de la rejilla
                For Each codigo As String In {"PT001", "MP001"}
                    Dim partida As Integer = detalles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = codigo).Index
                    detalles.Rows(partida).Cells("Agregar").Value = True
                    Llama(detalles, "OnCellClick", New DataGridViewCellEventArgs(4, partida))
                Next
            Next
            Dim agrupado As DataGridView = CType(Campo(frm, "dgvAgrupado"), DataGridView)
            Dim componentes As DataGridView = CType(Campo(frm, "dgvComponentes"), DataGridView)
            Assert.Empty(avisos)
            Assert.Equal({"9628, 9629 MP001 3", "9628, 9629 PT001 7"}, agrupado.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value & " " & CDec(r.Cells(3).Value)).OrderBy(Function(c) c).ToArray)
            Assert.Equal({"MP001 3", "MP002 3.5", "PT001 7"}, componentes.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & CDbl(r.Cells(2).Value)).OrderBy(Function(c) c).ToArray)
            CType(Campo(frm, "dtpFechaEnt"), DateTimePicker).Value = New Date(2030, 1, 15)
            Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
            Espera(Function() Not bw.IsBusy AndAlso agrupado.Rows.Count = 0)
            Assert.Equal("Se agruparon las órdenes en la orden 9628", CType(Campo(frm, "lblMensajes"), Label).Text)
            Dim orden As TextBox = CType(Campo(frm, "txtFolio"), TextBox)
            Assert.Same(orden, orden.Parent.GetChildAtPoint(New Drawing.Point(orden.Left + orden.Width \ 2, orden.Top + orden.Height \ 2)))
            orden.Text = "9628"
            Llama(frm, "txtFolio_LostFocus", orden, EventArgs.Empty)
            Assert.Empty(avisos)
            Assert.Equal(New Date(2030, 1, 15), CType(Campo(frm, "dtpFechaEnt"), DateTimePicker).Value.Date)
            Assert.Equal(6, componentes.Rows.Count)
            ' Editar: sus partidas empiezan marcadas; desmarcar la de 9629 (su MP002 de 2) la saca, y Guardar deja las
            ' demás en 9628 con la nueva fecha y libera la quitada.
            Llama(frm, "tsbEditar_Click", frm, EventArgs.Empty)
            Assert.Equal(2, agrupado.Rows.Count)
            Dim quitada As Integer = detalles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CDec(r.Cells(3).Value) = 2D).Index
            detalles.Rows(quitada).Cells("Agregar").Value = False
            Llama(detalles, "OnCellClick", New DataGridViewCellEventArgs(4, quitada))
            Assert.Equal({"MP001 9628, 9629", "PT001 9628"}, agrupado.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & " " & r.Cells(0).Value).OrderBy(Function(c) c).ToArray)
            CType(Campo(frm, "dtpFechaEnt"), DateTimePicker).Value = New Date(2030, 1, 20)
            Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
            Espera(Function() Not bw.IsBusy AndAlso agrupado.Rows.Count = 0)
            Assert.Empty(avisos)
        End Using
        Assert.Equal({"9628 MP001 9628", "9628 MP002 9628", "9628 PT001 9628", "9629 MP001 9628", "9629 MP002 0", "9629 PT001 0"},
                     Sql("SELECT orden, codigo, movdestino FROM planea_produccion WHERE orden IN (9628, 9629) AND (movdestino=0 OR cfechaex01=@p0) ORDER BY orden, codigo", New Date(2030, 1, 20)).Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray)
        BorraPedidos(9628, 9629)
    End Sub

    ' Agrupación de órdenes (FRMPLN05): MP002 va bajo PT001 en el pedido 9644 y bajo PT9645 en el 9645, y sólo en
    ' éste lleva a MP9646; marcar las dos partidas agrupa sin aviso y lista sus cuatro componentes.
    <Fact>
    Public Sub AgrupacionConUnNietoSoloEnOtroPedidoListaSusComponentes()
        AbreEmpresaDemo()
        BorraPedidosConNieto()
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9645, 'PT9645', 'PRODUCTO 9645'), (9646, 'MP9646', 'MATERIA 9646')")
        For Each folio As Integer In {9644, 9645}
            Dim producto As Integer = If(folio = 9644, 1, 9645), padre As String = If(folio = 9644, "PT001", "PT9645")
            Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CFECHA, CRAZONSOCIAL) VALUES (@p0, 2, @p0, @p1, @p2)", folio, New Date(2030, 1, 10), "CLIENTE " & folio)
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CUNIDADES) VALUES (@p0, @p0, @p1, 2.5)", folio, producto)
            Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (@p0, 20, 'P', '', 1)", folio)
            Sql("INSERT INTO planea_produccion (padre, codigo, producto, idprodu01, seccion, sufijo, orden, folio, cidmovim01, movdestino, tipodoc, seriedoc, cnombrep01, totalprod, proceso) " &
                "VALUES ('0', @p1, @p1, @p2, 1, 1, @p0, '', @p0, 0, 'P', '', @p1, 2.5, ''), (@p1, 'MP002', 'MP002', 3, 2, 2, @p0, '', @p0, 0, 'P', '', 'MATERIA PRIMA DOS', 1.25, '')", folio, padre, producto)
        Next
        Sql("INSERT INTO planea_produccion (padre, codigo, producto, idprodu01, seccion, sufijo, orden, folio, cidmovim01, movdestino, tipodoc, seriedoc, cnombrep01, totalprod, proceso) " &
            "VALUES ('MP002', 'MP9646', 'MP9646', 9646, 2, 3, 9645, '', 9645, 0, 'P', '', 'MATERIA 9646', 0.5, '')")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FRMPLN05
            frm.Show()
            Dim bw As ComponentModel.BackgroundWorker = CType(Campo(frm, "BW"), ComponentModel.BackgroundWorker)
            Espera(Function() CType(Campo(frm, "dttDatos"), DataTable).Rows.Count > 0 AndAlso Not bw.IsBusy)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
            Dim detalles As DataGridView = CType(Campo(frm, "dgvDetalles"), DataGridView)
            For Each folio As String In {"9644", "9645"}
                pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = folio).Cells(0)
                Llama(frm, "dgvPedidos_SelectionChanged", pedidos, EventArgs.Empty)
                detalles.Rows(0).Cells("Agregar").Value = True
                Llama(detalles, "OnCellClick", New DataGridViewCellEventArgs(4, 0))
            Next
            Assert.Empty(avisos)
            Assert.Equal({"MP002", "MP9646", "PT001", "PT9645"}, CType(Campo(frm, "dgvComponentes"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(c) c).ToArray)
        End Using
        BorraPedidosConNieto()
    End Sub

    Private Shared Sub BorraPedidosConNieto()
        BorraPedidos(9644, 9645)
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9645, 9646)")
    End Sub

    Private Shared Sub BorraPedidos(folio1 As Integer, folio2 As Integer)
        Sql("DELETE FROM planea_produccion WHERE orden IN (@p0, @p1)", folio1, folio2)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO IN (@p0, @p1)", folio1, folio2)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (@p0, @p1)", folio1, folio2)
        Sql("DELETE FROM seguimiento WHERE cfolio IN (@p0, @p1)", folio1, folio2)
    End Sub

    ' Trabajo: pedidos agrupados (FRMPLN04), camino SQL: Nuevo, marcar los pedidos 9630 (3.5 piezas de
    ' PT001) y 9631 (4.25), Agrupar: una partida de 7.75 con los dos clientes, su fecha elegida en el calendario
    ' de la celda; Guardar crea el pedido agrupado.
    <Fact>
    Public Sub PedidosAgrupadosJuntaLosPedidosDelMismoProducto()
        AbreEmpresaDemo()
        BorraPedidosAgrupados()
        Dim configuracion As New List(Of Integer)
        For Each ident As Integer In {14, 25, 28, 29}
            If Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=@p0 AND ctipodoc=101", ident).Rows.Count = 0 Then
                Sql("INSERT INTO tblconfiguraciontk (ident, valor, validar, ctipodoc) VALUES (@p0, @p1, 0, 101)", ident, If(ident = 25, 1, If(ident = 14, 3, 0)))
                configuracion.Add(ident)
            End If
        Next
        ' el cliente stock (C001) al que va el pedido agrupado
        Dim clienteStock As Object = Sql("SELECT valor FROM tblconfiguraciontk WHERE ident=25 AND ctipodoc=101")(0)(0)
        Sql("UPDATE tblconfiguraciontk SET valor=1 WHERE ident=25 AND ctipodoc=101")
        ' el almacén "(Ninguno)" de las partidas del pedido agrupado, como lo trae el sistema anfitrión
        Sql("INSERT INTO admAlmacenes (CIDALMACEN, CCODIGOALMACEN, CNOMBREALMACEN) VALUES (9632, '(Ninguno)', '(Ninguno)')")
        For Each folio As Integer In {9630, 9631}
            Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CFECHA, CRAZONSOCIAL) VALUES (@p0, 2, @p0, @p1, @p2)", folio, New Date(2030, 1, 10), "CLIENTE " & folio)
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CUNIDADES) VALUES (@p0, @p0, 1, @p1)", folio, If(folio = 9630, 3.5, 4.25))
            Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (@p0, 20, 'P', '')", folio)
        Next
        Dim avisos As New List(Of String)
        Dim fecha As Date
        Using t As Timer = CierraAvisos(avisos), frm As New FRMPLN04
            frm.Show()
            Dim bw As ComponentModel.BackgroundWorker = CType(Campo(frm, "BW"), ComponentModel.BackgroundWorker)
            Espera(Function() Not bw.IsBusy AndAlso CType(Campo(frm, "dttDatos"), DataTable).Rows.Count > 0)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "dtpFechaEnt"), DateTimePicker).Value = Date.Today.AddDays(9)   ' F. de Entrega
            Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
            For Each folio As String In {"9630", "9631"}
                Dim fila As DataGridViewRow = pedidos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = folio)
                pedidos.CurrentCell = fila.Cells(3)
                fila.Cells(3).Value = True
                Llama(frm, "dgvPedidos_CellContentClick", pedidos, New DataGridViewCellEventArgs(3, fila.Index))
            Next
            Llama(frm, "tsbAgrupar_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim agrupado As DataGridView = CType(Campo(frm, "dgvDetallesNP"), DataGridView)
            Assert.Equal(1, agrupado.Rows.Count)
            Assert.Equal("PT001", agrupado.Rows(0).Cells(2).Value)
            Assert.Equal("7.75", agrupado.Rows(0).Cells(4).Value.ToString)
            Assert.Equal("CLIENTE 9630(3.5) / CLIENTE 9631(4.25)", agrupado.Rows(0).Cells(5).Value)
            ' la fecha de la partida se elige en el calendario de su celda
            fecha = CType(Campo(frm, "dtpFechaEnt"), DateTimePicker).Value.Date.AddDays(-2)
            agrupado.CurrentCell = agrupado.Rows(0).Cells("Fecha")
            agrupado.BeginEdit(True)
            CType(agrupado.EditingControl, DateTimePicker).Value = fecha
            agrupado.EndEdit()
            Assert.Equal(fecha, CDate(agrupado.Rows(0).Cells("Fecha").Value).Date)
            ' Guardar: el pedido agrupado va al sistema anfitrión por su SDK y la agrupación a TBL00005tk y seguimiento.
            Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
            Espera(Function() Not bw.IsBusy AndAlso CType(Campo(frm, "tsbAceptar"), ToolStripButton).Enabled)
            Pausa(0.5)
            Assert.Empty(avisos)
            Assert.Equal("El nuevo pedido se creó correctamente", CType(Campo(frm, "lblMensajes"), Label).Text)
        End Using
        Dim agrupacion As DataTable = Sql("SELECT ociddocum, dciddocum, dcidmovim FROM TBL00005tk WHERE ociddocum IN (9630, 9631) ORDER BY ociddocum")
        Assert.Equal(2, agrupacion.Rows.Count)
        Dim destino As Object = agrupacion.Rows(0)(1)
        Assert.Equal(destino, agrupacion.Rows(1)(1))
        Assert.Equal(agrupacion.Rows(0)(2), agrupacion.Rows(1)(2))
        Dim movimiento As DataRow = Sql("SELECT CIDPRODUCTO, CUNIDADES, CFECHAEXTRA FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", agrupacion.Rows(0)(2)).Rows(0)
        Assert.Equal({1D, 7.75D}, {CDec(movimiento(0)), CDec(movimiento(1))})
        Assert.Equal(fecha, CDate(movimiento(2)))
        Dim folioAgrupado As Object = Sql("SELECT CFOLIO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", destino)(0)(0)
        Assert.Equal(Date.Today.AddDays(9), CDate(Sql("SELECT CFECHAENTREGARECEPCION FROM admDocumentos WHERE CIDDOCUMENTO=@p0", destino)(0)(0)))
        Assert.Equal(1, Sql("SELECT cfolio FROM seguimiento WHERE cfolio=@p0 AND estado=20", folioAgrupado).Rows.Count)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND estado=20", folioAgrupado)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", destino)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", destino)
        Sql("UPDATE tblconfiguraciontk SET valor=@p0 WHERE ident=25 AND ctipodoc=101", clienteStock)
        For Each ident As Integer In configuracion
            Sql("DELETE FROM tblconfiguraciontk WHERE ident=@p0 AND ctipodoc=101", ident)
        Next
        BorraPedidosAgrupados()
    End Sub

    Private Shared Sub BorraPedidosAgrupados()
        Sql("DELETE FROM admAlmacenes WHERE CIDALMACEN=9632")
        Sql("DELETE FROM TBL00005tk WHERE ociddocum IN (9630, 9631)")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9630, 9631)")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9630, 9631)")
        Sql("DELETE FROM seguimiento WHERE cfolio IN (9630, 9631)")
    End Sub

    ' Trabajo: servicios de la orden (FrmGen29_servicios): F3 de la orden 9600, servicio por unidad
    ' (gasto extra de producción, 0.25 por pieza de 5, tecleado), Aceptar, Guardar; un servicio por orden con su
    ' cantidad tecleada (12.75, con los decimales de las unidades); luego Eliminar el primero y Guardar.
    <Fact>
    Public Sub ServiciosDeLaOrdenSeGuardanYSeEliminan()
        AbreEmpresaDemo()
        SiembraOrden(9600)
        Sql("DELETE FROM tblgextras WHERE codgtoext IN ('SRV9600', 'SRV9601')")
        Sql("INSERT INTO tblgextras (codgtoext, nomgtoext, iunigtoext) VALUES ('SRV9600', 'MAQUILA PINTURA', 1), ('SRV9601', 'FLETE', 1)")
        Dim decimales As Integer = OdbConnection.iDecimalesUnidades
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim avisos As New List(Of String)
        Using frm As New FrmGen29_servicios
            frm.Show()
            Using t As Timer = EligeEnBusqueda("9600->OP", avisos)
                Llama(frm, "btnProd_Click", frm, EventArgs.Empty)
            End Using
            Llama(frm, "tstServUnid_Click", frm, EventArgs.Empty)
            Using t As Timer = EligeEnBusqueda("SRV9600", avisos)
                Llama(frm, "btnConcepto_Click", frm, EventArgs.Empty)
            End Using
            Assert.Equal("PZA", CType(Campo(frm, "TxtUnidMed"), TextBox).Text)
            ' Cada tecla de la cantidad por unidad pasa por su KeyPress.
            Teclea(frm, "txtUnidad_KeyPress", CType(Campo(frm, "txtUnidad"), TextBox), "0.25")
            Assert.Equal("1.25", CType(Campo(frm, "txtCantidadServ"), TextBox).Text)
            Llama(frm, "tlbAceptar_Click", frm, EventArgs.Empty)
            Llama(frm, "tstguardar_Click", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Dim fila As DataRow = Sql("SELECT padre, cantidad, cantidad_u, unidad FROM planea_produccion WHERE orden=9600 AND seccion=7 AND codigo='SRV9600'").Rows(0)
            Assert.Equal({"PT001", "1.25", "0.25", "1"}, {CStr(fila(0)), CDec(fila(1)).ToString("0.##"), CDec(fila(2)).ToString("0.##"), CStr(fila(3))})
            Dim grid As DataGridView = CType(Campo(frm, "dgvServicios"), DataGridView)
            Assert.Equal("PRODUCCION", grid.Rows(0).Cells("colTipo").Value)
            ' Servicio por orden: cada tecla pasa por el KeyPress de la cantidad.
            Llama(frm, "tstServOrd_Click", frm, EventArgs.Empty)
            Using t As Timer = EligeEnBusqueda("SRV9601", avisos)
                Llama(frm, "btnConcepto_Click", frm, EventArgs.Empty)
            End Using
            Dim cantidad As TextBox = CType(Campo(frm, "txtCantidadServ"), TextBox)
            Teclea(frm, "txtCantidadServ_KeyPress", cantidad, "12.75")
            Assert.Equal("12.75", cantidad.Text)
            Llama(frm, "tlbAceptar_Click", frm, EventArgs.Empty)
            Llama(frm, "tstguardar_Click", frm, EventArgs.Empty)
            fila = Sql("SELECT cantidad, cantidad_u FROM planea_produccion WHERE orden=9600 AND seccion=7 AND codigo='SRV9601'").Rows(0)
            Assert.Equal({12.75D, 2.55D}, {CDec(fila(0)), CDec(fila(1))})
            Llama(frm, "dgvServicios_CellContentClick", grid, New DataGridViewCellEventArgs(1, 0))
            Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
            Llama(frm, "tstguardar_Click", frm, EventArgs.Empty)
            Assert.Equal({"SRV9601"}, Sql("SELECT codigo FROM planea_produccion WHERE orden=9600 AND seccion=7").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim).ToArray)
        End Using
        OdbConnection.iDecimalesUnidades = decimales
        Sql("DELETE FROM tblgextras WHERE codgtoext IN ('SRV9600', 'SRV9601')")
        BorraOrden(9600)
    End Sub

    ' Trabajo: consulta de lotes de producción (FrmGen03): código PT001 y Tab; luego un lote específico;
    ' luego PT001 escogido con F3.
    ' Un lote lleva el folio con el identificador de la empresa (9660Q01->OP, como Movimientos en automático).
    <Fact>
    Public Sub ConsultaDeLotesMuestraLasExistenciasPorLote()
        AbreEmpresaDemo()
        BorraLotes()
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CFOLIO, CFECHA, CRAZONSOCIAL, CCANCELADO) VALUES (9660, 32, 1, 9660, @p0, 'ENTRADA LOTES', 0)", New Date(2030, 1, 10))
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CUNIDADES, CIDALMACEN, CAFECTAEXISTENCIA, CTEXTOEXTRA2, CMOVTOOCULTO) VALUES (9660, 9660, 1, 12, 1, 1, '9660Q01->OP', 0), (9661, 9660, 1, 8, 1, 1, '9660-2', 0), (9662, 9660, 1, 0.3, 1, 1, '9660-3', 0)")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmGen03
            frm.Show()
            Dim bw As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker)
            Dim grid As DataGridView = CType(Campo(frm, "GrdLotesP"), DataGridView)
            CType(Campo(frm, "txtCodigoP"), TextBox).Text = "PT001"
            Llama(frm, "txtCodigoP_LostFocus", frm, EventArgs.Empty)
            Espera(Function() Not bw.IsBusy AndAlso grid.Rows.Count > 0)
            ' Los tres lotes son movimientos del mismo documento (la consulta ordena por documento): se comparan ordenados.
            ' con "Lotes <= 0" sin marcar, el lote de 0.3 unidades sigue en la lista y en el total
            Assert.Equal({"9660-2", "9660-3", "9660Q01->OP"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("gdrLote").Value)).OrderBy(Function(l) l).ToArray)
            Assert.Equal("20.300", CType(Campo(frm, "txtELote"), TextBox).Text)
            CType(Campo(frm, "txtLote"), TextBox).Text = "9660-2"
            Llama(frm, "txtCodigoP_LostFocus", frm, EventArgs.Empty)
            Espera(Function() Not bw.IsBusy AndAlso grid.Rows.Count = 1)
            Assert.Equal("8.000", CType(Campo(frm, "txtELote"), TextBox).Text)
            ' F3 en la clave, sin lote, y PT001 escogido en la búsqueda: la consulta vuelve a correr.
            CType(Campo(frm, "txtLote"), TextBox).Text = ""
            Using EligeEnBusqueda("PT001", avisos)
                Llama(frm, "txtCodigoP_KeyDown", frm, New KeyEventArgs(Keys.F3))
            End Using
            Espera(Function() Not bw.IsBusy AndAlso grid.Rows.Count = 3)
            Assert.Equal("20.300", CType(Campo(frm, "txtELote"), TextBox).Text)
            Assert.Empty(avisos)
        End Using
        BorraLotes()
    End Sub

    Private Shared Sub BorraLotes()
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9660, 9661, 9662)")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=9660")
    End Sub

    ' Trabajo: pizarrón electrónico (FrmPln03) con el ciclo "P9700" (lunes a viernes, 3 turnos) y la
    ' orden 9700 en la máquina MQ97 (48 horas desde el lunes, turno 1): el tablero carga; la orden, elegida con F3
    ' como folio inicial y final, se ve en sus cajas; Aceptar pinta sus seis turnos, y Agregar y Quitar alargan
    ' y acortan la orden un turno (su fin se recalcula desde su inicio).
    <Fact>
    Public Sub PizarronAlargaYAcortaLaOrdenUnTurno()
        AbreEmpresaDemo()
        BorraPizarron()
        Sql("INSERT INTO tblturnos (nombregrup, diacomplet, turnodiari, horaini, diaadi, turnoadi) VALUES ('P9700', 5, 3, '06:00', 0, 0)")
        Dim idturno As Integer = CInt(Sql("SELECT idturno FROM tblturnos WHERE nombregrup='P9700'")(0)(0))
        Sql("INSERT INTO maquinas (clave, nombre, estado) VALUES ('MQ97', 'INYECTORA 97', 1)")
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre, codigo_m, integrador, estado) VALUES (9700, 'MD97', 'MOLDE 97', 'MD97', 0, 1)")
        Sql("INSERT INTO moldes_maquina (idprodu01, cve_molde, cve_maq, l_ensamble, activa, ftrabajo) VALUES (1, 9700, 'MQ97', 0, 1, 1)")
        Sql("INSERT INTO procesos (clave, nombre) VALUES ('PR97', 'INYECCION')")
        Sql("INSERT INTO transacciodocto (concep, folio, fecha, sistemorig) VALUES ('OP', 9700, '07/01/2030', 'LORLEREL'), ('OP', 9701, '04/02/2030', 'LORLEREL')")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, serie, proceso, maquina, molde, finicial, tinicial, ffinal, tfinal, turno_ex, bnolaboral, producir, pxhora, durhoras, cancel_vir, bcierrecos, ent_prod) " &
            "VALUES ('0', 'PT001', 1, 1, 9700, '', 'OP', '', 'S1', 'PR97', 'MQ97', 'MD97', '07/01/2030', 1, '08/01/2030', 3, 0, 0, 100, 10, 48, 0, 0, 0)")
        ' Otra orden en la misma máquina y molde, en febrero: el tablero muestra la máquina una vez.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, serie, proceso, maquina, molde, finicial, tinicial, ffinal, tfinal, turno_ex, bnolaboral, producir, pxhora, durhoras, cancel_vir, bcierrecos, ent_prod) " &
            "VALUES ('0', 'PT001', 1, 1, 9701, '', 'OP', '', 'S1', 'PR97', 'MQ97', 'MD97', '04/02/2030', 1, '05/02/2030', 3, 0, 0, 100, 10, 48, 0, 0, 0)")
        Dim ident As Integer = CInt(Sql("SELECT ident FROM planea_produccion WHERE orden=9700 AND tipodoc='OP'")(0)(0))
        ' liberada a producción (estado 21 del catálogo de seguimiento): la búsqueda F3 de folios la lista
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (9700, 21, 'OP', ''), (9701, 21, 'OP', '')")
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
        Using t As Timer = CierraAvisos(avisos), frm As New FrmPln03
            frm.Show()
            Dim bw As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker)
            Dim mapa As DataGridView = CType(Campo(frm, "DgvMapa"), DataGridView)
            Espera(Function() Not bw.IsBusy AndAlso mapa.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(1).Value) = "MQ97"))
            Assert.Empty(avisos)
            CType(Campo(frm, "CmbTurno"), ComboBox).SelectedValue = idturno
            CType(Campo(frm, "dtpMapa"), DateTimePicker).Value = New Date(2030, 1, 7)
            ' los folios inicial y final se eligen con F3 y se ven en sus cajas; Aceptar redibuja el tablero
            For Each folio In {Tuple.Create("btnFolioIni_Click", "txtFolioIni", "9700->OP"), Tuple.Create("btnFolioFin_Click", "txtFolioFin", "9701->OP")}
                Using b As Timer = EligeEnBusqueda(folio.Item3, avisos)
                    Llama(frm, folio.Item1, frm, EventArgs.Empty)
                End Using
                Dim caja As TextBox = CType(Campo(frm, folio.Item2), TextBox)
                Assert.Equal(folio.Item3, caja.Text)
                Assert.Same(caja, caja.Parent.GetChildAtPoint(caja.Location + New System.Drawing.Size(caja.Width \ 2, caja.Height \ 2)))
            Next
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            Assert.Equal(1, mapa.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(1).Value) = "MQ97"))
            Dim fila As DataGridViewRow = mapa.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "MQ97")
            Dim colores As System.Drawing.Color() = {CType(Campo(frm, "Panel6"), Panel).BackColor, CType(Campo(frm, "Panel11"), Panel).BackColor}
            Assert.Equal(6, fila.Cells.Cast(Of DataGridViewCell).Count(Function(c) colores.Contains(c.Style.BackColor)))
            Dim fin = Function() Sql("SELECT ffinal, tfinal FROM planea_produccion WHERE ident=@p0", ident).Rows(0)
            frm.GetType().GetField("sOrden", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, "9700-" & ident)
            Llama(frm, "mnuNuevo_Click", frm, EventArgs.Empty)
            Assert.Equal({"09/01/2030", "1"}, {CStr(fin()(0)), CDec(fin()(1)).ToString("0")})
            Llama(frm, "mnuEliminar_Click", frm, EventArgs.Empty)
            Assert.Equal({"08/01/2030", "3"}, {CStr(fin()(0)), CDec(fin()(1)).ToString("0")})
            Assert.Empty(avisos)
        End Using
                    End Sub)
        BorraPizarron()
    End Sub

    Private Shared Sub BorraPizarron()
        Sql("DELETE FROM seguimiento WHERE cfolio IN (9700, 9701) AND tipodoc='OP'")
        Sql("DELETE FROM planea_produccion WHERE orden IN (9700, 9701) AND tipodoc='OP'")
        Sql("DELETE FROM transacciodocto WHERE concep='OP' AND folio IN (9700, 9701)")
        Sql("DELETE FROM tblturnos WHERE nombregrup='P9700'")
        Sql("DELETE FROM maquinas WHERE clave='MQ97'")
        Sql("DELETE FROM moldes WHERE id_molde=9700")
        Sql("DELETE FROM moldes_maquina WHERE cve_molde=9700")
        Sql("DELETE FROM procesos WHERE clave='PR97'")
    End Sub
End Class
