Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Ventas: lista de precios con % de ajuste (FrmVts05), facturas / remisiones (FrmVts07 y su
' confirmación FrmVts10), tesorería (FrmTes01) y pedidos (FrmVts08, que no abre aquí), contra la
' empresa demo del SQL Server suplente.
Public Class VentasTests

    <Fact>
    Public Sub AjusteDePrecioDelClienteSeGuardaEnLaLista()
        AbreEmpresaDemo()
        Sql("DELETE FROM LISTA_v2 WHERE CIDCLIEN01=@p0 AND CIDPRODU01=@p1", 1, 1)
        Dim frm As New FrmVts05
        frm.Show()
        Pausa(1)
        CType(Campo(frm, "txtCCliente"), TextBox).Text = "C001"
        Llama(frm, "txtCCliente_LostFocus", frm, EventArgs.Empty)
        CType(Campo(frm, "txtCProducto"), TextBox).Text = "PT001"
        Llama(frm, "txtCProducto_LostFocus", frm, EventArgs.Empty)
        Assert.Equal("PRODUCTO TERMINADO UNO", CType(Campo(frm, "txtNomProducto"), TextBox).Text)
        CType(Campo(frm, "txtDescuento"), TextBox).Text = "90"
        Llama(frm, "tstAgregar_Click", frm, EventArgs.Empty)
        Llama(frm, "tstGuardarCambios_Click", frm, EventArgs.Empty)

        Dim dt As DataTable = Sql("SELECT descuento FROM LISTA_v2 WHERE CIDCLIEN01=@p0 AND CIDPRODU01=@p1", 1, 1)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(90D, CDec(dt.Rows(0)(0)))
        frm.Close()
        Sql("DELETE FROM LISTA_v2 WHERE CIDCLIEN01=@p0 AND CIDPRODU01=@p1", 1, 1)
    End Sub

    ' Con un producto recién agregado (MP001, sin guardar), Eliminar sobre el renglón guardado (MP002) lo
    ' quita de LISTA_v2 y deja el agregado en la lista.
    <Fact>
    Public Sub EliminarQuitaElRenglonGuardadoYDejaElAgregado()
        AbreEmpresaDemo()
        Sql("DELETE FROM LISTA_v2 WHERE CIDCLIEN01=@p0", 1)
        Sql("INSERT INTO LISTA_v2 (CIDCLIEN01, CIDPRODU01, descuento, CLIENTEPRO, CARTA_A) VALUES (1, 3, 12.5, '', 0)")
        Dim frm As New FrmVts05
        frm.Show()
        Pausa(1)
        CType(Campo(frm, "txtCCliente"), TextBox).Text = "C001"
        Llama(frm, "txtCCliente_LostFocus", frm, EventArgs.Empty)
        CType(Campo(frm, "txtCProducto"), TextBox).Text = "MP001"
        Llama(frm, "txtCProducto_LostFocus", frm, EventArgs.Empty)
        CType(Campo(frm, "txtDescuento"), TextBox).Text = "150"
        Llama(frm, "tstAgregar_Click", frm, EventArgs.Empty)
        Dim lista As DataGridView = CType(Campo(frm, "dgvListaClien"), DataGridView)
        lista.CurrentCell = lista.Rows(0).Cells("CCODIGOP01")
        Assert.Equal("MP002", CStr(lista.CurrentCell.Value).Trim)
        Dim avisos As New List(Of String)
        Using si As Timer = ContestaSi(avisos)
            Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
        End Using
        Assert.Equal(0, Sql("SELECT descuento FROM LISTA_v2 WHERE CIDCLIEN01=@p0 AND CIDPRODU01=@p1", 1, 3).Rows.Count)
        Assert.Equal({"MP001"}, lista.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("CCODIGOP01").Value).Trim).ToArray())
        frm.Close()
        Sql("DELETE FROM LISTA_v2 WHERE CIDCLIEN01=@p0", 1)
    End Sub

    <Fact>
    Public Sub FacturacionAbreConElTituloEnLaEtiquetaUnica()
        AbreEmpresaDemo()
        OdbConnection.tipoMovimiento = "Facturas"
        Dim frm As New FrmVts07
        frm.Show()
        Pausa(2)
        ' bdi (diseñador), LblTitulo (carga) y lblPestaña son la misma etiqueta
        Assert.Same(Campo(frm, "lblPestaña"), Campo(frm, "bdi"))
        Assert.Same(Campo(frm, "lblPestaña"), Campo(frm, "LblTitulo"))
        Assert.Equal("Embarques Para Facturar", CType(Campo(frm, "lblPestaña"), Label).Text)
        Assert.Equal("Facturar", CType(Campo(frm, "tsbFactura"), ToolStripButton).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub FacturarSoloSigueConAceptar()
        Dim dlg As New FrmVts10
        dlg.Show()
        Llama(dlg, "btnCancelar_Click", dlg, EventArgs.Empty)
        Assert.NotEqual(0, dlg.estatusFrm)
        dlg = New FrmVts10
        dlg.Show()
        Llama(dlg, "btnAceptar_Click", dlg, EventArgs.Empty)
        Assert.Equal(0, dlg.estatusFrm)
    End Sub

    <Fact>
    Public Sub PermisoDeFacturarSaleDeLosAccesosDelUsuario()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblaccesostks WHERE iduser=@p0 AND idacceso IN ('107','108')", 1)
        Sql("INSERT INTO tblaccesostks (iduser, idacceso) VALUES (@p0, '107')", 1)
        Dim frm As New FrmVts07
        Assert.Equal(1, CInt(Llama(frm, "TraeNivel", "107")))
        Assert.Equal(0, CInt(Llama(frm, "TraeNivel", "108")))
        Sql("DELETE FROM tblaccesostks WHERE iduser=@p0 AND idacceso IN ('107','108')", 1)
    End Sub

    <Fact>
    Public Sub TesoreriaAbreConLasColumnasQueRevisaLaLiberacion()
        AbreEmpresaDemo()
        Dim frm As New FrmTes01
        frm.Show()
        Pausa(2)
        Dim dgv As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
        For Each nombre As String In {"cproducto", "ID_Pedido", "Articulo", "Fecha_llegada"}
            Assert.NotNull(dgv.Columns(nombre))
        Next
        Assert.Equal(11, dgv.Columns.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PedidosNoAbreSinElRuntimeDeProteccion()
        ' su diseño (InitializeComponentPart5) pasa por CyvaFenX.dll, que no hay aquí
        Dim ex As Exception = Record.Exception(Function() New FrmVts08())
        Assert.NotNull(ex)
    End Sub
    <Fact>
    Public Sub LiberacionRechazaUnPedidoQueYaSalioDelArea()
        AbreEmpresaDemo()
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0", 9181)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto) VALUES (@p0, @p1, 'Ventas')", 9181, 50)
        Dim frm As New FrmVts01
        CType(Campo(frm, "TxtNoPedido"), TextBox).Text = "9181"
        frm.GetType().GetField("claveUser", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, "admin")
        CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
        Llama(frm, "tstLibera_Click", frm, EventArgs.Empty)
        ' el estado se vuelve a leer al liberar (releeEstadoPedido): 50 > 45, fuera del área de ventas, y
        ' no se libera aunque la contraseña sea correcta
        Assert.Equal(50, CInt(Campo(frm, "estatusPedido")))
        Assert.Equal("", CType(Campo(frm, "txtPwd"), TextBox).Text)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0", 9181)
    End Sub
    <Fact>
    Public Sub EstadoDePedidosMuestraLaBitacoraDelFolio()
        AbreEmpresaDemo()
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", 9182)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0 AND ctipodoc=10", 9915)
        Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (@p0, 'LIBERADO CREDITO', 10)", 9915)
        Sql("INSERT INTO seguimientolog (cfolio, estado, depto, fecha, tipodoc, serie, partida) VALUES (@p0, @p1, 'Tesoreria', @p2, 'P', '', 1)", 9182, 9915, Now)
        Dim frm As New FrmGen05
        frm.Show()
        Pausa(2)
        CType(Campo(frm, "rbNF"), RadioButton).Checked = True
        CType(Campo(frm, "txtCodPed"), TextBox).Text = "2"
        CType(Campo(frm, "txtFFolio"), TextBox).Text = "9182"
        Llama(frm, "tstConsultar_Click", frm, EventArgs.Empty)
        Pausa(2)
        Dim dgv As DataGridView = CType(Campo(frm, "dgvRepFolio"), DataGridView)
        Assert.Equal(1, dgv.RowCount)
        Assert.Equal("LIBERADO CREDITO", CType(dgv.DataSource, DataTable).Rows(0)("clave").ToString.Trim)
        frm.Close()
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", 9182)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0 AND ctipodoc=10", 9915)
    End Sub
    ' Desde el menú (Estado de Pedidos), en modo "No. Folio": un folio que no existe avisa y deja la pantalla
    ' utilizable (Consultar, Salir y el panel del folio) para teclear otro, y el pedido 9183 muestra su
    ' bitácora con el cliente del pedido.
    <Fact>
    Public Sub EstadoDePedidosConsultaElFolioTecleado()
        AbreEmpresaDemo()
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", 9183)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9183)
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL) VALUES (@p0, 2, 2, '', @p0, @p1, 1, 'CLIENTE DEMO SA DE CV')", 9183, Today)
        Sql("INSERT INTO seguimientolog (cfolio, estado, depto, fecha, tipodoc, serie, partida) VALUES (@p0, 15, 'Tesoreria', @p1, 'P', '', 1)", 9183, Now)
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmGen05)("M10002", avisos, Sub(frm)
                Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                Pausa(1)
                Dim trabajo As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker)
                Dim consultar As ToolStripButton = CType(Campo(frm, "tstConsultar"), ToolStripButton)
                CType(Campo(frm, "rbNF"), RadioButton).Checked = True
                Assert.True(consultar.Enabled)
                CType(Campo(frm, "txtCodPed"), TextBox).Text = "2"
                For Each folio As String In {"9189", "9183"}
                    CType(Campo(frm, "txtFFolio"), TextBox).Text = folio
                    Llama(frm, "tstConsultar_Click", frm, EventArgs.Empty)
                    Espera(Function() Not trabajo.IsBusy)
                    Pausa(1)
                    If folio = "9189" Then
                        Assert.Equal("Registro no encontrado", CType(Campo(frm, "lblMensajes"), Label).Text)
                        For Each boton In {consultar, CType(Campo(frm, "tstSalir"), ToolStripButton)}
                            Assert.True(boton.Enabled AndAlso boton.Owner.Enabled, boton.Name)
                        Next
                        Assert.True(CType(Campo(frm, "Panel2"), Panel).Enabled)
                    End If
                Next
                Dim dgv As DataGridView = CType(Campo(frm, "dgvRepFolio"), DataGridView)
                Assert.Equal(1, dgv.RowCount)
                Assert.Equal("CLIENTE DEMO SA DE CV", CStr(dgv.Rows(0).Cells("DataGridViewTextBoxColumn15").Value).Trim)
            End Sub)
        Finally
            Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", 9183)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9183)
        End Try
    End Sub

    ' Estado de pedidos, etapa Ventas: la partida pendiente del pedido 9184, aún sin seguimiento, sale
    ' "SIN LIBERAR" aunque la orden de producción 9184 tenga seguimiento de su partida 1.
    <Fact>
    Public Sub EstadoDePedidosEnVentasMuestraLaPartidaSinSeguimiento()
        AbreEmpresaDemo()
        BorraPedido(9184)
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CIDAGENTE, CUNIDADESPENDIENTES, CCANCELADO) VALUES (@p0, 2, 2, '', @p0, @p1, 1, 'CLIENTE DEMO SA DE CV', 1, 2.5, 0)", 9184, Today)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO) VALUES (@p0, @p0, 1, 1, 1, 2.5, 2.5, 90.5)", 9184)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida) VALUES (@p0, 20, 'Planeacion', 'OP', '', 1)", 9184)
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmGen05
                frm.Show()
                Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                Pausa(1)
                Asigna(frm, "idDocPed", 2)
                CType(Campo(frm, "txtCodPed"), TextBox).Text = "2"
                CType(Campo(frm, "rdoFVentas"), RadioButton).Checked = True
                Llama(frm, "BuscarXArea")
                Dim filas = CType(Campo(frm, "bsDatosFiltrados"), BindingSource).Cast(Of DataRowView).Where(Function(r) CInt(r("CFOLIO")) = 9184).ToList()
                Assert.Equal(1, filas.Count)
                Assert.Equal("SIN LIBERAR", filas(0)("clave").ToString)
            End Using
        Finally
            BorraPedido(9184)
        End Try
    End Sub

    ' Calendario de producción: el pedido 9420 (Enter) ofrece cada producto planeado una vez aunque tenga dos
    ' secciones; al elegir PT001 de la orden A01 (identificador de una letra) la rejilla muestra sus dos
    ' secciones, y al pasar a MP002 de la A02 la suya, sin aviso, y la forma queda utilizable.
    <Fact>
    Public Sub CalendarioMuestraLasSeccionesDelProductoDelPedido()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden=@p0", 9420)
        For Each seccion In {1, 2}
            Sql("INSERT INTO planea_produccion (orden, folio, seriedoc, tipodoc, padre, codigo, idprodu01, cnombrep01, seccion, finicial, tinicial, ffinal, tfinal, sufijo, cfechaex01, estado, cancel_vir) " &
                "VALUES (@p0, 'A01', '', 'P', '0', 'PT001', 1, 'PRODUCTO TERMINADO UNO', @p1, @p2, 1, @p2, 2, @p1, @p2, 0, 0)", 9420, seccion, New Date(2030, 6, seccion))
        Next
        Sql("INSERT INTO planea_produccion (orden, folio, seriedoc, tipodoc, padre, codigo, idprodu01, cnombrep01, seccion, finicial, tinicial, ffinal, tfinal, sufijo, cfechaex01, estado, cancel_vir) " &
            "VALUES (@p0, 'A02', '', 'P', '0', 'MP002', 3, 'MATERIA PRIMA DOS', 1, @p1, 1, @p1, 2, 1, @p1, 0, 0)", 9420, New Date(2030, 6, 3))
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Dim frm As New FrmGen13
        Dim filas As New List(Of Integer)
        Try
            EnCulturaMx(Sub()
                            frm.Show()
                            Pausa(2)
                            CType(Campo(frm, "txtPedido"), TextBox).Text = "9420"
                            Llama(frm, "txtPedido_KeyDown", frm, New KeyEventArgs(Keys.Enter))
                            Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                            Pausa(0.5)
                            Dim productos As ComboBox = CType(Campo(frm, "cbOrdenProd"), ComboBox)
                            Dim textos As List(Of String) = productos.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("producto")).Trim).ToList()
                            Assert.Equal("Seleccione una opción.", textos(0))
                            Assert.Equal({"MP002A02", "PT001A01"}, textos.Skip(1).OrderBy(Function(x) x).ToArray())
                            For Each producto In {"PT001A01", "MP002A02"}
                                productos.SelectedIndex = textos.IndexOf(producto)
                                Espera(Function() Not CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker).IsBusy)
                                Pausa(0.5)
                                filas.Add(CType(Campo(frm, "dgvÓrdenesP"), DataGridView).RowCount)
                            Next
                        End Sub)
            Assert.Empty(avisos)
            Assert.Equal({2, 1}, filas.ToArray())
            Assert.True(CType(Campo(frm, "dgvÓrdenesP"), DataGridView).Enabled)
        Finally
            t.Stop()
            frm.Close()
            Sql("DELETE FROM planea_produccion WHERE orden=@p0", 9420)
        End Try
    End Sub

    ' Hoja de embarque liberada (doc_embarque/mov_embarque, como las escribe FrmEmb01) de un pedido en el
    ' host; "Facturar" la carga y "Guardar" da de alta la factura con el SDK y marca la partida del embarque.
    Private Shared Sub SiembraEmbarque(folio As Integer)
        BorraEmbarque(folio)
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (@p0,'Torton','XYZ-9',2,1)", folio)
        Sql("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus) VALUES (@p0,@p1,@p0,'Ana','',1)", folio, Today)
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CIDAGENTE, CUNIDADESPENDIENTES, CCANCELADO) VALUES (@p0, 2, 2, '', @p0, @p1, 1, 'CLIENTE DEMO SA DE CV', 1, 5, 0)", folio, Today)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO) VALUES (@p0, @p0, 1, 1, 1, 5, 5, 100)", folio)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie) VALUES (@p0, 50, 'Embarques', 'P', '')", folio)
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, @p0, 'Centro')", "Calle " & folio)
        Sql("INSERT INTO Mov_embarque (folio, pedido, idclien01, crazonso01, cidprodu01, cnombrep01, cantidad, movorigen, smaquila, cidalmacen, movfinal) VALUES (@p0, @p0, 1, 'CLIENTE DEMO SA DE CV', 1, 'PRODUCTO TERMINADO UNO', 5, @p0, 0, 1, 0)", folio)
        ' otro pedido (folio + 50) del mismo producto a otro precio
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CIDAGENTE, CUNIDADESPENDIENTES, CCANCELADO) VALUES (@p0, 2, 2, '', @p0, @p1, 1, 'CLIENTE DEMO SA DE CV', 1, 2.5, 0)", folio + 50, Today)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO) VALUES (@p0, @p0, 1, 1, 1, 2.5, 2.5, 90.5)", folio + 50)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie) VALUES (@p0, 50, 'Embarques', 'P', '')", folio + 50)
    End Sub

    Private Shared Sub BorraEmbarque(folio As Integer)
        ' la factura o remisión dada de alta: su partida viene del movimiento del pedido
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (SELECT CIDDOCUMENTO FROM admMovimientos WHERE CIDMOVTOORIGEN=@p0)", folio)
        Sql("DELETE FROM admMovimientos WHERE CIDMOVTOORIGEN=@p0", folio)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO IN (SELECT CIDDOCUMENTO FROM admDocumentos WHERE CREFERENCIA='Alta RenvoRo' AND CIDCONCEPTODOCUMENTO=4)")
        Sql("DELETE FROM admDocumentos WHERE CREFERENCIA='Alta RenvoRo' AND CIDCONCEPTODOCUMENTO=4")
        Sql("DELETE FROM Mov_embarque WHERE folio=@p0", folio)
        Sql("DELETE FROM doc_embarque WHERE Folio=@p0", folio)
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", folio)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM seguimiento WHERE cfolio IN (@p0, @p1)", folio, folio + 50)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", folio + 50)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", folio + 50)
        Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE=@p0", "Calle " & folio)
    End Sub

    ' Desde el menú (Facturación): "Facturar" muestra la factura del embarque en su panel, "Guardar" la da de alta
    ' con el SDK y marca la partida del embarque, y el Salir del panel vuelve a la lista (ya sin el embarque)
    ' con el Salir de la pantalla habilitado.
    <Fact>
    Public Sub FacturaDelEmbarqueSeDaDeAltaEnElHost()
        AbreEmpresaDemo()
        SiembraEmbarque(9201)
        Dim noFolio As Object = Sql("SELECT CNOFOLIO FROM admConceptos WHERE CIDCONCEPTODOCUMENTO=4").Rows(0)(0)
        Dim avisos As New List(Of String)
        Dim folio As String = ""
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts07)("M50005", avisos, Sub(frm)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(1)
                    Dim dgv As DataGridView = CType(Campo(frm, "dgvFacturasP"), DataGridView)
                    Dim fila As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Cfolio").Value) = "9201")
                    Assert.Equal("Torton", CStr(fila.Cells("Column14").Value))
                    fila.Cells("Column4").Value = True
                    Llama(frm, "tsbFactura_Click", frm, EventArgs.Empty)
                    Pausa(3)
                    Dim documento As Panel = CType(Campo(frm, "Panel3"), Panel)
                    Dim salir As ToolStripButton = CType(Campo(frm, "tsbSalir"), ToolStripButton)
                    Assert.True(documento.Visible)
                    Assert.Equal("C001", CType(Campo(frm, "txtCodCli"), TextBox).Text)
                    Dim partidas As DataGridView = CType(Campo(frm, "dgvDocumento"), DataGridView)
                    Assert.Equal(1, partidas.RowCount)
                    Assert.Equal(5.0, CDbl(partidas.Item("cant", 0).Value))
                    Assert.Equal(100.0, CDbl(partidas.Item("precio", 0).Value))
                    folio = CType(Campo(frm, "lblFolio"), Label).Text
                    Llama(frm, "TsbGuardar_Click", frm, EventArgs.Empty)
                    Pausa(1)
                    Assert.Contains("El registro se grabo correctamente", avisos)
                    Llama(frm, "PictureBox4_Click", frm, EventArgs.Empty)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(1)
                    Assert.False(documento.Visible)
                    Assert.True(salir.Enabled)
                    Assert.DoesNotContain("9201", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cfolio").Value)))
                End Sub)
            End Sub)
            Dim factura As DataTable = Sql("SELECT M8.CIDCLIENTEPROVEEDOR, M10.CUNIDADES, M10.CIDMOVIMIENTO, M10.CIDMOVTOORIGEN, M8.CNETO, M8.CIMPUESTO1, M8.CTOTAL FROM admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO WHERE M8.CIDCONCEPTODOCUMENTO=4 AND M8.CFOLIO=@p0", CDbl(folio))
            Assert.Equal(1, factura.Rows.Count)
            Assert.Equal(1, CInt(factura.Rows(0)(0)))
            Assert.Equal(5, CInt(factura.Rows(0)(1)))
            Assert.Equal(9201, CInt(factura.Rows(0)(3)))
            ' neto, IVA (el 16 % de PT001) y total de la factura, como los suma Verif. Crédito
            Assert.Equal({500.0, 80.0, 580.0}, {CDbl(factura.Rows(0)(4)), CDbl(factura.Rows(0)(5)), CDbl(factura.Rows(0)(6))})
            ' la partida del embarque apunta al movimiento que la facturó y el pedido ya no tiene pendientes
            Assert.Equal(CInt(factura.Rows(0)(2)), CInt(Sql("SELECT movfinal FROM Mov_embarque WHERE folio=@p0", 9201).Rows(0)(0)))
            Assert.Equal(0, CInt(Sql("SELECT CUNIDADESPENDIENTES FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9201).Rows(0)(0)))
        Finally
            BorraEmbarque(9201)
            Sql("UPDATE admConceptos SET CNOFOLIO=@p0 WHERE CIDCONCEPTODOCUMENTO=4", noFolio)
        End Try
    End Sub

    ' El cliente sin domicilio de cliente (catálogo 1): su único domicilio fiscal con ese número es de otro
    ' catálogo (2). Guardar da de alta la factura y aun así marca la partida del embarque y descuenta el pedido.
    <Fact>
    Public Sub FacturaDeClienteSinDomicilioDeClienteMarcaElEmbarque()
        AbreEmpresaDemo()
        SiembraEmbarque(9203)
        Sql("UPDATE admDomicilios SET CTIPOCATALOGO=2 WHERE CNOMBRECALLE=@p0", "Calle 9203")
        Dim noFolio As Object = Sql("SELECT CNOFOLIO FROM admConceptos WHERE CIDCONCEPTODOCUMENTO=4").Rows(0)(0)
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts07)("M50005", avisos, Sub(frm)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(1)
                    Dim dgv As DataGridView = CType(Campo(frm, "dgvFacturasP"), DataGridView)
                    dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Cfolio").Value) = "9203").Cells("Column4").Value = True
                    Llama(frm, "tsbFactura_Click", frm, EventArgs.Empty)
                    Pausa(3)
                    Llama(frm, "TsbGuardar_Click", frm, EventArgs.Empty)
                    Pausa(1)
                End Sub)
            End Sub)
            Assert.Contains("El registro se grabo correctamente", avisos)
            Assert.NotEqual(0, CInt(Sql("SELECT movfinal FROM Mov_embarque WHERE folio=@p0", 9203).Rows(0)(0)))
            Assert.Equal(0, CInt(Sql("SELECT CUNIDADESPENDIENTES FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9203).Rows(0)(0)))
        Finally
            BorraEmbarque(9203)
            Sql("UPDATE admConceptos SET CNOFOLIO=@p0 WHERE CIDCONCEPTODOCUMENTO=4", noFolio)
        End Try
    End Sub

    ' Desde el menú (Elaboración de Remisiones) la forma lista los conceptos del documento modelo 6 (Remisión),
    ' arma la remisión del embarque con el folio siguiente de ese concepto y Guardar la da de alta en el host
    ' con el cliente y el precio de la partida.
    <Fact>
    Public Sub RemisionDelEmbarqueSeArmaConElFolioDelConcepto()
        AbreEmpresaDemo()
        SiembraEmbarque(9402)
        Dim noFolio As Object = Sql("SELECT CNOFOLIO FROM admConceptos WHERE CIDCONCEPTODOCUMENTO=5").Rows(0)(0)
        Dim esperado As Double = CDbl(Sql("SELECT CASE WHEN COALESCE(MAX(D.CFOLIO), 0) > MAX(C.CNOFOLIO) THEN COALESCE(MAX(D.CFOLIO), 0) ELSE MAX(C.CNOFOLIO) END FROM admConceptos C LEFT JOIN admDocumentos D ON D.CIDCONCEPTODOCUMENTO=C.CIDCONCEPTODOCUMENTO WHERE C.CIDCONCEPTODOCUMENTO=5").Rows(0)(0)) + 1
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts07)("M10007", avisos, Sub(frm)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(1)
                    Assert.Equal("Remisión", CType(Campo(frm, "cmbTipo"), ComboBox).Text)
                    Dim dgv As DataGridView = CType(Campo(frm, "dgvFacturasP"), DataGridView)
                    dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Cfolio").Value) = "9402").Cells("Column4").Value = True
                    Llama(frm, "tsbFactura_Click", frm, EventArgs.Empty)
                    Pausa(3)
                    Assert.StartsWith("Fecha Remisión", CType(Campo(frm, "bdi"), Label).Text)
                    Assert.Equal(esperado, CDbl(CType(Campo(frm, "lblFolio"), Label).Text))
                    Dim partidas As DataGridView = CType(Campo(frm, "dgvDocumento"), DataGridView)
                    Assert.Equal(1, partidas.RowCount)
                    Assert.Equal(5.0, CDbl(partidas.Item("cant", 0).Value))
                    Assert.Empty(avisos)
                    Assert.True(CType(Campo(frm, "TsbGuardar"), ToolStripButton).Enabled)
                    Llama(frm, "TsbGuardar_Click", frm, EventArgs.Empty)
                    Pausa(1)
                    Assert.Contains("El registro se grabo correctamente", avisos)
                End Sub)
            End Sub)
            Dim remision As DataTable = Sql("SELECT M8.CFOLIO, M10.CUNIDADES, M8.CIDCLIENTEPROVEEDOR, M10.CPRECIO FROM admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO WHERE M8.CIDCONCEPTODOCUMENTO=5 AND M10.CIDMOVTOORIGEN=@p0", 9402)
            Assert.Equal(1, remision.Rows.Count)
            Assert.Equal(esperado, CDbl(remision.Rows(0)(0)))
            Assert.Equal(5, CInt(remision.Rows(0)(1)))
            Assert.Equal({1.0, 100.0}, {CDbl(remision.Rows(0)(2)), CDbl(remision.Rows(0)(3))})
        Finally
            OdbConnection.tipoMovimiento = "Facturas"
            BorraEmbarque(9402)
            Sql("UPDATE admConceptos SET CNOFOLIO=@p0 WHERE CIDCONCEPTODOCUMENTO=5", noFolio)
        End Try
    End Sub

    ' Pedido abierto en el host (admDocumentos/admMovimientos) en seguimiento (estado 20) con la fecha del cliente.
    Private Shared Sub SiembraPedido(folio As Integer)
        BorraPedido(folio)
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CIDAGENTE, CUNIDADESPENDIENTES, CCANCELADO) VALUES (@p0, 2, 2, '', @p0, @p1, 1, 'CLIENTE DEMO SA DE CV', 1, 10, 0)", folio, Today)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CFECHAEXTRA) VALUES (@p0, @p0, 1, 1, 1, 10, 10, 100, @p1)", folio, Today.AddDays(10))
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida) VALUES (@p0, 20, 'Ventas', '', '', 0)", folio)
        Sql("INSERT INTO fecha_cliente (cfolio, cidmovim01, cfechaex01, nummovfc) VALUES (@p0, @p0, @p1, 0)", folio, Today.AddDays(10))
        If Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=15 AND ctipodoc=101").Rows.Count = 0 Then Sql("INSERT INTO tblconfiguraciontk (ident, validar, ctipodoc) VALUES (15, 0, 101)")
        Sql("INSERT INTO planea_produccion (cidmovim01, cfechaex01) VALUES (@p0, @p1)", folio, Today.AddDays(10))
    End Sub

    Private Shared Sub BorraPedido(folio As Integer)
        Sql("DELETE FROM log_entregas_parciales WHERE FPEDIDO=@p0", folio)
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", folio)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0", folio)
        Sql("DELETE FROM fecha_cliente WHERE cfolio=@p0", folio)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM planea_produccion WHERE cidmovim01=@p0", folio)
    End Sub

    ' Abre Envíos Parciales con el pedido sembrado: la carga vuelve a llenar las partidas al terminar
    ' BackgroundWorker2 (200 ms) y luego lee las entregas de la partida en BackgroundWorker3.
    Private Shared Function AbreEnvios(folio As Integer) As FrmVts03
        Dim frm As New FrmVts03
        frm.Show()
        Dim recargo As Boolean = False
        AddHandler CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker).RunWorkerCompleted, Sub() recargo = True
        Dim entregas As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker3"), ComponentModel.BackgroundWorker)
        Espera(Function() recargo AndAlso CByte(Campo(frm, "datCargados")) = 1 AndAlso Not entregas.IsBusy)
        ' Con otros pedidos pendientes, el usuario elige el sembrado en la lista (por su folio).
        Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
        If CStr(pedidos.CurrentRow.Cells("folioP").Value) <> CStr(folio) Then EligePedido(frm, folio)
        Assert.Equal(CStr(folio), CStr(pedidos.CurrentRow.Cells("folioP").Value))
        Return frm
    End Function

    ' Un clic en el pedido de la lista carga sus partidas (BackgroundWorker2) y las entregas de la partida (BackgroundWorker3).
    Private Shared Sub EligePedido(frm As FrmVts03, folio As Integer)
        Dim recargo As Boolean = False
        AddHandler CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker).RunWorkerCompleted, Sub() recargo = True
        Dim entregas As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker3"), ComponentModel.BackgroundWorker)
        Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
        pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("folioP").Value) = CStr(folio)).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Espera(Function() recargo AndAlso CByte(Campo(frm, "datCargados")) = 1 AndAlso Not entregas.IsBusy)
        Assert.Equal({CStr(folio)}, CType(Campo(frm, "dgvDetallesP"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("folioD").Value)).Distinct().ToArray())
    End Sub

    ' El pedido de 10 piezas se reparte en dos entregas (4 y 6) con "Crear Entrega Parcial" y "Guardar Entregas";
    ' una de 2.5 creada entre ambas se quita con "Eliminar Entrega Parcial" y no vuelve con la siguiente.
    ' Luego se elige otro pedido (9411), de 7.05 piezas: muestra por surtir 7.050, con sus centésimas en el
    ' lugar de las centésimas.
    <Fact>
    Public Sub EntregasParcialesDelPedidoSeGuardanEnLaBitacora()
        AbreEmpresaDemo()
        SiembraPedido(9401)
        SiembraPedido(9411)
        Sql("UPDATE admMovimientos SET CUNIDADES=7.05, CUNIDADESPENDIENTES=7.05 WHERE CIDMOVIMIENTO=@p0", 9411)
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Try
            EnCulturaMx(Sub()
                            Dim frm As FrmVts03 = AbreEnvios(9401)
                            Assert.Equal("10.00", CType(Campo(frm, "txtDCantSur"), TextBox).Text)
                            For Each parte In {New With {.cant = "4", .dias = 5}, New With {.cant = "2.5", .dias = 8}, New With {.cant = "6", .dias = 12}}
                                CType(Campo(frm, "dtpDFechaEP"), DateTimePicker).Value = Today.AddDays(parte.dias)
                                CType(Campo(frm, "txtDCantPar"), TextBox).Text = parte.cant
                                Llama(frm, "tstCrearEP_Click", frm, EventArgs.Empty)
                                If parte.cant = "2.5" Then
                                    Dim entregas As DataGridView = CType(Campo(frm, "dgvEntregasP"), DataGridView)
                                    entregas.CurrentCell = entregas.Rows(1).Cells("CANTIDAD")
                                    Llama(frm, "tstEliminarEP_Click", frm, EventArgs.Empty)
                                End If
                            Next
                            Llama(frm, "tstGuardarCambiosEP_Click", frm, EventArgs.Empty)
                            Espera(Function() Not CType(Campo(frm, "BackgroundWorker5"), ComponentModel.BackgroundWorker).IsBusy)
                            Assert.Equal("Proceso terminado... Puede continuar", CType(Campo(frm, "lblMensajes"), Label).Text)
                            EligePedido(frm, 9411)
                            Assert.Equal("7.050", CType(Campo(frm, "txtDCantSur"), TextBox).Text)
                            frm.Close()
                        End Sub)
            Assert.Empty(avisos)
            Dim log As DataTable = Sql("SELECT CANTIDAD, FECHANUE, IDMOV FROM log_entregas_parciales WHERE FPEDIDO=@p0 ORDER BY FECHANUE", 9401)
            Assert.Equal(2, log.Rows.Count)
            Assert.Equal(4D, CDec(log.Rows(0)(0)))
            Assert.Equal(Today.AddDays(12), CDate(log.Rows(1)(1)))
            Assert.Equal(9401, CInt(log.Rows(1)(2)))
            ' la partida del pedido queda marcada con entregas parciales
            Assert.Equal(1, CInt(Sql("SELECT CIMPORTEEXTRA2 FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9401).Rows(0)(0)))
        Finally
            t.Stop()
            BorraPedido(9401)
            BorraPedido(9411)
        End Try
    End Sub

    ' Una sola entrega de 3 de las 10 piezas: Guardar avisa que el total es menor y deja la forma
    ' desbloqueada; se agrega otra de 7 y se guardan. Luego se elige otro pedido (9406, de 20.5), que
    ' carga sus partidas, se teclean 12.0 (con un decimal en unidades), Guardar avisa que es menor y
    ' se vuelve a elegir el 9403.
    <Fact>
    Public Sub EntregasParcialesSeCorrigenTrasUnTotalMenor()
        AbreEmpresaDemo()
        SiembraPedido(9403)
        SiembraPedido(9406)
        Sql("UPDATE admMovimientos SET CUNIDADES=20.5, CUNIDADESPENDIENTES=20.5 WHERE CIDMOVIMIENTO=@p0", 9406)
        Dim decimales As Integer = OdbConnection.iDecimalesUnidades
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Try
            EnCulturaMx(Sub()
                            Dim frm As FrmVts03 = AbreEnvios(9403)
                            Dim guarda = Sub()
                                             Llama(frm, "tstGuardarCambiosEP_Click", frm, EventArgs.Empty)
                                             Espera(Function() Not CType(Campo(frm, "BackgroundWorker5"), ComponentModel.BackgroundWorker).IsBusy)
                                             Pausa(0.5)
                                         End Sub
                            For Each parte In {New With {.cant = "3", .dias = 5}, New With {.cant = "7", .dias = 12}}
                                CType(Campo(frm, "dtpDFechaEP"), DateTimePicker).Value = Today.AddDays(parte.dias)
                                ' la cantidad por surtir llega con la recarga de las entregas (BackgroundWorker3)
                                Espera(Function() CType(Campo(frm, "txtDCantSur"), TextBox).Text <> "")
                                CType(Campo(frm, "txtDCantPar"), TextBox).Text = parte.cant
                                Llama(frm, "tstCrearEP_Click", frm, EventArgs.Empty)
                                guarda()
                                If parte.cant = "3" Then
                                    Assert.Equal("El total de unidades parciales no puede ser menor que lo solicitado por el cliente", CType(Campo(frm, "lblMensajes"), Label).Text)
                                    Assert.True(CType(Campo(frm, "pnlDPartida"), Panel).Enabled)
                                End If
                            Next
                            ' la rejilla muestra las entregas guardadas, ya con su ident
                            Dim entregas As DataGridView = CType(Campo(frm, "dgvEntregasP"), DataGridView)
                            Assert.Equal(2, entregas.RowCount)
                            Assert.True(entregas.Rows.Cast(Of DataGridViewRow).All(Function(r) Not IsDBNull(r.Cells("ident").Value)))
                            EligePedido(frm, 9406)
                            OdbConnection.iDecimalesUnidades = 1
                            Teclea(frm, "txtDCantPar_KeyPress", CType(Campo(frm, "txtDCantPar"), TextBox), "12.0")
                            Assert.Equal("12.0", CType(Campo(frm, "txtDCantPar"), TextBox).Text)
                            Llama(frm, "tstCrearEP_Click", frm, EventArgs.Empty)
                            guarda()
                            Assert.Equal("El total de unidades parciales no puede ser menor que lo solicitado por el cliente", CType(Campo(frm, "lblMensajes"), Label).Text)
                            EligePedido(frm, 9403)
                            frm.Close()
                        End Sub)
            Assert.Empty(avisos)
            Assert.Equal(2, Sql("SELECT CANTIDAD FROM log_entregas_parciales WHERE FPEDIDO=@p0", 9403).Rows.Count)
        Finally
            t.Stop()
            OdbConnection.iDecimalesUnidades = decimales
            BorraPedido(9403)
            BorraPedido(9406)
        End Try
    End Sub

    ' Un pedido de dos partidas, la primera sin fecha del cliente: al elegirlo avisa "No existe la fecha del
    ' cliente…" y la forma no queda bloqueada: se elige la segunda partida, que carga su cantidad pendiente y
    ' habilita Guardar; luego otro pedido (9405), que muestra sus partidas, y Salir cierra la forma.
    <Fact>
    Public Sub EnviosParcialesSigueTrasElAvisoSinFechaDelCliente()
        AbreEmpresaDemo()
        SiembraPedido(9405)
        SiembraPedido(9404)
        Sql("DELETE FROM fecha_cliente WHERE cfolio=@p0", 9404)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CFECHAEXTRA) VALUES (94041, 9404, 2, 2, 1, 2.5, 2.5, 20, @p0)", Today.AddDays(10))
        Sql("INSERT INTO fecha_cliente (cfolio, cidmovim01, cfechaex01, nummovfc) VALUES (9404, 94041, @p0, 0)", Today.AddDays(10))
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Try
            EnCulturaMx(Sub()
                            Dim frm As New FrmVts03
                            frm.Show()
                            Dim recargo As Boolean = False
                            AddHandler CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker).RunWorkerCompleted, Sub() recargo = True
                            Dim entregas As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker3"), ComponentModel.BackgroundWorker)
                            Espera(Function() recargo AndAlso Not entregas.IsBusy)
                            Pausa(0.5)
                            Dim pedidos As DataGridView = CType(Campo(frm, "dgvPedidos"), DataGridView)
                            If CStr(pedidos.CurrentRow.Cells("folioP").Value) <> "9404" Then
                                recargo = False
                                pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("folioP").Value) = "9404").Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                Espera(Function() recargo)
                                Pausa(0.5)
                            End If
                            Assert.Equal("No existe la fecha del cliente, favor de verificarlo", CType(Campo(frm, "lblMensajes"), Label).Text)
                            Dim detalles As DataGridView = CType(Campo(frm, "dgvDetallesP"), DataGridView)
                            Assert.True(detalles.Enabled)
                            Dim cargo As Boolean = False
                            AddHandler entregas.RunWorkerCompleted, Sub() cargo = True
                            detalles.CurrentCell = detalles.Rows(1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                            Espera(Function() cargo)
                            Pausa(0.3)
                            Assert.Equal("2.500", CType(Campo(frm, "txtDCantSur"), TextBox).Text)
                            Assert.True(CType(Campo(frm, "tstGuardarCambiosP"), ToolStripButton).Enabled)
                            recargo = False
                            pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("folioP").Value) = "9405").Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                            Espera(Function() recargo AndAlso Not entregas.IsBusy)
                            Pausa(0.5)
                            Assert.Equal({"9405"}, detalles.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("folioD").Value)).Distinct().ToArray())
                            Assert.True(CType(Campo(frm, "tstSalir"), ToolStripButton).Enabled)
                            Llama(frm, "tstSalir_Click", frm, EventArgs.Empty)
                            Assert.True(frm.IsDisposed)
                        End Sub)
            Assert.Empty(avisos)
        Finally
            t.Stop()
            BorraPedido(9404)
            BorraPedido(9405)
        End Try
    End Sub

    ' "Guardar" lleva los cambios del pedido y de su partida al host y, con la clave y dos "Sí", las fechas
    ' nuevas del cliente (fecha_cliente) y de entrega (partida y planeación).
    <Fact>
    Public Sub CambiosDelPedidoSeGuardanEnElHost()
        AbreEmpresaDemo()
        SiembraPedido(9410)
        Dim avisos As New List(Of String)
        Dim si As Timer = ContestaSi(avisos)
        AddHandler si.Tick, Sub() If Not si.Enabled AndAlso avisos.Count = 1 Then si.Start() ' también la segunda pregunta
        Dim t As Timer = CierraAvisos(avisos)
        Dim preguntas As String() = Nothing
        Try
            EnCulturaMx(Sub()
                            Dim frm As FrmVts03 = AbreEnvios(9410)
                            CType(Campo(frm, "txtPPCliente"), TextBox).Text = "OC-9410"
                            CType(Campo(frm, "txtPObserva"), TextBox).Text = "urgente"
                            CType(Campo(frm, "txtDObserva"), TextBox).Text = "caja chica"
                            CType(Campo(frm, "dtpDFechaCliN"), DateTimePicker).Value = Today.AddDays(15)
                            CType(Campo(frm, "dtpDFechaEN"), DateTimePicker).Value = Today.AddDays(20)
                            CType(Campo(frm, "mskAcceso"), MaskedTextBox).Text = "admin"
                            Dim guardado As Boolean = False
                            AddHandler CType(Campo(frm, "BackgroundWorker4"), ComponentModel.BackgroundWorker).RunWorkerCompleted, Sub() guardado = True
                            Llama(frm, "tstGuardarCambiosP_Click", frm, EventArgs.Empty)
                            Espera(Function() guardado)
                            preguntas = avisos.ToArray()
                            ' Salir cierra la forma sin volver a leer las partidas de la rejilla que se vacía
                            Llama(frm, "tstSalir_Click", frm, EventArgs.Empty)
                            Assert.False(CType(Campo(frm, "BackgroundWorker2"), ComponentModel.BackgroundWorker).IsBusy)
                        End Sub)
            Assert.Equal({"¿Desea modificar la fecha del cliente?", "¿Desea modificar la fecha de entrega nueva?"}, preguntas)
            Dim pedido As DataRow = Sql("SELECT CTEXTOEXTRA1, COBSERVACIONES FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9410).Rows(0)
            Assert.Equal({"OC-9410", "urgente"}, {CStr(pedido(0)), CStr(pedido(1))})
            Dim partida As DataRow = Sql("SELECT COBSERVAMOV, CFECHAEXTRA FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9410).Rows(0)
            Assert.Equal("caja chica", CStr(partida(0)))
            Assert.Equal(Today.AddDays(20), CDate(partida(1)))
            Assert.Equal(Today.AddDays(20), CDate(Sql("SELECT cfechaex01 FROM planea_produccion WHERE cidmovim01=@p0", 9410).Rows(0)(0)))
            Dim cliente As DataRow = Sql("SELECT cfechaex01, nummovfc FROM fecha_cliente WHERE cidmovim01=@p0", 9410).Rows(0)
            Assert.Equal(Today.AddDays(15), CDate(cliente(0)))
            Assert.Equal(1, CInt(cliente(1)))
        Finally
            t.Stop()
            si.Stop()
            BorraPedido(9410)
        End Try
    End Sub

    ' Pedidos (FrmVts08) da de alta la dirección del cliente con altaClienteDir: un número exterior que
    ' llena su campo (15) se guarda sin su último carácter, el lugar del nulo que cierra el campo.
    <Fact>
    Public Sub DireccionConNumeroExteriorDelLargoDelCampoSeDaDeAlta()
        AbreEmpresaDemo()
        Dim sdk As New ClsFuncionesSDK
        sdk.iniciaSDK()
        Try
            sdk.altaClienteDir("C001", "Av. Vallarta", "KM 12.5 Nave 7B", "", "Centro", "44100", "3312345678", "", "", "", "", "",
                               "Guadalajara", "Jalisco", "México", 0, "0", "Zapopan")
        Finally
            sdk.terminaSDK()
        End Try
        Assert.Equal("KM 12.5 Nave 7", New CLSdevuelveDts().DevuelveValor("CNUMEROEXTERIOR", "admDomicilios",
                     "WHERE CNOMBRECALLE='Av. Vallarta' AND CIDCATALOGO=1 ORDER BY CIDDIRECCION DESC"))
    End Sub

    ' FrmVts08 no se arma en Mono: una instancia sin diseño con sus ayudantes de datos y los controles nombrados.
    Private Shared Function Vts08SinDiseno(ParamArray controles As String()) As FrmVts08
        Dim frm As FrmVts08 = SinDiseno(Of FrmVts08)()
        Asigna(frm, "IClsDevuelveDts", New CLSdevuelveDts)
        Asigna(frm, "IClsManttoTablas", New ClsManttoTablas)
        For Each nombre As String In controles
            Dim p As PropertyInfo = GetType(FrmVts08).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            p.SetValue(frm, Activator.CreateInstance(p.PropertyType))
        Next
        Return frm
    End Function

    ' Pedidos (FrmVts08), botón de la dirección fiscal: la dirección fiscal del cliente en admDomicilios
    ' llena calle, número exterior, colonia y municipio.
    <Fact>
    Public Sub DireccionFiscalDelClienteSeCargaEnElPedido()
        AbreEmpresaDemo()
        Sql("DELETE FROM admDomicilios WHERE CIDCATALOGO=@p0 AND CTIPOCATALOGO=1", 9431)
        Sql("INSERT INTO admDomicilios (CIDDIRECCION, CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CNUMEROEXTERIOR, CCOLONIA, CMUNICIPIO) " &
            "VALUES (@p0, @p0, 1, 0, 'Av. Juarez', '12', 'Centro', 'Zapopan')", 9431)
        Try
            Dim cajas As String() = {"txtCalle", "txtNumInt", "txtNumExt", "txtColonia", "txtCp", "txtMunip", "txtCiudad", "txtedo", "txtpais", "txtTel1", "txtTel2", "txtTel3", "txtTel4", "txtPag", "txtCorreo"}
            Dim frm As FrmVts08 = Vts08SinDiseno(cajas)
            Asigna(frm, "idCliente", "9431")
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "ToolStripButton10_Click", frm, EventArgs.Empty)
            End Using
            Assert.Empty(avisos)
            Assert.Equal({"Av. Juarez", "12", "Centro", "Zapopan"}, {"txtCalle", "txtNumExt", "txtColonia", "txtMunip"}.Select(Function(c) CType(Campo(frm, c), TextBox).Text).ToArray())
        Finally
            Sql("DELETE FROM admDomicilios WHERE CIDCATALOGO=@p0 AND CTIPOCATALOGO=1", 9431)
        End Try
    End Sub

    ' Pedidos (FrmVts08), guardar los cambios de un pedido (gravarMov): el impuesto por omisión de la
    ' empresa queda en 0 mientras se graban las partidas; una partida con la cantidad en blanco corta el
    ' guardado con un error y el impuesto vuelve a su valor.
    <Fact>
    Public Sub ImpuestoDeLaEmpresaVuelveTrasUnErrorAlGuardarElPedido()
        AbreEmpresaDemo()
        SiembraPedido(9432)
        Dim antes As Object = Sql("SELECT CIMPUESTO1 FROM admParametros").Rows(0)(0)
        Sql("UPDATE admParametros SET CIMPUESTO1=16")
        Dim sdk As New ClsFuncionesSDK
        sdk.iniciaSDK()
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("txtFolio", "txtCodAgente", "txtConcepto", "DgvPedidos", "CidMov", "Ccodigo", "Cfechaext", "Ccantidad")
            Asigna(frm, "iva", 16.0)
            Asigna(frm, "sSerie", "")
            CType(Campo(frm, "txtFolio"), TextBox).Text = "9432"
            CType(Campo(frm, "txtConcepto"), TextBox).Text = "2"
            Dim grid As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
            For Each columna As String In {"CidMov", "Ccodigo", "Cfechaext", "Ccantidad"}
                grid.Columns.Add(CType(Campo(frm, columna), DataGridViewColumn))
            Next
            grid.Rows.Add("9432", "PT001", Today.AddDays(10), "")
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Assert.Throws(Of TargetInvocationException)(Sub() Llama(frm, "gravarMov", 9432))
            End Using
            Assert.Equal(16.0, CDbl(Sql("SELECT CIMPUESTO1 FROM admParametros").Rows(0)(0)))
        Finally
            sdk.terminaSDK()
            Sql("UPDATE admParametros SET CIMPUESTO1=@p0", antes)
            BorraPedido(9432)
        End Try
    End Sub

    ' Pedidos (FrmVts08; no se arma en Mono: instancia sin diseño con sus columnas, ocultas y editables
    ' como las deja el diseño): un concepto que pide editables (4) el precio, el comisionista, los textos 1
    ' y 3, la fecha extra y el importe 2, y de sólo lectura el neto (5) y la referencia (3), deja así esas
    ' columnas del renglón; con el neto en 28, el neto queda visible y editable.
    <Fact>
    Public Sub PedidoMuestraLasColumnasComoLasPideSuConcepto()
        AbreEmpresaDemo()
        Sql("DELETE FROM admConceptos WHERE CIDCONCEPTODOCUMENTO = 9581")
        Sql("INSERT INTO admConceptos (CIDCONCEPTODOCUMENTO, CCODIGOCONCEPTO, CUSAPRECIO, CUSANETO, CUSAREFERENCIA, CUSACOMVTA, CUSATEXTOEXTRA1, CUSATEXTOEXTRA3, CUSAFECHAEXTRA, CUSAIMPORTEEXTRA2) " &
            "VALUES (9581, '9581', 4, 5, 3, 4, 4, 4, 4, 4)")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno()
            Asigna(frm, "iIdConcep", 9581)
            Dim columnas As New Dictionary(Of String, DataGridViewColumn)
            For Each nombre As String In {"Cnombre", "Calmacen", "Cexistencias", "Cprecio", "Cneto", "Ctotal", "CReferencia", "CcomVenta", "Ctexto1", "Ctexto2", "Ctexto3", "Cfechaext",
                                          "Cimporte1", "Cimporte2", "Cimporte3", "Cimporte4", "Csegcont", "Cobserv", "Cdescuento2", "Cdescuento1", "CporcenIva", "CIva", "Ccantidad", "Cunidad"}
                columnas(nombre) = New DataGridViewTextBoxColumn With {.Name = nombre, .Visible = False}
                GetType(FrmVts08).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(frm, columnas(nombre))
            Next
            Llama(frm, "inicializaConcepto")
            For Each nombre As String In {"Cprecio", "CcomVenta", "Ctexto1", "Ctexto3", "Cfechaext", "Cimporte2"}
                Assert.True(columnas(nombre).Visible AndAlso Not columnas(nombre).ReadOnly, nombre & " no quedó visible y editable")
            Next
            For Each nombre As String In {"Cneto", "CReferencia"}
                Assert.True(columnas(nombre).Visible AndAlso columnas(nombre).ReadOnly, nombre & " no quedó visible y de sólo lectura")
            Next
            Sql("UPDATE admConceptos SET CUSANETO = 28 WHERE CIDCONCEPTODOCUMENTO = 9581")
            Llama(frm, "inicializaConcepto")
            Assert.True(columnas("Cneto").Visible AndAlso Not columnas("Cneto").ReadOnly, "Cneto (28) no quedó visible y editable")
        Finally
            Sql("DELETE FROM admConceptos WHERE CIDCONCEPTODOCUMENTO = 9581")
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño), Producir con la contraseña del usuario en un pedido de serie
    ' "O'" (partida 1 en explosión) de un cliente dentro de su crédito: con "Sí" a la pregunta el pedido pasa a
    ' Lista de Materiales (estado 20), sin aviso de crédito, y pierde la marca de crédito (CIMPORTEEXTRA1).
    <Fact>
    Public Sub ProducirUnPedidoConApostrofoEnLaSerie()
        AbreEmpresaDemo()
        SiembraPedido(9437)
        Sql("UPDATE admDocumentos SET CSERIEDOCUMENTO=@p1, CIMPORTEEXTRA1=1 WHERE CIDDOCUMENTO=@p0", 9437, "O'")
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (@p0, 1, 'Ventas', 'P', @p1, 1, 0)", 9437, "O'")
        Sql("INSERT INTO estruc_producto (padre, codigo, idprodu01) VALUES ('0', 'E9437', 1)")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("txtFolio", "Txtserie", "TxtCodigo", "txtPwd", "TxtNombre", "LblInfo", "picMensajes", "LblEdo", "dtpFechaPed", "Ccodigo", "Cnombre", "CidMov", "Cfechaext", "Ccantidad")
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            Asigna(frm, "IClsAutomatizacionOffice", New ClsAutomatizacionOffice)
            Asigna(frm, "claveUser", "admin")
            frm.txtFolio.Text = "9437" : frm.Txtserie.Text = "O'" : frm.TxtCodigo.Text = "C001" : frm.txtPwd.Text = "admin"
            frm.DgvPedidos = New DataGridView
            frm.DgvPedidos.Columns.AddRange(frm.Ccodigo, frm.Cnombre, frm.CidMov, frm.Cfechaext, frm.Ccantidad)
            frm.DgvPedidos.Rows.Add("PT001", "PRODUCTO TERMINADO UNO", "9437", Today.AddDays(10), "10")
            Dim avisos As New List(Of String)
            Using si As Timer = ContestaSi(avisos), t As Timer = CierraAvisos(avisos)
                Llama(frm, "tsbProd_Click", frm, EventArgs.Empty)
            End Using
            Assert.True(CInt(Sql("SELECT CIMPORTEEXTRA1 FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9437).Rows(0)(0)) = 0 AndAlso
                        CInt(Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0 AND serie=@p1", 9437, "O'").Rows(0)(0)) = 20, String.Join(" | ", avisos))
        Finally
            Sql("DELETE FROM estruc_producto WHERE codigo = 'E9437'")
            BorraPedido(9437)
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño), al mandar a producir un pedido de cliente de stock con 3
    ' días requeridos (configuración 14): un renglón sin fecha de cliente seguido de uno con fecha a 30
    ' días se avisa y detiene el envío (fechacli = 1).
    <Fact>
    Public Sub PedidoConUnRenglonSinFechaDeClienteNoSeManda()
        AbreEmpresaDemo()
        Dim config As DataTable = Sql("SELECT valor, validar FROM tblconfiguraciontk WHERE ident = 14")
        Sql("UPDATE tblconfiguraciontk SET valor = 3, validar = 1 WHERE ident = 14")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("Ccodigo", "Cnombre", "Cfechaext")
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            Asigna(frm, "varClienteStock", CByte(1))
            frm.DgvPedidos = New DataGridView With {.AllowUserToAddRows = False}
            frm.DgvPedidos.Columns.AddRange(frm.Ccodigo, frm.Cnombre, frm.Cfechaext)
            frm.DgvPedidos.Rows.Add("PT001", "PRODUCTO TERMINADO UNO", "")
            frm.DgvPedidos.Rows.Add("PT002", "PRODUCTO TERMINADO DOS", FormatDateTime(Today.AddDays(30), DateFormat.ShortDate))
            Dim avisos As New List(Of String)
            Dim resultado As Byte
            Using CierraAvisos(avisos)
                resultado = CByte(Llama(frm, "fechacli"))
            End Using
            Assert.Equal(1, CInt(resultado))
            Assert.Contains(avisos, Function(a) a.Contains("no tienen fecha de cliente") AndAlso a.Contains("PT001"))
        Finally
            For Each r As DataRow In config.Rows
                Sql("UPDATE tblconfiguraciontk SET valor = @p0, validar = @p1 WHERE ident = 14", r("valor"), r("validar"))
            Next
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño): el seguimiento de la partida 1 de un pedido de serie "O'"
    ' pasa al estado 1 (embarque) y la bitácora lo registra.
    <Fact>
    Public Sub SeguimientoDeUnPedidoConApostrofoEnLaSerie()
        AbreEmpresaDemo()
        BorraPedido(9433)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (@p0, 0, 'Ventas', 'P', @p1, 1, 0)", 9433, "O'")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("txtFolio", "Txtserie", "ChkEtiqueta", "ChkReetiqueta")
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            frm.txtFolio.Text = "9433"
            frm.Txtserie.Text = "O'"
            Llama(frm, "seguimientos", 1, "0", 1)
            Assert.Equal(1, Sql("SELECT estado FROM seguimientolog WHERE cfolio=@p0 AND serie=@p1 AND estado=1", 9433, "O'").Rows.Count)
        Finally
            BorraPedido(9433)
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño): la partida 1 que ya tiene seguimiento (estado 0) cambia al
    ' estado 1 en ese mismo renglón, sin que se agregue otro.
    <Fact>
    Public Sub SeguimientoExistenteCambiaDeEstadoSinDuplicarse()
        AbreEmpresaDemo()
        BorraPedido(9434)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (@p0, 0, 'Ventas', 'P', '', 1, 0)", 9434)
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("txtFolio", "Txtserie", "ChkEtiqueta", "ChkReetiqueta")
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            frm.txtFolio.Text = "9434"
            Llama(frm, "seguimientos", 1, "0", 1)
            Assert.Equal({1}, Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0", 9434).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Finally
            BorraPedido(9434)
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño): la solicitud de suspensión de un pedido en estado 2, con un
    ' motivo, la contraseña del usuario y "Sí", queda en la bitácora de seguimiento sin otro aviso.
    <Fact>
    Public Sub SolicitudDeSuspensionQuedaEnLaBitacora()
        AbreEmpresaDemo()
        BorraPedido(9435)
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("txtFolio", "txtPwd", "CmbMotivo", "ChkEtiqueta", "ChkReetiqueta", "LblInfo", "picMensajes", "pnlOpciones", "pnlMsg", "grbDetalle", "pnlTotales", "bgwLlenar")
            Asigna(frm, "ICLSLlenaControl", New CLSLlenaControl)
            Asigna(frm, "IClsAutomatizacionOffice", New ClsAutomatizacionOffice)
            Asigna(frm, "claveUser", "admin")
            frm.estado = "2"
            frm.txtFolio.Text = "9435"
            frm.txtPwd.Text = "admin"
            Dim motivos As New DataTable
            motivos.Columns.Add("Ident", GetType(Integer))
            motivos.Columns.Add("Descrip")
            motivos.Rows.Add(7, "A petición del cliente")
            frm.CmbMotivo.BindingContext = New BindingContext
            frm.CmbMotivo.DisplayMember = "Descrip"
            frm.CmbMotivo.ValueMember = "Ident"
            frm.CmbMotivo.DataSource = motivos
            Dim avisos As New List(Of String)
            Using si As Timer = ContestaSi(avisos), t As Timer = CierraAvisos(avisos)
                Llama(frm, "BtnSolicitud_Click", frm, EventArgs.Empty)
            End Using
            Assert.Equal({"Verifica si tu motivo de petición de suspención es el correcto!!"}, avisos.ToArray())
            Assert.Equal(1, Sql("SELECT estado FROM seguimientolog WHERE cfolio=@p0 AND estado=2 AND observacio=7 AND tipodoc='P'", 9435).Rows.Count)
        Finally
            BorraPedido(9435)
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño), cliente de stock: 24 piezas de un producto de código "PZA 1/2'"
    ' que se empaca de 12 en 12 dan la cantidad sugerida de 24.
    <Fact>
    Public Sub FactorDeEmpaqueDeUnProductoConApostrofoEnElCodigo()
        AbreEmpresaDemo()
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=@p0", 9436)
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CIMPORTEEXTRA1) VALUES (@p0, @p1, 'TUBO MEDIA PULGADA', 12)", 9436, "PZA 1/2'")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno()
            Asigna(frm, "varClienteStock", CByte(1))
            Dim args As Object() = {24.0, "PZA 1/2'", "TUBO MEDIA PULGADA", 0.0}
            Using CierraAvisos(New List(Of String))
                GetType(FrmVts08).GetMethod("factor", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(Double).MakeByRefType(), GetType(String).MakeByRefType(), GetType(String).MakeByRefType(), GetType(Double).MakeByRefType()}, Nothing).Invoke(frm, args)
            End Using
            Assert.Equal(24.0, CDbl(args(3)))
        Finally
            Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=@p0", 9436)
        End Try
    End Sub

    ' Pedidos (FrmVts08, instancia sin diseño), Aceptar del panel de fórmulas de la partida 1 con la fórmula
    ' de su componente en la lista (como la deja desplegarFormula): la primera vez la agrega a las del
    ' documento; aceptada de nuevo tras cambiar la fórmula, la misma partida y componente queda una sola vez,
    ' con el nuevo resultado.
    <Fact>
    Public Sub FormulaAceptadaDosVecesQuedaUnaVezConElUltimoResultado()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblFormulas WHERE idnomform='F9438'")
        Sql("INSERT INTO tblFormulas (idnomform, formula) VALUES ('F9438', '2.5*4')")
        Dim id As String = Sql("SELECT idformula FROM tblFormulas WHERE idnomform='F9438'").Rows(0)(0).ToString
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, comp_mt, formula) VALUES ('E9438', 'E9438-1', 'MP001', 2, 3, @p0)", id & ":2.5*4")
        Try
            Dim frm As FrmVts08 = Vts08SinDiseno("bgwLlenar", "pnlOpciones", "pnlMsg", "grbDetalle", "pnlTotales", "pnlFormulas", "grbEncabezado", "ToolStrip1")
            Asigna(frm, "lstFormulas", New List(Of String) From {"MP001!MATERIA PRIMA UNO!3!" & id & ":2.5*4!E9438-1"})
            Asigna(frm, "lstFrmDocto", New List(Of String))
            frm.DgvPedidos = New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 1, .BindingContext = New BindingContext}
            frm.DgvPedidos.Rows.Add("PT001")
            frm.DgvPedidos.CurrentCell = frm.DgvPedidos.Item(0, 0)
            frm.dgvValorFormula = New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 4}
            frm.dgvValorFormula.Rows.Add("", "", "MP001", "E9438-1")
            Llama(frm, "TsbAceptaForm_Click", frm, EventArgs.Empty)
            Sql("UPDATE tblFormulas SET formula='3*4' WHERE idnomform='F9438'")
            Llama(frm, "TsbAceptaForm_Click", frm, EventArgs.Empty)
            Assert.Equal({id & ":3*4:2:1:12:E9438-1"}, CType(Campo(frm, "lstFrmDocto"), List(Of String)).ToArray())
        Finally
            Sql("DELETE FROM estruc_producto WHERE padre='E9438'")
            Sql("DELETE FROM tblFormulas WHERE idnomform='F9438'")
        End Try
    End Sub
End Class
