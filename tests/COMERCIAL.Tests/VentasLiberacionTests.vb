Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Ventas, parte B (issue 8): liberación de crédito en Tesorería (FrmTes01), cierre de pedidos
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

    Private Shared Sub SiembraEstado(ident As Integer, clave As String, ctipodoc As Integer)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0 AND ctipodoc=@p1", ident, ctipodoc)
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, depto, ctipodoc) VALUES (@p0, @p1, @p1, 'Tesoreria', @p2)", ident, clave, ctipodoc)
    End Sub

    <Fact>
    Public Sub TesoreriaLiberaElCreditoDeUnPedidoExcedido()
        AbreEmpresaDemo()
        ' el pedido espera en Tesorería (estado 15) y Pedidos lo marcó como excedido (CIMPORTEEXTRA1=1)
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        SiembraEstado(9301, "LIBERADO CRÉDITO", 10)
        SiembraEstado(9302, "T", 40)
        SiembraPedido(9300, 1, 15)
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("¿Desea autorizar", DialogResult.Yes, avisos)
        Dim frm As New FrmTes01
        frm.Show()
        Pausa(2)
        CType(Campo(frm, "TxtNoPedido"), TextBox).Text = "9300"
        Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
        Assert.Empty(avisos)
        Assert.Equal("CLIENTE DEMO SA DE CV", CType(Campo(frm, "TxtNombre"), TextBox).Text)
        Assert.Equal("PT001", CType(Campo(frm, "DgvPedidos"), DataGridView).Rows(0).Cells(0).Value)
        CType(Campo(frm, "CmbTipoDoc"), ComboBox).SelectedValue = 9302D
        CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
        Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
        t.Stop()

        Assert.Empty(avisos.Where(Function(a) Not a.Contains("¿Desea autorizar")))
        Dim seg As DataTable = Sql("SELECT estado, depto FROM seguimiento WHERE cfolio=@p0 AND partida=1", 9300)
        Assert.Equal(9301, CInt(seg.Rows(0)("estado")))
        Assert.Equal(1, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=@p1", 9300, 9301).Rows.Count)
        Assert.Equal(1, CInt(Sql("SELECT CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9300).Rows(0)(0)))
        frm.Close()
        BorraPedido(9300)
        Sql("DELETE FROM tblconceptostk WHERE ident IN (9301, 9302)")
    End Sub

    ' Un folio que no existe limpia la forma; F3 elige el 9304 ("9304->", sin serie): se ven solo sus
    ' partidas, la contraseña se vuelve a capturar y la liberación marca ese pedido, no el 9303.
    <Fact>
    Public Sub TesoreriaLiberaSoloElPedidoElegidoConF3()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=15 AND ctipodoc=10").Rows.Count = 0 Then SiembraEstado(15, "EN TESORERIA", 10)
        SiembraEstado(9301, "LIBERADO CRÉDITO", 10)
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

    <Fact>
    Public Sub ValidacionQuitaLaMarcaDePendienteDelPedidoElegido()
        AbreEmpresaDemo()
        SiembraPedido(9310, 1, 20)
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
        Pausa(1)
        t.Stop()
        Assert.Equal({"El proceso terminó de forma satisfactoria"}, avisos.ToArray())
        Assert.Equal(0, CInt(Sql("SELECT CIMPORTEEXTRA1 FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9310).Rows(0)(0)))
        frm.Close()
        BorraPedido(9310)
    End Sub

    <Fact>
    Public Sub CerrarPedidoCancelaSuPlaneacionYDejaBitacora()
        AbreEmpresaDemo()
        SiembraPedido(9320, 0, 20)
        Sql("UPDATE admDocumentos SET CUNIDADESPENDIENTES=1 WHERE CIDDOCUMENTO=@p0", 9320)
        Sql("DELETE FROM planea_produccion WHERE orden=@p0", 9320)
        Sql("INSERT INTO planea_produccion (orden, folio, seriedoc, tipodoc, cidmovim01, seccion, reservado, salida_act, cancel_vir, estado, ffinal) VALUES (@p0, '', '', 'P', @p0, 1, 5, 3, 0, 0, '')", 9320)
        SiembraEstado(9321, "CLIENTE CANCELA", 41)
        ' La opción 44 (validar fechas de producción) que lee el cierre; una empresa nueva no la trae.
        Dim sinOpcion44 As Boolean = Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102").Rows.Count = 0
        If sinOpcion44 Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (44, 0, 'Validar fechas', 0, 102)")
        Dim avisos As New List(Of String)
        Dim t As Timer = Contesta("Desea cerrar el folio", DialogResult.Yes, avisos)
        Dim frm As New FrmVts02
        frm.Show()
        Pausa(2)
        Dim dgv As DataGridView = CType(Campo(frm, "dgvCerrarPedido"), DataGridView)
        Dim fila As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("cfolio").Value) = 9320)
        dgv.CurrentCell = fila.Cells("cfolioProd")
        CType(Campo(frm, "cmbMotivoC"), ComboBox).SelectedValue = 9321D
        CType(Campo(frm, "mskAcceso"), MaskedTextBox).Text = "admin"
        Llama(frm, "tstCerrarPedido_Click_1", frm, EventArgs.Empty)
        Pausa(2)
        t.Stop()

        Assert.Equal(1, avisos.Count)
        Dim pp As DataTable = Sql("SELECT estado, reservado, cancel_vir FROM planea_produccion WHERE orden=@p0", 9320)
        Assert.Equal(1, CInt(pp.Rows(0)("estado")))
        Assert.Equal(3D, CDec(pp.Rows(0)("reservado")))
        Assert.True(CBool(pp.Rows(0)("cancel_vir")))
        Assert.Equal(1, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=5", 9320).Rows.Count)
        frm.Close()
        Sql("DELETE FROM planea_produccion WHERE orden=@p0", 9320)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0", 9321)
        If sinOpcion44 Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102")
        BorraPedido(9320)
    End Sub

    ' El folio tecleado (y Tab) carga solo ese pedido: totales del documento, código del cliente,
    ' estado y sus partidas en las columnas de la rejilla (Idprod, OrdCli = movimiento, idAlmacen).
    <Fact>
    Public Sub LiberacionDeVentasMuestraElPedidoTecleado()
        AbreEmpresaDemo()
        SiembraEstado(9382, "EN VENTAS 9382", 10)
        SiembraPedido(9381, 0, 9382)
        SiembraPedido(9383, 0, 9382)
        Sql("UPDATE admMovimientos SET CAFECTAEXISTENCIA=3, CIDALMACEN=1 WHERE CIDDOCUMENTO IN (9381, 9383)")
        Sql("UPDATE seguimiento SET etiquetas=0, agrupa_lot=0, observacio=0 WHERE cfolio=9381")
        Sql("INSERT INTO admDomicilios (CIDCATALOGO, CTIPOCATALOGO, CTIPODIRECCION, CNOMBRECALLE, CCOLONIA) VALUES (1, 1, 0, 'Calle 9381', 'Centro')")
        Dim avisos As New List(Of String)
        Dim t As Timer = CierraAvisos(avisos)
        Dim frm As New FrmVts01
        Try
            frm.Show()
            Espera(Function() Campo(frm, "dtProducto") IsNot Nothing AndAlso Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy)
            Pausa(0.5)
            CType(Campo(frm, "TxtNoPedido"), TextBox).Text = "9381"
            Llama(frm, "TxtNoPedido_LostFocus", frm, EventArgs.Empty)
            Assert.Empty(avisos)
            Assert.Equal("100.00", CType(Campo(frm, "TxtNeto"), TextBox).Text)
            Assert.Equal("116.00", CType(Campo(frm, "TxtTotal"), TextBox).Text)
            Assert.Equal("C001", CType(Campo(frm, "TxtCodigo"), TextBox).Text.Trim)
            Assert.Equal("EN VENTAS 9382", CType(Campo(frm, "LblEdo"), Label).Text)
            Dim dgv As DataGridView = CType(Campo(frm, "DgvPedidos"), DataGridView)
            Dim filas = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
            Assert.Single(filas)
            Assert.Equal("PT001", CStr(filas(0).Cells(0).Value))
            Assert.Equal("1", CStr(filas(0).Cells("Idprod").Value))
            Assert.Equal("9381", CStr(filas(0).Cells("OrdCli").Value))
            Assert.Equal("1", CStr(filas(0).Cells("idAlmacen").Value))
        Finally
            t.Stop()
            frm.Close()
            BorraPedido(9381)
            BorraPedido(9383)
            Sql("DELETE FROM admDomicilios WHERE CNOMBRECALLE='Calle 9381'")
            Sql("DELETE FROM tblconceptostk WHERE ident=9382")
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
End Class
