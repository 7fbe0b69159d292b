Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Ventas: liberación de crédito en Tesorería (FrmTes01), cierre de pedidos
' (FrmVts02) y validación de pedidos (FrmUti03), contra la empresa demo del SQL Server suplente.
' Folios y claves 9300-9399.
Public Class VentasLiberacionTests

    ' Contesta la pregunta Sí/No que contenga "pregunta" con "respuesta"; los demás avisos se cierran
    ' y su texto queda en avisos.
    Private Shared Function Contesta(pregunta As String, respuesta As DialogResult, avisos As List(Of String)) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       Dim s As String = TextoDelAviso(f)
                                       avisos.Add(s)
                                       If s.Contains(pregunta) Then f.DialogResult = respuesta Else f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ' Un pedido (documento de tipo 2) con una partida de PT001 para el cliente C001, y su seguimiento.
    Private Shared Sub SiembraPedido(folio As Integer, importeExtra As Integer, estado As Integer)
        BorraPedido(folio)
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CFECHA, CFECHAVENCIMIENTO, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CRFC, CNETO, CIMPUESTO1, CTOTAL, CTOTALUNIDADES, CUNIDADESPENDIENTES, CCANCELADO, CIMPORTEEXTRA1, CIMPORTEEXTRA2, CIMPRESO, CNATURALEZA, CTEXTOEXTRA1) " &
            "VALUES (@p0, 2, 2, '', @p0, @p1, @p1, 1, 'CLIENTE DEMO SA DE CV', 'XAXX010101000', 100, 16, 116, 1, 0, 0, @p2, 0, 0, 2, '')", folio, Today, importeExtra)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CIMPORTEEXTRA1, CFECHAEXTRA, COBSERVAMOV) " &
            "VALUES (@p0, @p0, 1, 1, 1, 1, 100, 100, 16, 0, 116, @p1, @p2, '')", folio, importeExtra, Today)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (@p0, @p1, 'Ventas', 'P', '', 1, 0)", folio, estado)
    End Sub

    Private Shared Sub BorraPedido(folio As Integer)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", folio)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0", folio)
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0", folio)
    End Sub

    ' Abre la liberación (espera su carga en segundo plano) y teclea el folio del pedido, como el usuario.
    Private Shared Sub AbreConPedido(frm As FrmVts01, folio As String)
        If Not frm.Visible Then frm.Show()
        Espera(Function() Campo(frm, "dtProducto") IsNot Nothing AndAlso Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
        Pausa(0.5)
        CType(Campo(frm, "TxtNoPedido"), TextBox).Text = folio
        Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
    End Sub

    ' El usuario pasa a la contraseña, teclea la del administrador y pulsa el botón dado.
    Private Shared Sub LiberaConAdmin(frm As FrmVts01, boton As String)
        Dim pwd As TextBox = CType(Campo(frm, "txtPwd"), TextBox)
        pwd.Focus()
        Pausa(0.3)
        pwd.Text = "admin"
        Llama(frm, boton, frm, EventArgs.Empty)
        Pausa(0.5)
    End Sub

    ' Abre el pedido de dos partidas y libera con el botón dado: con la contraseña equivocada no escribe
    ' seguimiento ni envía correo; luego con la buena. El usuario pasa a la contraseña (el LostFocus del
    ' folio vuelve a cargar el pedido).
    Private Shared Sub LiberaConContrasena(frm As FrmVts01, folio As Integer, boton As String, buzon As BuzonSmtp)
        AbreConPedido(frm, folio.ToString)
        Assert.Equal(2, CType(Campo(frm, "DgvPedidos"), DataGridView).RowCount)
        Dim pwd As TextBox = CType(Campo(frm, "txtPwd"), TextBox)
        pwd.Focus()
        Pausa(0.3)
        pwd.Text = "otra"
        Llama(frm, boton, frm, EventArgs.Empty)
        Assert.Empty(Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0", folio).Rows)
        Assert.False(buzon.Recibido)
        pwd.Text = "admin"
        Llama(frm, boton, frm, EventArgs.Empty)
        Pausa(0.5)
    End Sub

    Private Shared Sub SiembraEstado(ident As Integer, clave As String, ctipodoc As Integer)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0 AND ctipodoc=@p1", ident, ctipodoc)
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, depto, ctipodoc) VALUES (@p0, @p1, @p1, 'Tesoreria', @p2)", ident, clave, ctipodoc)
    End Sub

    ' Desde el menú (Tesoreria): un pedido nuevo de dos partidas (unidades pendientes, 1 y 2.5 piezas) que
    ' espera en Tesorería (estado 15) y que Pedidos marcó como excedido (CIMPORTEEXTRA1=1) se carga con su
    ' estado, Embarque habilitado y el total de cada partida; la liberación deja ambas partidas liberadas.
    <Fact>
    Public Sub TesoreriaLiberaElCreditoDeUnPedidoExcedido()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        ' el estado de seguimiento "LIBERADO CRÉDITO" que la empresa trae de tblActualiza
        Dim estadoLiberado As Integer = CInt(Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=10 AND clave=@p0", "LIBERADO CRÉDITO").Rows(0)(0))
        SiembraEstado(9302, "T", 40)
        SiembraPedido(9300, 1, 15)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CFECHAEXTRA) VALUES (93001, 9300, 2, 1, 2.5, 2.5, 20, 50, 8, 0, 58, @p0)", Today)
        Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=3.5, CTOTAL=174 WHERE CIDDOCUMENTO=9300")
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (9300, 15, 'Ventas', 'P', '', 2, 0)")
        Dim avisos As New List(Of String)
        Try
            Using si As Timer = ContestaSi(avisos)
                EnLaOpcion(Of FrmTes01)("M10009", avisos, Sub(frm)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(0.5)
                    CType(Campo(frm, "TxtNoPedido"), TextBox).Text = "9300"
                    Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
                    Assert.Empty(avisos)
                    Assert.Equal("CLIENTE DEMO SA DE CV", CType(Campo(frm, "TxtNombre"), TextBox).Text)
                    Assert.Equal(Sql("SELECT clave FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows(0)(0).ToString.Trim, CType(Campo(frm, "LblEdo"), Label).Text)
                    Assert.True(CType(Campo(frm, "TstEmbarque"), ToolStripButton).Enabled)
                    Dim partidas = CType(Campo(frm, "DgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                    Assert.Equal({116.0, 58.0}, partidas.Select(Function(r) CDbl(r.Cells(6).Value)).OrderByDescending(Function(t) t).ToArray())
                    CType(Campo(frm, "CmbTipoDoc"), ComboBox).SelectedValue = 9302D
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                    Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                End Sub)
            End Using
            Assert.Equal({"¿Desea autorizar el crédito?"}, avisos.ToArray())
            Dim seg As DataTable = Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0 ORDER BY partida", 9300)
            Assert.Equal({estadoLiberado, estadoLiberado}, seg.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
            Assert.Equal(2, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=@p1 AND tipodoc='P'", 9300, estadoLiberado).Rows.Count)
            Assert.Equal(1, CInt(Sql("SELECT CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9300).Rows(0)(0)))
        Finally
            BorraPedido(9300)
            Sql("DELETE FROM tblconceptostk WHERE ident IN (9301, 9302)")
        End Try
    End Sub

    ' Desde el menú (Tesoreria): un pedido de dos partidas (1 y 2.5 piezas) que Pedidos no marcó como excedido
    ' (CIMPORTEEXTRA1=0) pasa a explosión de materiales: con la contraseña y "Sí" el correo llega al buzón, sin
    ' otro aviso ni error de correo, y cada partida queda LIBERADO MATERIALES.
    <Fact>
    Public Sub TesoreriaPasaAMaterialesUnPedidoNoExcedido()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        Dim estadoMateriales As Integer = CInt(Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=10 AND clave=@p0", "LIBERADO MATERIALES").Rows(0)(0))
        SiembraEstado(9302, "T", 40)
        SiembraPedido(9305, 0, 15)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CFECHAEXTRA) VALUES (93051, 9305, 2, 1, 2.5, 2.5, 20, 50, 8, 0, 58, @p0)", Today)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (9305, 15, 'Ventas', 'P', '', 2, 0)")
        Dim buzon As New BuzonSmtp()
        Sql("DELETE FROM tbl00001tk WHERE iduser=1")
        Sql("INSERT INTO tbl00001tk (iduser, nombre, email, servsmtp, puerto, seguridad) VALUES (1, 'ADMINISTRADOR', 'ventas@demo.mx', '127.0.0.1', @p0, 0)", buzon.Puerto)
        Dim avisos As New List(Of String)
        Dim info As String = Nothing
        Try
            Using si As Timer = ContestaSi(avisos)
                EnLaOpcion(Of FrmTes01)("M10009", avisos, Sub(frm)
                    Espera(Function() Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
                    Pausa(0.5)
                    CType(Campo(frm, "TxtNoPedido"), TextBox).Text = "9305"
                    Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
                    CType(Campo(frm, "CmbTipoDoc"), ComboBox).SelectedValue = 9302D
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                    Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                    info = CType(Campo(frm, "LblInfo"), Label).Text
                End Sub)
            End Using
            Assert.Equal({"¿Desea autorizar el crédito?"}, avisos.ToArray())
            Assert.NotEqual("Error al enviar el correo eléctronico", info)
            Assert.True(buzon.Recibido)
            ' el cuerpo (base64) nombra el artículo y las unidades de cada partida, sin renglón vacío al final;
            ' las partidas llegan en el orden de la consulta, que no lo fija
            Dim cuerpo As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(buzon.Texto.Split({vbLf & vbLf}, 2, StringSplitOptions.None)(1).Replace(vbLf, "").TrimEnd("."c)))
            Assert.Contains("PRODUCTO TERMINADO UNO" & Space(18) & "2.50" & vbCr, cuerpo)
            Assert.Matches("PRODUCTO TERMINADO UNO {18}\d+\.\d\d\r$", cuerpo)
            Dim seg As DataTable = Sql("SELECT estado, partida FROM seguimiento WHERE cfolio=@p0 ORDER BY partida", 9305)
            Assert.Equal({estadoMateriales & ":1", estadoMateriales & ":2"}, seg.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
        Finally
            BorraPedido(9305)
            Sql("DELETE FROM tbl00001tk WHERE iduser=1")
            Sql("DELETE FROM tblconceptostk WHERE ident IN (9301, 9302)")
        End Try
    End Sub

    ' Un folio que no existe limpia la forma; F3 elige el 9304 ("9304->", sin serie): se ven solo sus
    ' partidas, la contraseña se vuelve a capturar y la liberación marca ese pedido, no el 9303.
    <Fact>
    Public Sub TesoreriaLiberaSoloElPedidoElegidoConF3()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        SiembraEstado(9302, "T", 40)
        SiembraPedido(9303, 1, 15)
        SiembraPedido(9304, 1, 15)
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("¿Desea autorizar", DialogResult.Yes, avisos)
        Dim frm As New FrmTes01
        Try
            frm.Show()
            Pausa(2)
            Dim folio As TextBox = CType(Campo(frm, "TxtNoPedido"), TextBox)
            Dim pwd As TextBox = CType(Campo(frm, "txtPwd"), TextBox)
            folio.Text = "9399"
            Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
            Assert.Equal("", folio.Text)
            Dim elige As Timer = EligeEnBusqueda("9304->", avisos)
            Llama(frm, "Button4_Click", frm, EventArgs.Empty)
            elige.Stop()
            Assert.Empty(avisos)
            Assert.Equal("9304", folio.Text)
            Assert.Equal("", CType(Campo(frm, "Txtserie"), TextBox).Text)
            Assert.Equal(1, CType(Campo(frm, "DgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.True(pwd.Enabled)
            pwd.Text = "admin"
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            Assert.Equal(1, CInt(Sql("SELECT CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9304).Rows(0)(0)))
            Assert.Equal(0, CInt(Sql("SELECT CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9303).Rows(0)(0)))
            Assert.Equal(15, CInt(Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0", 9303).Rows(0)(0)))
        Finally
            t.Stop()
            frm.Close()
            BorraPedido(9303)
            BorraPedido(9304)
            Sql("DELETE FROM tblconceptostk WHERE ident IN (9301, 9302)")
        End Try
    End Sub

    ' F3 elige un pedido cuya serie lleva apóstrofo ("9306->O'"): la liberación, sin otro aviso, deja su
    ' partida liberada.
    <Fact>
    Public Sub TesoreriaLiberaUnPedidoConApostrofoEnLaSerie()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        Dim estadoLiberado As Integer = CInt(Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=10 AND clave=@p0", "LIBERADO CRÉDITO").Rows(0)(0))
        SiembraEstado(9302, "T", 40)
        SiembraPedido(9306, 1, 15)
        Sql("UPDATE admDocumentos SET CSERIEDOCUMENTO=@p1 WHERE CIDDOCUMENTO=@p0", 9306, "O'")
        Sql("UPDATE seguimiento SET serie=@p1 WHERE cfolio=@p0", 9306, "O'")
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("¿Desea autorizar", DialogResult.Yes, avisos)
        Dim frm As New FrmTes01
        Try
            frm.Show()
            Pausa(2)
            Dim elige As Timer = EligeEnBusqueda("9306->O'", avisos)
            Llama(frm, "Button4_Click", frm, EventArgs.Empty)
            elige.Stop()
            Assert.Equal("O'", CType(Campo(frm, "Txtserie"), TextBox).Text)
            CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            Assert.Equal({"¿Desea autorizar el crédito?"}, avisos.ToArray())
            Assert.Equal(estadoLiberado, CInt(Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0 AND serie=@p1", 9306, "O'").Rows(0)(0)))
        Finally
            t.Stop()
            frm.Close()
            BorraPedido(9306)
            Sql("DELETE FROM tblconceptostk WHERE ident IN (9301, 9302)")
        End Try
    End Sub

    ' Por selección, el pedido elegido; por fecha (09/03–15/03), el del 13/03 y no el del 25/03.
    <Fact>
    Public Sub ValidacionQuitaLaMarcaDePendienteDelPedidoElegido()
        AbreEmpresaDemo()
        SiembraPedido(9310, 1, 20)
        For Each p In {New With {.Folio = 9311, .Dia = 13}, New With {.Folio = 9312, .Dia = 25}}
            SiembraPedido(p.Folio, 1, 22)
            Sql("UPDATE admDocumentos SET CFECHA=@p1 WHERE CIDDOCUMENTO=@p0", p.Folio, New Date(2030, 3, p.Dia))
        Next
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Dim frm As New FrmUti03
        frm.Show()
        Pausa(1)
        Dim fuente As DataGridView = CType(Campo(frm, "dgvFuente"), DataGridView)
        CType(Campo(frm, "rdbSeleccion"), RadioButton).Checked = True
        Assert.Empty(avisos)
        Dim fila As DataGridViewRow = fuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9310->P")
        fuente.CurrentCell = fila.Cells(0)
        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
        Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
        CType(Campo(frm, "rdbFecha"), RadioButton).Checked = True
        CType(Campo(frm, "dtpFechaIni"), DateTimePicker).Value = New Date(2030, 3, 9)
        CType(Campo(frm, "dtpFechaFin"), DateTimePicker).Value = New Date(2030, 3, 15)
        Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
        Pausa(1)
        t.Stop()
        Assert.Equal({"El proceso terminó de forma satisfactoria", "El proceso terminó de forma satisfactoria"}, avisos.ToArray())
        Assert.Equal({0, 0, 1}, {9310, 9311, 9312}.Select(Function(f) CInt(Sql("SELECT CIMPORTEEXTRA1 FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", f).Rows(0)(0))).ToArray())
        frm.Close()
        For Each f In {9310, 9311, 9312}
            BorraPedido(f)
        Next
    End Sub

    ' Desde el menú (Cerrar Pedidos): de dos pedidos abiertos con planeación se cierra el 9320; su planeación
    ' queda cancelada, la bitácora lo registra y la lista, leída otra vez, ya no lo trae pero sigue con el 9322.
    <Fact>
    Public Sub CerrarPedidoCancelaSuPlaneacionYDejaBitacora()
        AbreEmpresaDemo()
        For Each folio In {9320, 9322}
            SiembraPedido(folio, 0, 20)
            Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=1 WHERE CIDDOCUMENTO=@p0", folio)
            Sql("DELETE FROM planea_produccion WHERE orden=@p0", folio)
            Sql("INSERT INTO planea_produccion (orden, folio, seriedoc, tipodoc, cidmovim01, seccion, reservado, salida_act, cancel_vir, estado, ffinal) VALUES (@p0, 'A01', '', 'P', @p0, 1, 5, 3, 0, 0, '')", folio)
        Next
        SiembraEstado(9321, "CLIENTE CANCELA", 41)
        ' La opción 44 (validar fechas de producción) que lee el cierre; una empresa nueva no la trae.
        Dim sinOpcion44 As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102").Rows.Count = 0
        If sinOpcion44 Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (44, 0, 'Validar fechas', 0, 102)")
        Dim avisos As New List(Of String)
        Dim folios As New List(Of Integer)
        Try
            Using si As Timer = ContestaSi(avisos)
                EnLaOpcion(Of FrmVts02)("M10005", avisos, Sub(frm)
                    Dim carga As ComponentModel.BackgroundWorker = CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker)
                    Espera(Function() Not carga.IsBusy)
                    Pausa(0.5)
                    Dim dgv As DataGridView = CType(Campo(frm, "dgvCerrarPedido"), DataGridView)
                    Dim fila As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("cfolio").Value) = 9320)
                    dgv.CurrentCell = fila.Cells("cfolioProd")
                    CType(Campo(frm, "cmbMotivoC"), ComboBox).SelectedValue = 9321D
                    CType(Campo(frm, "mskAcceso"), MaskedTextBox).Text = "admin"
                    Llama(frm, "tstCerrarPedido_Click_1", frm, EventArgs.Empty)
                    Espera(Function() CType(Campo(frm, "mskAcceso"), MaskedTextBox).Text = "" AndAlso Not carga.IsBusy)
                    Pausa(0.5)
                    folios.AddRange(dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("cfolio").Value)))
                End Sub)
            End Using
            Assert.Equal(1, avisos.Count)
            Assert.DoesNotContain(9320, folios)
            Assert.Contains(9322, folios)
            Dim pp As DataTable = Sql("SELECT estado, reservado, cancel_vir FROM planea_produccion WHERE orden=@p0", 9320)
            Assert.Equal(1, CInt(pp.Rows(0)("estado")))
            Assert.Equal(3D, CDec(pp.Rows(0)("reservado")))
            Assert.True(CBool(pp.Rows(0)("cancel_vir")))
            Assert.Equal(1, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=5", 9320).Rows.Count)
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden IN (9320, 9322)")
            Sql("DELETE FROM tblconceptostk WHERE ident=@p0", 9321)
            If sinOpcion44 Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102")
            BorraPedido(9320)
            BorraPedido(9322)
        End Try
    End Sub

    ' Desde el menú (Liberación de Pedido Ventas), F3 del folio elige el 9381 y carga solo ese pedido: totales
    ' del documento, código del cliente, estado y sus partidas en las columnas de la rejilla (Total de la
    ' partida, F.confirmación dd/MM/yyyy, Idprod, OrdCli = movimiento, idAlmacen).
    <Fact>
    Public Sub LiberacionDeVentasMuestraElPedidoElegidoConF3()
        AbreEmpresaDemo()
        SiembraEstado(9382, "EN VENTAS 9382", 10)
        SiembraPedido(9381, 0, 9382)
        SiembraPedido(9383, 0, 9382)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3, CIDALMACEN=1, CFECHAEXTRA=@p0 WHERE CIDDOCUMENTO IN (9381, 9383)", New Date(2030, 6, 15))
        Sql("UPDATE seguimiento SET etiquetas=0, agrupa_lot=0, observacio=0 WHERE cfolio=9381")
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, 'Calle 9381', 'Centro')")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                    AbreConPedido(frm, "")
                    Using elige As Timer = EligeEnBusqueda("9381", avisos)
                        Llama(frm, "Button4_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.Empty(avisos)
                    Assert.Equal("9381", CType(Campo(frm, "TxtNoPedido"), TextBox).Text)
                    Assert.Equal("100.00", CType(Campo(frm, "TxtNeto"), TextBox).Text)
                    Assert.Equal("116.00", CType(Campo(frm, "TxtTotal"), TextBox).Text)
                    Assert.Equal("C001", CType(Campo(frm, "TxtCodigo"), TextBox).Text.Trim)
                    Assert.Equal("EN VENTAS 9382", CType(Campo(frm, "LblEdo"), Label).Text)
                    Dim dgv As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
                    Dim filas = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                    Assert.Single(filas)
                    Assert.Equal("PT001", CStr(filas(0).Cells(0).Value))
                    Assert.Equal("116.00", CStr(filas(0).Cells("Column8").Value))
                    Assert.Equal("15/06/2030", CStr(filas(0).Cells("Column10").Value))
                    Assert.Equal("1", CStr(filas(0).Cells("Idprod").Value))
                    Assert.Equal("9381", CStr(filas(0).Cells("OrdCli").Value))
                    Assert.Equal("1", CStr(filas(0).Cells("idAlmacen").Value))
                End Sub)
            End Sub)
        Finally
            BorraPedido(9381)
            BorraPedido(9383)
            Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE='Calle 9381'")
            Sql("DELETE FROM tblconceptostk WHERE ident=9382")
        End Try
    End Sub

    ' Verif. Crédito suma los documentos del cliente en el servidor SQL contra su límite, y Cancelar
    ' Pedido (motivo, "Sí" y contraseña) cancela el documento y deja el estado 9 con su motivo.
    <Fact>
    Public Sub LiberacionVerificaElCreditoYCancelaElPedido()
        AbreEmpresaDemo()
        SiembraPedido(9384, 0, 2)
        Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=1 WHERE CIDDOCUMENTO=@p0", 9384)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3 WHERE CIDDOCUMENTO=@p0", 9384)
        Sql("UPDATE seguimiento SET etiquetas=0, agrupa_lot=0, observacio=0 WHERE cfolio=@p0", 9384)
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, 'Calle 9384', 'Centro')")
        SiembraEstado(9385, "V", 40)
        Dim limite As Object = Sql("SELECT CLIMITECREDITOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=1").Rows(0)(0)
        ' el usuario es de nivel 5 (autoproces en la base de los usuarios): captura la contraseña
        Dim nivel = Sub(valor As Integer)
                        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
                        Sql("UPDATE tbl00001tk SET autoproces=@p0 WHERE iduser=1", valor)
                        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
                    End Sub
        nivel(5)
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("Deseas cancelar", DialogResult.Yes, avisos)
        Dim frm As New FrmVts01
        Try
            AbreConPedido(frm, "9384")
            Dim info As Label = CType(Campo(frm, "LblInfo"), Label)
            Assert.True(CType(Campo(frm, "txtPwd"), TextBox).Enabled)
            For Each caso In {New With {.limite = 50, .texto = "El cliente a excedido su limite de crédito..."}, New With {.limite = 1000000, .texto = "El cliente tiene autorización de crédito"}}
                Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=@p0 WHERE CIDCLIENTEPROVEEDOR=1", caso.limite)
                Llama(frm, "tstVerifica_Click", frm, EventArgs.Empty)
                Assert.Equal(caso.texto, info.Text)
            Next
            ' el usuario pasa al botón (el LostFocus del folio vuelve a cargar el pedido) y captura la contraseña
            Dim cancelar As Button = CType(Campo(frm, "BtnCanPedido"), Button)
            Assert.True(cancelar.Enabled)
            cancelar.Focus()
            Pausa(0.3)
            CType(Campo(frm, "CmbMotivo"), ComboBox).SelectedValue = 9385D
            CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
            Llama(frm, "BtnCanPedido_Click", frm, EventArgs.Empty)
            Assert.Equal({"Deseas cancelar este documento..verifica si tu motivo de cancelación es el correcto!!"}, avisos.ToArray())
            Assert.Equal("El pedido ha sido cancelado", info.Text)
            Assert.Equal(1, CInt(Sql("SELECT CCANCELADO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9384).Rows(0)(0)))
            Dim seg As DataRow = Sql("SELECT estado, observacio FROM seguimiento WHERE cfolio=@p0", 9384).Rows(0)
            Assert.Equal({9, 9385}, {CInt(seg(0)), CInt(seg(1))})
            Assert.Equal(1, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=9 AND tipodoc='P' AND partida=1", 9384).Rows.Count)
        Finally
            t.Stop()
            frm.Close()
            nivel(0)
            Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=@p0 WHERE CIDCLIENTEPROVEEDOR=1", limite)
            BorraPedido(9384)
            Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE='Calle 9384'")
            Sql("DELETE FROM tblconceptostk WHERE ident=9385")
        End Try
    End Sub

    ' Un servidor SMTP mínimo en 127.0.0.1 que acepta un mensaje; recibido queda en True al terminar DATA.
    Private Class BuzonSmtp
        Public ReadOnly Puerto As Integer
        Public Recibido As Boolean
        Public Texto As String = ""
        Private ReadOnly escucha As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Public Sub New()
            escucha.Start()
            Puerto = CType(escucha.LocalEndpoint, Net.IPEndPoint).Port
            Dim hilo As New Threading.Thread(AddressOf Atiende) With {.IsBackground = True}
            hilo.Start()
        End Sub
        Private Sub Atiende()
            Using cliente = escucha.AcceptTcpClient(), flujo = cliente.GetStream(), lee As New IO.StreamReader(flujo), escribe As New IO.StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
                escribe.WriteLine("220 buzon")
                Dim linea As String = lee.ReadLine()
                While linea IsNot Nothing
                    If linea.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                        escribe.WriteLine("354 datos")
                        Do
                            linea = lee.ReadLine()
                            Texto &= linea & vbLf
                        Loop Until linea Is Nothing OrElse linea = "."
                        Recibido = True
                        escribe.WriteLine("250 recibido")
                    ElseIf linea.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                        escribe.WriteLine("221 adios")
                        Exit While
                    Else
                        escribe.WriteLine("250 ok")
                    End If
                    linea = lee.ReadLine()
                End While
            End Using
            escucha.Stop()
        End Sub
    End Class

    ' Solicitar Suspensión (motivo, "Sí" y contraseña) envía el aviso por correo a la lista de la
    ' operación 7 y deja en seguimientolog el estado actual del pedido con el motivo.
    <Fact>
    Public Sub LiberacionSolicitaLaSuspensionDelPedido()
        AbreEmpresaDemo()
        SiembraEstado(9388, "EN VENTAS 9388", 10)
        SiembraPedido(9386, 0, 9388)
        Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=1 WHERE CIDDOCUMENTO=@p0", 9386)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3 WHERE CIDDOCUMENTO=@p0", 9386)
        Sql("UPDATE seguimiento SET etiquetas=0, agrupa_lot=0, observacio=0 WHERE cfolio=@p0", 9386)
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, 'Calle 9386', 'Centro')")
        SiembraEstado(9387, "V", 40)
        Dim buzon As New BuzonSmtp()
        Sql("DELETE FROM tbl00001tk WHERE iduser=1")
        Sql("INSERT INTO tbl00001tk (iduser, nombre, email, servsmtp, puerto, seguridad) VALUES (1, 'ADMINISTRADOR', 'ventas@demo.mx', '127.0.0.1', @p0, 0)", buzon.Puerto)
        Sql("DELETE FROM tbl00002tk WHERE operacion=7")
        Sql("INSERT INTO tbl00002tk (operacion, subopera, para_to) VALUES (7, 1, '1')")
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("Desea suspender", DialogResult.Yes, avisos)
        Dim frm As New FrmVts01
        Try
            AbreConPedido(frm, "9386")
            Dim solicitar As Button = CType(Campo(frm, "BtnSolicitud"), Button)
            Assert.True(solicitar.Enabled)
            solicitar.Focus()
            Pausa(0.3)
            CType(Campo(frm, "CmbMotivo"), ComboBox).SelectedValue = 9387D
            CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
            Llama(frm, "BtnSolicitud_Click", frm, EventArgs.Empty)
            Pausa(0.5)
            Assert.True(buzon.Recibido)
            Assert.Contains("Se ha solicitado la suspención del pedido", avisos)
            Dim log As DataRow = Sql("SELECT estado, observacio FROM seguimientolog WHERE cfolio=@p0 AND tipodoc='P' AND partida=1", 9386).Rows(0)
            Assert.Equal({9388, 9387}, {CInt(log(0)), CInt(log(1))})
        Finally
            t.Stop()
            frm.Close()
            Sql("DELETE FROM tbl00001tk WHERE iduser=1")
            Sql("DELETE FROM tbl00002tk WHERE operacion=7")
            BorraPedido(9386)
            Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE='Calle 9386'")
            Sql("DELETE FROM tblconceptostk WHERE ident IN (9387, 9388)")
        End Try
    End Sub

    <Fact>
    Public Sub LiberacionDeVentasCargaLosPedidosDelServidorSql()
        AbreEmpresaDemo()
        SiembraPedido(9380, 0, 20)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3 WHERE CIDMOVIMIENTO=@p0", 9380)
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Dim frm As New FrmVts01
        frm.Show()
        Espera(Function() Campo(frm, "dtProducto") IsNot Nothing AndAlso Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
        t.Stop()
        Assert.Empty(avisos)
        ' el pedido (documento modelo 2, el tipo que deja Frmpedidovta) con sus nombres FoxPro, como los lee llenar
        Dim fila As DataRow = CType(Campo(frm, "dtDocumento"), DataTable).Select("cfolio=9380").Single()
        Assert.Equal(1, CInt(fila("CIDPRODU01")))
        Assert.Equal("CLIENTE DEMO SA DE CV", CStr(fila("crazonso01")))
        Assert.Equal(9380, CInt(fila("Cidmovim01")))
        Assert.Equal("PT001", CType(Campo(frm, "dtProducto"), DataTable).Select("CidProdu01=1").Single()("Ccodigop01").ToString.Trim)
        frm.Close()
        BorraPedido(9380)
    End Sub
    ' Un pedido de dos partidas de PT001 con estructura y existencias en el almacén 9389, sin seguimiento
    ' (estado 0), con el buzón SMTP del usuario y la lista de la operación "op".
    Private Shared Function SiembraPedidoDeDosPartidas(folio As Integer, op As Integer) As BuzonSmtp
        SiembraPedido(folio, 0, 0)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0", folio)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CFECHAEXTRA, COBSERVAMOV) " &
            "VALUES (@p0, @p1, 2, 1, 2.5, 2.5, 40, 100, 16, 0, 116, @p2, '')", folio + 1, folio, Today)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3, CIDALMACEN=9389 WHERE CIDDOCUMENTO=@p0", folio)
        Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=3.5 WHERE CIDDOCUMENTO=@p0", folio)
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, 'Calle 9389', 'Centro')")
        Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CENTRADASPERIODO" & Now.Month & ") VALUES (1, 1, 9389, 50)")
        Sql("INSERT INTO Estruc_Producto (codigo, idprodu01, n_optimo) VALUES ('E-9389', 1, 1)")
        Dim buzon As New BuzonSmtp()
        Sql("DELETE FROM tbl00001tk WHERE iduser=1")
        Sql("INSERT INTO tbl00001tk (iduser, nombre, email, servsmtp, puerto, seguridad) VALUES (1, 'ADMINISTRADOR', 'ventas@demo.mx', '127.0.0.1', @p0, 0)", buzon.Puerto)
        Sql("DELETE FROM tbl00002tk WHERE operacion=@p0", op)
        Sql("INSERT INTO tbl00002tk (operacion, subopera, para_to) VALUES (@p0, 1, '1')", op)
        Return buzon
    End Function

    Private Shared Sub BorraPedidoDeDosPartidas(folio As Integer, op As Integer)
        Sql("DELETE FROM tbl00001tk WHERE iduser=1")
        Sql("DELETE FROM tbl00002tk WHERE operacion=@p0", op)
        Sql("DELETE FROM fecha_cliente WHERE cfolio=@p0", folio)
        Sql("DELETE FROM Tiempos_de_liberacion WHERE cfolio=@p0", folio)
        Sql("DELETE FROM admExistenciaCosto WHERE CIDALMACEN=9389")
        Sql("DELETE FROM Estruc_Producto WHERE codigo='E-9389'")
        Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE='Calle 9389'")
        BorraPedido(folio)
    End Sub

    ' Desde el menú, Embarque: con la contraseña equivocada no hace nada; con la buena (cliente con crédito) en
    ' un pedido de dos partidas sin fechas del cliente, guarda la fecha de cada partida, envía el aviso de la
    ' operación 29 y deja cada partida en el estado 14 (tipodoc 'P'), marcado en admDocumentos, con el estado a la vista.
    <Fact>
    Public Sub LiberacionEnviaElPedidoAEmbarques()
        AbreEmpresaDemo()
        Dim buzon As BuzonSmtp = SiembraPedidoDeDosPartidas(9390, 29)
        Dim concepto As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ident=14 AND ctipodoc=10").Rows.Count = 0
        If concepto Then SiembraEstado(14, "EN EMBARQUES", 10)
        Dim limite As Object = Sql("SELECT CLIMITECREDITOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=1").Rows(0)(0)
        Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=1000000 WHERE CIDCLIENTEPROVEEDOR=1")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                    LiberaConContrasena(frm, 9390, "TstEmbarque_Click", buzon)
                    Assert.Equal(Sql("SELECT clave FROM tblconceptostk WHERE ident=14 AND ctipodoc=10").Rows(0)(0).ToString.Trim, CType(Campo(frm, "LblEdo"), Label).Text)
                    ' la franja de mensajes no tapa el estado ni el acceso
                    Dim franja As Control = CType(Campo(frm, "pnlMsg"), Control)
                    For Each nombre In {"Label12", "LblEdo", "Label11"}
                        Dim c As Control = CType(Campo(frm, nombre), Control)
                        Assert.False(franja.RectangleToScreen(franja.ClientRectangle).IntersectsWith(c.RectangleToScreen(c.ClientRectangle)), nombre)
                    Next
                End Sub)
            End Sub)
            Assert.Empty(avisos)
            Assert.True(buzon.Recibido)
            Assert.Equal({9390, 9391}, Sql("SELECT cidmovim01 FROM fecha_cliente WHERE cfolio=@p0 AND tipo=1 ORDER BY cidmovim01", 9390).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
            Assert.Equal({"14:1", "14:2"}, Sql("SELECT estado, partida FROM seguimiento WHERE cfolio=@p0 AND tipodoc='P' ORDER BY partida", 9390).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
            Dim doc As DataRow = Sql("SELECT CIMPORTEEXTRA1, CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9390).Rows(0)
            Assert.Equal({1, 1}, {CInt(doc(0)), CInt(doc(1))})
        Finally
            Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=@p0 WHERE CIDCLIENTEPROVEEDOR=1", limite)
            If concepto Then Sql("DELETE FROM tblconceptostk WHERE ident=14 AND ctipodoc=10")
            BorraPedidoDeDosPartidas(9390, 29)
        End Try
    End Sub
    ' Desde el menú, Producir: con la contraseña equivocada no hace nada; con la buena, en un pedido de dos
    ' partidas sin fechas del cliente, guarda la fecha de cada partida, avisa con el código, la descripción y
    ' la cantidad de las dos, envía por correo el pase a explosión de materiales, deja cada partida en el
    ' estado 1 (tipodoc 'P', su partida, en seguimiento y en la bitácora) y quita la marca de crédito.
    ' Antes, con el precio de las partidas (146.1656) distinto al de la lista del cliente (90 % de 150.5), avisa y se
    ' detiene; con la lista al 97.12 % (146.1656, cuatro decimales) pasa.
    <Fact>
    Public Sub LiberacionMandaAProducirElPedido()
        AbreEmpresaDemo()
        Dim buzon As BuzonSmtp = SiembraPedidoDeDosPartidas(9392, 4)
        Sql("UPDATE admDocumentos SET CIMPORTEEXTRA1=1 WHERE CIDDOCUMENTO=@p0", 9392)
        Dim concepto As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ident=1 AND ctipodoc=10").Rows.Count = 0
        If concepto Then SiembraEstado(1, "EN EXPLOSION", 10)
        Dim limite As Object = Sql("SELECT CLIMITECREDITOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=1").Rows(0)(0)
        Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=1000000 WHERE CIDCLIENTEPROVEEDOR=1")
        Dim avisos As New List(Of String)
        ' Antes de abrir la forma: su carga corre en su hilo sobre la misma conexión SQL que la prueba.
        Sql("INSERT INTO LISTA_v2 (CIDCLIEN01, CIDPRODU01, descuento, CARTA_A) VALUES (1, 1, 90, 1)")
        Sql("UPDATE admMovimientos SET CPRECIO=146.1656 WHERE CIDDOCUMENTO=@p0", 9392)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                    LiberaConContrasena(frm, 9392, "tstLibera_Click", buzon)
                    Assert.Empty(Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0", 9392).Rows)
                    Sql("UPDATE LISTA_v2 SET descuento=97.12 WHERE CIDCLIEN01=1 AND CIDPRODU01=1")
                    LiberaConAdmin(frm, "tstLibera_Click")
                End Sub)
            End Sub)
            Assert.Single(avisos, Function(a) a.StartsWith("El precio del producto: PRODUCTO TERMINADO UNO del pedido es diferente"))
            Dim aviso As String = Assert.Single(avisos, Function(a) a.StartsWith("El pedido: 9392 se envio al area"))
            Assert.Equal(2, aviso.Split({"PT001"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("2.50", aviso)
            Assert.True(buzon.Recibido)
            Assert.Equal({9392, 9393}, Sql("SELECT cidmovim01 FROM fecha_cliente WHERE cfolio=@p0 AND cfechaex01=@p1 ORDER BY cidmovim01", 9392, Today).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
            For Each tabla In {"seguimiento", "seguimientolog"}
                Dim seg As DataTable = Sql("SELECT estado, partida FROM " & tabla & " WHERE cfolio=@p0 AND tipodoc='P' ORDER BY partida", 9392)
                Assert.Equal({"1:1", "1:2"}, seg.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
            Next
            Dim doc As DataRow = Sql("SELECT CIMPORTEEXTRA1, CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9392).Rows(0)
            Assert.Equal({0, 1}, {CInt(doc(0)), CInt(doc(1))})
        Finally
            Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=@p0 WHERE CIDCLIENTEPROVEEDOR=1", limite)
            If concepto Then Sql("DELETE FROM tblconceptostk WHERE ident=1 AND ctipodoc=10")
            Sql("DELETE FROM LISTA_v2 WHERE CIDCLIEN01=1 AND CIDPRODU01=1")
            BorraPedidoDeDosPartidas(9392, 4)
        End Try
    End Sub

    ' Producir con el pedido (116) sobre el límite de crédito del cliente (50): avisa, envía el correo de la
    ' operación 7 y deja cada partida en el estado 8, sin pasar a explosión.
    <Fact>
    Public Sub LiberacionNoMandaAProducirSobreElLimiteDeCredito()
        AbreEmpresaDemo()
        Dim buzon As BuzonSmtp = SiembraPedidoDeDosPartidas(9370, 7)
        Dim limite As Object = Sql("SELECT CLIMITECREDITOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=1").Rows(0)(0)
        Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=50 WHERE CIDCLIENTEPROVEEDOR=1")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub() EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                                                                        AbreConPedido(frm, "9370")
                                                                        LiberaConAdmin(frm, "tstLibera_Click")
                                                                    End Sub))
            Assert.Equal({"El cliente a excedido su límite de crédito"}, avisos.ToArray())
            Assert.True(buzon.Recibido)
            Assert.Equal({8, 8}, Sql("SELECT estado FROM seguimiento WHERE cfolio=@p0 AND tipodoc='P' ORDER BY partida", 9370).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Finally
            Sql("UPDATE admClientes SET CLIMITECREDITOCLIENTE=@p0 WHERE CIDCLIENTEPROVEEDOR=1", limite)
            BorraPedidoDeDosPartidas(9370, 7)
        End Try
    End Sub

    ' Embarque con las revisiones encendidas, en un pedido de tres partidas sin estructura, cada una a 0.25 sobre
    ' su lista de precios (18) y fuera del empaque de 0.75 (15): con Validar (13) el correo de la operación 5
    ' nombra las tres; sin él, el correo también, y las dos revisiones nombran las tres, la última incluida
    ' (el orden de las partidas en la rejilla es el de la consulta), con 1.5 (el múltiplo siguiente) para
    ' 1.3; luego se detiene por existencias.
    <Fact>
    Public Sub LiberacionEmbarqueRevisaTodasLasPartidas()
        AbreEmpresaDemo()
        Dim buzon As BuzonSmtp = SiembraPedidoDeDosPartidas(9397, 5)
        Sql("DELETE FROM Estruc_Producto WHERE codigo='E-9389'")
        Sql("UPDATE estruc_producto SET n_optimo=9397 WHERE idprodu01 IN (1, 2, 3) AND n_optimo=1")
        Sql("UPDATE admMovimientos SET CUNIDADES=1.3, CUNIDADESPENDIENTES=1.3, CPRECIO=(SELECT CPRECIO1 + 0.25 FROM admProductos WHERE CIDPRODUCTO=1) WHERE CIDMOVIMIENTO=9397")
        Sql("UPDATE admMovimientos SET CIDPRODUCTO=2, CPRECIO=(SELECT CPRECIO1 + 0.25 FROM admProductos WHERE CIDPRODUCTO=2) WHERE CIDMOVIMIENTO=9398")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CFECHAEXTRA, COBSERVAMOV, CAFECTAEXISTENCIA) " &
            "VALUES (93971, 9397, 3, 3, 9389, 2.5, 2.5, (SELECT CPRECIO1 + 0.25 FROM admProductos WHERE CIDPRODUCTO=3), 10, 1.6, 0, 11.6, @p0, '', 3)", Today)
        For Each producto In {2, 3}
            Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CENTRADASPERIODO" & Now.Month & ") VALUES (1, @p0, 9389, 1)", producto)
        Next
        Dim empaque As DataTable = Sql("SELECT CIDPRODUCTO, CIMPORTEEXTRA1 FROM admProductos WHERE CIDPRODUCTO IN (1, 2, 3)")
        Sql("UPDATE admProductos SET CIMPORTEEXTRA1=0.75 WHERE CIDPRODUCTO IN (1, 2, 3)")
        ' las revisiones que la empresa trae de tblActualiza (otra prueba puede haber quitado alguna)
        Dim sinRevision As Integer() = {13, 15, 18}.Where(Function(id) Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=@p0", id).Rows.Count = 0).ToArray()
        For Each id In sinRevision
            Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (@p0, 0, '', 0, 101)", id)
        Next
        Dim revisiones As DataTable = Sql("SELECT ident, ctipodoc, validar FROM tblconfiguraciontk WHERE ident IN (13, 15, 18)")
        Sql("UPDATE tblconfiguraciontk SET validar=1 WHERE ident IN (13, 15, 18)")
        Dim buzon2 As New BuzonSmtp()
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                    AbreConPedido(frm, "9397")
                    Assert.Equal(3, CType(Campo(frm, "DgvPedidos"), DataGridView).RowCount)
                    LiberaConAdmin(frm, "TstEmbarque_Click")
                    Sql("UPDATE tblconfiguraciontk SET validar=0 WHERE ident=13")
                    Sql("UPDATE tbl00001tk SET puerto=@p0 WHERE iduser=1", buzon2.Puerto)
                    LiberaConAdmin(frm, "TstEmbarque_Click")
                End Sub)
            End Sub)
            NombranLosTresProductos(buzon, buzon2)
            Dim precio As String = Assert.Single(avisos, Function(a) a.StartsWith("Los siguientes productos son diferentes a la lista de precio"))
            Dim cajas As String = Assert.Single(avisos, Function(a) a.StartsWith("Los siguientes  productos no cuadra a cajas"))
            Assert.Contains("La cantidad sugerida 1.5" & vbCr, cajas)
            For Each producto In {"PRODUCTO TERMINADO UNO", "MATERIA PRIMA UNO", "MATERIA PRIMA DOS"}
                Assert.Contains(producto, precio)
                Assert.Contains(producto, cajas)
            Next
        Finally
            For Each r As DataRow In revisiones.Rows
                Sql("UPDATE tblconfiguraciontk SET validar=@p0 WHERE ident=@p1 AND ctipodoc=@p2", r(2), r(0), r(1))
            Next
            For Each id In sinRevision
                Sql("DELETE FROM tblconfiguraciontk WHERE ident=@p0", id)
            Next
            For Each r As DataRow In empaque.Rows
                Sql("UPDATE admProductos SET CIMPORTEEXTRA1=@p0 WHERE CIDPRODUCTO=@p1", r(1), r(0))
            Next
            Sql("UPDATE estruc_producto SET n_optimo=1 WHERE n_optimo=9397")
            BorraPedidoDeDosPartidas(9397, 5)
        End Try
    End Sub

    ' Producir en un pedido de tres productos sin estructura (ya en explosión, estado 1): con Validar (13) el
    ' correo de la operación 1 nombra a los tres por su código y la liberación se detiene (sin fechas del
    ' cliente); sin él, el de la operación 2 también.
    <Fact>
    Public Sub LiberacionAvisaPorCorreoLosProductosSinEstructura()
        AbreEmpresaDemo()
        Dim buzon As BuzonSmtp = SiembraPedidoDeDosPartidas(9394, 1)
        Dim buzon2 As New BuzonSmtp()
        Sql("INSERT INTO tbl00002tk (operacion, subopera, para_to) VALUES (2, 1, '1')")
        Sql("UPDATE tblconfiguraciontk SET validar=1 WHERE ident=13")
        Sql("DELETE FROM Estruc_Producto WHERE codigo='E-9389'")
        ' sin estructura aunque otra prueba les haya dejado una (se devuelve al final)
        Sql("UPDATE estruc_producto SET n_optimo=9394 WHERE idprodu01 IN (1, 2, 3) AND n_optimo=1")
        Sql("UPDATE admMovimientos SET CIDPRODUCTO=2 WHERE CIDMOVIMIENTO=@p0", 9395)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CPRECIO, CNETO, CIMPUESTO1, CRETENCION1, CTOTAL, CFECHAEXTRA, COBSERVAMOV, CAFECTAEXISTENCIA) " &
            "VALUES (9396, 9394, 3, 3, 9389, 1.25, 1.25, 8, 10, 1.6, 0, 11.6, @p0, '', 3)", Today)
        Sql("INSERT INTO seguimiento (cfolio, estado, depto, tipodoc, serie, partida, explo) VALUES (9394, 1, 'Ventas', 'P', '', 1, 0)")
        Dim concepto As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ident=1 AND ctipodoc=10").Rows.Count = 0
        If concepto Then SiembraEstado(1, "EN EXPLOSION", 10)
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of FrmVts01)("M10004", avisos, Sub(frm)
                    AbreConPedido(frm, "9394")
                    Assert.Equal(3, CType(Campo(frm, "DgvPedidos"), DataGridView).RowCount)
                    LiberaConAdmin(frm, "tstLibera_Click")
                    Assert.Empty(Sql("SELECT cfolio FROM fecha_cliente WHERE cfolio=@p0", 9394).Rows)
                    Sql("UPDATE tblconfiguraciontk SET validar=0 WHERE ident=13")
                    Sql("UPDATE tbl00001tk SET puerto=@p0 WHERE iduser=1", buzon2.Puerto)
                    LiberaConAdmin(frm, "tstLibera_Click")
                End Sub)
            End Sub)
            NombranLosTresProductos(buzon, buzon2)
        Finally
            Sql("UPDATE tblconfiguraciontk SET validar=0 WHERE ident=13")
            Sql("DELETE FROM tbl00002tk WHERE operacion=2")
            If concepto Then Sql("DELETE FROM tblconceptostk WHERE ident=1 AND ctipodoc=10")
            Sql("UPDATE estruc_producto SET n_optimo=1 WHERE n_optimo=9394")
            BorraPedidoDeDosPartidas(9394, 1)
        End Try
    End Sub

    ' Cada correo llegó y nombra los tres productos del pedido por su código.
    Private Shared Sub NombranLosTresProductos(ParamArray correos As BuzonSmtp())
        For Each correo In correos
            Assert.True(correo.Recibido)
            For Each codigo In {"PT001", "MP001", "MP002"}
                Assert.Contains(codigo, correo.Texto)
            Next
        Next
    End Sub
End Class
