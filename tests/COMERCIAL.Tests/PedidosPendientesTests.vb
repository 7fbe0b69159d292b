Imports Xunit

' Ventas: pedidos pendientes por entregar (FrmGen10) y la captura de
' características de un renglón (Frmvts09, abierta desde la orden de producción FrmPln06), contra
' la empresa demo del SQL Server suplente. Folios y claves 9230-9299.
Public Class PedidosPendientesTests



    ' El pedido 9230 de dos partidas (PT001 por 10, 6 pendientes, entrega 15/06/2030, fecha del cliente
    ' 20/06/2030; MP001 por 2.5) en el estado 9233, cada partida con su seguimiento, y un documento del
    ' concepto 1027 que reserva 4 y 1.5 de ellas; una tercera, MP002 por 3.75, sin reservar ni entregar.
    Private Shared Sub SiembraPedido()
        BorraPedido()
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CTOTALUNIDADES, CUNIDADESPENDIENTES, CCANCELADO, CTEXTOEXTRA1) " &
            "VALUES (9230, 2, 2, '', 9230, @p0, 1, 'CLIENTE DEMO SA DE CV', 12.5, 8.5, 0, 'OC-9230'), (9231, 2, 1027, '', 9231, @p0, 1, 'CLIENTE DEMO SA DE CV', 5.5, 0, 0, '')", New Date(2030, 6, 1))
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CUNIDADES, CUNIDADESPENDIENTES, CFECHAEXTRA, COBSERVAMOV, CIDMOVTOORIGEN) " &
            "VALUES (9230, 9230, 1, 1, 10, 6, @p0, 'URGENTE', 0), (9232, 9230, 2, 2, 2.5, 2.5, @p0, '', 0), (9234, 9230, 3, 3, 3.75, 3.75, @p0, '', 0), (9231, 9231, 1, 1, 4, 0, @p0, '', 9230), (9233, 9231, 2, 2, 1.5, 0, @p0, '', 9232)", New Date(2030, 6, 15))
        Sql("INSERT INTO fecha_cliente (cfolio, cidmovim01, cfechaex01, nummovfc) VALUES (9230, 9230, @p0, 0)", New Date(2030, 6, 20))
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, depto, ctipodoc) VALUES (9233, 'EN PRODUCCION', 'EN PRODUCCION', 'Ventas', 10)")
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo, fecha) VALUES (9230, 9233, 'Ventas', 'P', '', 1, 0, @p0), (9230, 9233, 'Ventas', 'P', '', 2, 0, @p0), (9230, 9233, 'Ventas', 'P', '', 3, 0, @p0)", New Date(2030, 6, 1))
    End Sub

    Private Shared Sub BorraPedido()
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO IN (9230, 9231)")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9230, 9231)")
        Sql("DELETE FROM fecha_cliente WHERE cfolio=9230")
        Sql("DELETE FROM seguimiento WHERE cfolio=9230")
        Sql("DELETE FROM tblconceptostk WHERE ident=9233 AND ctipodoc=10")
    End Sub

    ' Trabajo, desde el menú (Pedidos Pendientes por Entregar): Consultar con el tipo de pedido, el rango de
    ' entrega y el estado elegido: el libro "Pendientes" y su PDF salen bajo C:\ReportesProduccion (aquí,
    ' relativo a la carpeta actual), con un bloque por partida (cada una una vez), su número de movimiento,
    ' la orden del cliente y la fecha del cliente.
    <Fact>
    Public Sub ConsultarHaceElLibroDeLosPedidosPendientes()
        AbreEmpresaDemo()
        SiembraPedido()
        Dim nombre As String = "PedidosPendientes" & Now.Day & "-" & Now.Month & "-" & Now.Year
        Dim avisos As New List(Of String)
        Try
            ' La forma escribe la fecha del servidor en los selectores dd/MM/yyyy como texto de la cultura.
            LibroDelReporte("rpt9230", "*" & nombre, Sub() EnCulturaMx(Sub()
                EnLaOpcion(Of FrmGen10)("M10003", avisos, Sub(frm)
                    Dim estados As DataGridView = CType(Campo(frm, "dgvTipEstatus"), DataGridView)
                    Espera(Function() estados.DataSource IsNot Nothing)
                    Assert.Empty(avisos)
                    ' F3 del pedido: el concepto de pedidos (documento modelo 2) es el 2 que une la consulta.
                    Using elige As Timer = EligeEnBusqueda("2", avisos)
                        Llama(frm, "Button1_Click", frm, EventArgs.Empty)
                    End Using
                    ' Día = mes en los límites: el filtro los pasa como texto dd/MM/yyyy.
                    CType(Campo(frm, "dtpFechaIni"), DateTimePicker).Value = New Date(2030, 1, 1)
                    CType(Campo(frm, "dtpFechaFin"), DateTimePicker).Value = New Date(2030, 12, 12)
                    estados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ident").Value) = 9233).Cells("selec").Value = 1
                    Llama(frm, "tstConsulta_Click", frm, EventArgs.Empty)
                    Assert.Empty(avisos)
                    ' la franja de mensajes muestra su texto
                    Assert.True(CType(Campo(frm, "pnlMsg"), Control).ClientRectangle.Contains(CType(Campo(frm, "lblMensajes"), Control).Bounds))
                End Sub)
            End Sub),
            Sub(libro)
                Dim hoja = libro.Worksheet("Pendientes")
                Dim bloques = hoja.Column(7).CellsUsed().Where(Function(c) c.GetString() = "Folio").ToList()
                Assert.Equal(3, bloques.Count)
                Dim fila As Integer = bloques.Single(Function(c) hoja.Cell(c.Address.RowNumber + 4, 7).GetString() = "PT001").Address.RowNumber
                Assert.Equal("9230", hoja.Cell(fila, 8).GetString())
                Assert.Equal("EN PRODUCCION", hoja.Cell(fila + 1, 10).GetString())
                Assert.StartsWith("20/06/2030", hoja.Cell(fila + 2, 8).GetString())
                Assert.Equal(4.0, hoja.Cell(fila + 4, 10).GetDouble())
                ' Surtida: lo que surtieron de cada partida los documentos que la tienen de origen
                Assert.Equal(4.0, hoja.Cell(fila + 3, 10).GetDouble())
                Dim otra As Integer = bloques.Single(Function(c) hoja.Cell(c.Address.RowNumber + 4, 7).GetString() = "MP001").Address.RowNumber
                Assert.Equal(1.5, hoja.Cell(otra + 3, 10).GetDouble())
                Assert.Equal("URGENTE", hoja.Cell(fila + 5, 8).GetString())
                Assert.Equal({"1", "OC-9230"}, {hoja.Cell(fila + 6, 8).GetString(), hoja.Cell(fila + 6, 10).GetString()})
            End Sub)
        Finally
            BorraPedido()
        End Try
    End Sub
    ' PT9230 lleva existencias por característica (control 3) con la característica COLOR9230 de
    ' valores ROJO y AZUL, y tiene estructura (la orden de producción la pide).
    Private Shared Sub SiembraProducto()
        BorraProducto()
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CIDUNIDADBASE, CCONTROLEXISTENCIA, CIDPADRECARACTERISTICA1, CSTATUSPRODUCTO, CTIPOPRODUCTO) VALUES (9230, 'PT9230', 'PRODUCTO POR COLOR', 1, 3, 9230, 1, 1)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, nombre, cantidad) VALUES ('0', 'PT9230', 'PT9230', 9230, 'PRODUCTO POR COLOR', 1)")
        Sql("INSERT INTO admCaracteristicas (CIDCARACTERISTICA, CIDPADRECARACTERISTICA, CNOMBRECARACTERISTICA) VALUES (9230, 9230, 'COLOR9230')")
        Sql("INSERT INTO admCaracteristicasValores (CIDVALORCARACTERISTICA, CIDPADRECARACTERISTICA, CVALORCARACTERISTICA, CNEMOCARACTERISTICA) VALUES (9231, 9230, 'ROJO', 'R'), (9232, 9230, 'AZUL', 'A')")
    End Sub

    Private Shared Sub BorraProducto()
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=9230")
        Sql("DELETE FROM estruc_producto WHERE idprodu01=9230")
        Sql("DELETE FROM admCaracteristicas WHERE CIDCARACTERISTICA=9230")
        Sql("DELETE FROM admCaracteristicasValores WHERE CIDPADRECARACTERISTICA=9230")
    End Sub

    ' Trabajo: Frmvts09 para un renglón de PT9230 abre una columna por valor de COLOR9230; se
    ' capturan 3 rojos y 2 azules (Total 5) y Aceptar cierra el diálogo sin avisos. (Aceptar recorre
    ' los renglones hasta RowCount-2: el único renglón de captura no pasa a lstCaracteristicas.)
    <Fact>
    Public Sub CaracteristicasDelRenglonSeCapturanDesdeLaOrden()
        AbreEmpresaDemo()
        SiembraProducto()
        OdbConnection.lstCaracteristicas.Clear()
        ' La opción 44 (planeación) que lee la orden al abrirse; una empresa nueva no la trae.
        Dim sinOpcion44 As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=44").Rows.Count = 0
        If sinOpcion44 Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (44, 0, 'Validar fechas', 0, 102)")
        Dim avisos As New List(Of String)
        Dim columnas As String = "", total As String = ""
        Dim digito As New KeyPressEventArgs("3"c)
        Dim dialogo As New Timer With {.Interval = 300}
        AddHandler dialogo.Tick, Sub()
                                     Dim f As Frmvts09 = Application.OpenForms.OfType(Of Frmvts09).FirstOrDefault()
                                     If f Is Nothing OrElse Not f.Visible Then Return
                                     dialogo.Stop()
                                     Dim g As DataGridView = f.DgvValores
                                     ' Las columnas de los valores salen de una consulta sin orden fijo: se listan en orden
                                     ' alfabético entre la característica y el total, y cada una se busca por su valor.
                                     Dim titulos As String() = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
                                     Array.Sort(titulos, 1, titulos.Length - 2)
                                     columnas = String.Join(",", titulos)
                                     g(0, 0).Value = "Producto"
                                     Llama(f, "Valid", g, digito)
                                     For Each valor In {Tuple.Create("ROJO", "3"), Tuple.Create("AZUL", "2")}
                                         Dim columna As Integer = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = valor.Item1).Index
                                         g(columna, 0).Value = valor.Item2
                                         Llama(f, "DgvValores_CellEndEdit", g, New DataGridViewCellEventArgs(columna, 0))
                                     Next
                                     total = CStr(g(3, 0).Value)
                                     Llama(f, "ToolStripButton5_Click", f, EventArgs.Empty)
                                 End Sub
        Try
            ' FrmPln06.obtenerPrd no llega aquí en Mono (lee la columna "calmacen", que se llama
            ' "Calmacen"): se abre como lo hace su catalogoF3 para el último renglón.
            Using t As Timer = CierraAvisos(avisos)
                Dim f As Frmvts09 = COMERCIAL.My.MyProject.Forms.Frmvts09
                f.renglonGrid = 0
                f.banderaG = 0
                f.Label1.Text = "PRODUCTO POR COLOR"
                f.lblElimina.Visible = False
                OdbConnection.GCampo1 = "PT9230"
                dialogo.Start()
                f.ShowDialog()
                f.Dispose()
                Assert.True(avisos.Count = 0, String.Join("|", avisos))
                Assert.Equal("COLOR9230,AZUL,ROJO,Total", columnas)
                Assert.Equal("5", total.Split("."c)(0))
                ' la primera cifra tecleada en una celda se acepta
                Assert.False(digito.Handled)
            End Using
        Finally
            dialogo.Dispose()
            If sinOpcion44 Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102")
            OdbConnection.lstCaracteristicas.Clear()
            BorraProducto()
        End Try
    End Sub
End Class
