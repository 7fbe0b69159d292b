Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Compras y embarques (issue 13): unidades de embarque (FrmEmb03), "Ver embarques" de la hoja de
' embarque (FrmEmb01 → FrmEmb02) y la órden de compra desde el MRP (FrmCmp01), contra la empresa
' demo del SQL Server suplente.
Public Class ComprasEmbarquesTests

    Private Shared Sub AbreEmpresaDemo()
        Comun.AbreEmpresaDemo()
        ' Decimales de la configuración (FrmGen08 los pone; el inicio aún no).
        OdbConnection.iDecimalesUnidades = 2
        OdbConnection.iDecimalesPrecioVenta = 2
    End Sub

    <Fact>
    Public Sub UnidadDeEmbarqueNuevaSeGuardaEnElCatalogo()
        AbreEmpresaDemo()
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9131)
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=30").Rows.Count = 0 Then
            Sql("INSERT INTO tblconceptostk VALUES (1, 'D', 'Disponible', 'Embarques', 30, 0)")
        End If
        Dim frm As New FrmEmb03
        frm.Show()
        Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
        CType(Campo(frm, "txtIdTrans"), TextBox).Text = "9131"
        CType(Campo(frm, "txtTrans"), TextBox).Text = "Camión prueba"
        CType(Campo(frm, "txtPlacas"), TextBox).Text = "ABC-123"
        CType(Campo(frm, "txtNocircula"), TextBox).Text = "3"
        Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)

        Dim dt As DataTable = Sql("SELECT Nombre, Placas, Nocircula FROM cat_unidades WHERE Unidad=@p0", 9131)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Camión prueba", dt.Rows(0)("Nombre").ToString.Trim)
        Assert.Equal(3, CInt(dt.Rows(0)("Nocircula")))
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9131)
    End Sub

    <Fact>
    Public Sub VerEmbarquesCargaElEmbarqueEscogidoEnLaHoja()
        AbreEmpresaDemo()
        Dim dia As New Date(2030, 2, 1)
        Sql("DELETE FROM doc_embarque WHERE Folio=@p0", 9132)
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9132)
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (@p0,'Torton','XYZ-9',2,1)", 9132)
        Sql("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus) VALUES (@p0,@p1,@p0,'Ana','Entregar en andén 2',0)", 9132, dia)
        Try
            Dim dialogo As New FrmEmb02
            dialogo.txtFecha.Text = dia.ToShortDateString
            Dim embarques As DataTable = dialogo.Embarques(dia)
            Assert.Equal(1, embarques.Select("Folio=9132").Length)
            Assert.Equal(0, dialogo.Embarques(dia.AddDays(1)).Select("Folio=9132").Length)

            Dim hoja As New FrmEmb01   ' su diseño usa FrmEmb01.resx (ImageList1)
            embarques.DefaultView.RowFilter = "Folio=9132"
            dialogo.CargaEmbarque(embarques.DefaultView(0), hoja)
            Assert.Equal("9132", hoja.txtFolio.Text)
            Assert.Equal("Torton", hoja.txtNomUni.Text)
            Assert.Equal("Ana", hoja.TxtElabora.Text)
            Assert.Equal("0", hoja.txtEstatus.Text)
        Finally
            Sql("DELETE FROM doc_embarque WHERE Folio=@p0", 9132)
            Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9132)
        End Try
    End Sub

    Private Shared Function Partida(prov As String, codigo As String, precio As Double) As ClsCompMRP
        Dim p As New ClsCompMRP
        p.sCodPro_CompMRP = prov : p.sCodigo_CompMRP = codigo : p.sDescrip_CompMrp = "MP " & codigo
        p.dCantidad_CompMRP = 10.0 : p.dPrecio_CompMRP = precio : p.sCodAlm_CompMRP = "1" : p.sAlta_CompMRP = "SI"
        Return p
    End Function

    ' Las partidas de "Crear Orden" de FrmCmp02 quedan en OdbConnection.lDatosComp; la órden de
    ' compra hace un documento por proveedor, y el producto con dos proveedores espera a que se
    ' escoja uno en Panel7.
    <Fact>
    Public Sub OrdenDesdeMrpHaceUnDocumentoPorProveedorEscogido()
        AbreEmpresaDemo()
        OdbConnection.lDatosComp.Clear()
        OdbConnection.lDatosComp.Add(Partida("PRV1", "MP1", 5))
        OdbConnection.lDatosComp.Add(Partida("PRV2", "MP1", 4))
        OdbConnection.lDatosComp.Add(Partida("PRV1", "MP2", 7))
        Try
            Dim frm As New FrmCmp01
            Llama(frm, "LlenaResumenMRP")
            Dim resumen As DataGridView = CType(Campo(frm, "dgvResumen"), DataGridView)
            Assert.Equal(2, resumen.Rows.Count)   ' sólo MP1 tiene dos proveedores

            ' Sin escoger proveedor para MP1, sólo PRV1 (MP2) hace documento.
            Llama(frm, "ToolStripButton4_Click", frm, EventArgs.Empty)
            Assert.Equal("1", CType(Campo(frm, "lblTotalDoctos"), Label).Text)

            ' Escoger PRV2 (renglón 1) para MP1 da dos documentos: PRV2 con MP1 y PRV1 con MP2.
            Llama(frm, "dgvResumen_CellClick", frm, New DataGridViewCellEventArgs(0, 1))
            Llama(frm, "ToolStripButton4_Click", frm, EventArgs.Empty)
            Assert.Equal("2", CType(Campo(frm, "lblTotalDoctos"), Label).Text)
            Dim compras As DataGridView = CType(Campo(frm, "DgvCompras"), DataGridView)
            Assert.Equal("PRV2", CType(Campo(frm, "TxtCodigo"), TextBox).Text)
            Assert.Equal(1, compras.Rows.Count)
            Assert.Equal("MP1", compras.Rows(0).Cells(0).Value)

            Llama(frm, "ptbAdelante_Click", frm, EventArgs.Empty)
            Assert.Equal("2", CType(Campo(frm, "lblContDoctos"), Label).Text)
            Assert.Equal("PRV1", CType(Campo(frm, "TxtCodigo"), TextBox).Text)
            Assert.Equal("MP2", compras.Rows(0).Cells(0).Value)
            Llama(frm, "ptbAdelante_Click", frm, EventArgs.Empty)   ' no pasa del último
            Assert.Equal("2", CType(Campo(frm, "lblContDoctos"), Label).Text)
        Finally
            OdbConnection.lDatosComp.Clear()
        End Try
    End Sub
    ' Acepta los avisos modales (MsgBox) como lo haría el usuario: el timer corre dentro del ciclo
    ' de mensajes del aviso y lo cierra.
    Private Shared Function AceptaAvisos() As Timer
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub BorraOrdenDePrueba()
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO IN (SELECT CIDDOCUMENTO FROM admDocumentos WHERE CIDCONCEPTODOCUMENTO=@p0)", 9133)
        Sql("DELETE FROM admDocumentos WHERE CIDCONCEPTODOCUMENTO=@p0", 9133)
        Sql("DELETE FROM admConceptos WHERE CIDCONCEPTODOCUMENTO IN (@p0,@p1)", 9133, 9134)
        Sql("DELETE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=@p0", 9133)
    End Sub

    ' "Aceptar" del MRP y "Guardar": la órden queda en el sistema administrativo (SDK suplente,
    ' tablas adm*) con la partida del MRP.
    <Fact>
    Public Sub OrdenDeCompraDelMrpSeGuardaEnElSistemaAdministrativo()
        AbreEmpresaDemo()
        ' El folio de la órden sale de admConceptos.CTIPOFOLIO y admDocumentosModelo.CNOFOLIO
        ' (ClsFuncionesSDK.obtenFolio): sin esas columnas la forma no abre.
        Sql("SELECT CTIPOFOLIO FROM admConceptos WHERE 1=0")
        Sql("SELECT CNOFOLIO FROM admDocumentosModelo WHERE 1=0")
        BorraOrdenDePrueba()
        Const columnas As String = "CIDCONCEPTODOCUMENTO, CCODIGOCONCEPTO, CNOMBRECONCEPTO, CIDDOCUMENTODE, CNATURALEZA, CNOFOLIO, CSERIEPOROMISION, CUSAALMACEN, CUSAPRECIO, CUSAEXISTENCIA"
        Sql("INSERT INTO admConceptos (" & columnas & ") VALUES (9133,'OC9','Orden de compra prueba',17,2,0,'',1,1,0)")
        Sql("INSERT INTO admConceptos (" & columnas & ") VALUES (9134,'CP9','Compra prueba',19,0,0,'',1,1,1)")
        Sql("UPDATE admConceptos SET CUSANOMBREPRODUCTO=1,CUSANETO=1,CUSATOTAL=1,CUSAREFERENCIA=0,CUSACOMVTA=0,CUSATEXTOEXTRA1=0,CUSATEXTOEXTRA2=0,CUSATEXTOEXTRA3=0,CUSAFECHAEXTRA=0," &
            "CUSAIMPORTEEXTRA1=0,CUSAIMPORTEEXTRA2=0,CUSAIMPORTEEXTRA3=0,CUSAIMPORTEEXTRA4=0,CUSASCMOV=0,CUSAOBSERVACIONES=0,CUSAPORCENTAJEDESCUENTO1=1,CUSADESCUENTO1=1 WHERE CIDCONCEPTODOCUMENTO IN (@p0,@p1)", 9133, 9134)
        Sql("INSERT INTO admClientes (CIDCLIENTEPROVEEDOR, CCODIGOCLIENTE, CRAZONSOCIAL, CRFC, CTIPOCLIENTE, CESTATUS, CIDMONEDA, CIDMONEDA2) VALUES (9133,'PRV9','PROVEEDOR PRUEBA','PPR010101AAA',3,1,1,1)")
        OdbConnection.lDatosComp.Clear()
        OdbConnection.lDatosComp.Add(Partida("PRV9", "MP001", 12.75))
        Try
            Dim frm As New FrmCmp01
            frm.Show()
            CType(Campo(frm, "cmbConceptoCom"), ComboBox).SelectedValue = "OC9"
            Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)   ' MRP: un solo proveedor, sin escoger
            Assert.Equal("PROVEEDOR PRUEBA", CType(Campo(frm, "TxtNombre"), TextBox).Text.Trim)
            Assert.Equal("1.00", CType(Campo(frm, "txtTipo"), TextBox).Text)
            Using avisos As Timer = AceptaAvisos()   ' "El documento: N se cargo correctamente"
                Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                ' Guardar vuelve a leer la órden en bgwLlenar, por la conexión compartida.
                Dim lector As ComponentModel.BackgroundWorker = CType(Campo(frm, "bgwLlenar"), ComponentModel.BackgroundWorker)
                Do While lector.IsBusy
                    Application.DoEvents()
                Loop
            End Using

            Dim doc As DataTable = Sql("SELECT D.CIDDOCUMENTO, C.CCODIGOCLIENTE FROM admDocumentos D INNER JOIN admClientes C ON D.CIDCLIENTEPROVEEDOR=C.CIDCLIENTEPROVEEDOR WHERE D.CIDCONCEPTODOCUMENTO=@p0", 9133)
            Assert.Equal(1, doc.Rows.Count)
            Assert.Equal("PRV9", doc.Rows(0)("CCODIGOCLIENTE").ToString.Trim)
            Dim mov As DataTable = Sql("SELECT CUNIDADES, CPRECIO, CIDPRODUCTO FROM admMovimientos WHERE CIDDOCUMENTO=@p0", doc.Rows(0)("CIDDOCUMENTO"))
            Assert.Equal(1, mov.Rows.Count)
            Assert.Equal(10.0, CDbl(mov.Rows(0)("CUNIDADES")))
            Assert.Equal(12.75, CDbl(mov.Rows(0)("CPRECIO")))
            Assert.Equal(2, CInt(mov.Rows(0)("CIDPRODUCTO")))
        Finally
            OdbConnection.lDatosComp.Clear()
            BorraOrdenDePrueba()
        End Try
    End Sub

    Private Shared Sub BorraEmbarqueDePrueba()
        Sql("DELETE FROM mov_embarque WHERE folio=@p0", 9801)
        Sql("DELETE FROM doc_embarque WHERE Folio=@p0", 9801)
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9801)
    End Sub

    Private Shared Sub SiembraEmbarque(dia As Date)
        BorraEmbarqueDePrueba()
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (@p0,'Rabón 9801','RB-9801',2,1)", 9801)
        Sql("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus) VALUES (@p0,@p1,@p0,'Luis','Andén 1',0)", 9801, dia)
        Sql("INSERT INTO mov_embarque (folio,empresa,pedido,encabezado,idclien01,crazonso01,pedidocli,cidprodu01,cnombrep01,lote,op,cantidad,formaemp,piezasemp,observacio,movorigen,statusemb,tipoemb,partida,smaquila,cidalmacen,movfinal,identpar) " &
            "VALUES (@p0,'',9801,'',1,'CLIENTE 9801','OC-9801',1,'PRODUCTO 9801','L9801','',24,'Caja',12,'Frágil',0,0,0,'01',0,1,0,0)", 9801)
    End Sub

    ' "Liberar" de la hoja de embarque: el folio en pantalla queda con estatus 1 (ya no se cambia).
    <Fact>
    Public Sub LiberarHojaDeEmbarqueLaCierra()
        AbreEmpresaDemo()
        SiembraEmbarque(New Date(2030, 3, 4))
        Dim avisos As New List(Of String)
        Try
            Dim hoja As New FrmEmb01
            hoja.txtFolio.Text = "9801"
            Using t As Timer = CierraAvisos(avisos)   ' "¿Deseas liberar el embarque?…"
                Llama(hoja, "tstLiberar_Click", hoja, EventArgs.Empty)
            End Using
            Assert.Equal(1, CInt(Sql("SELECT Estatus FROM doc_embarque WHERE Folio=@p0", 9801).Rows(0)(0)))
            Assert.Contains(avisos, Function(a) a.Contains("liberar"))
        Finally
            BorraEmbarqueDePrueba()
        End Try
    End Sub

    ' Imprimir → Reportes (FrmConfiguraRpt) por fechas: la hoja de embarque sale en libro y PDF.
    <Fact>
    Public Sub ReporteDeEmbarquesPorFechaHaceLibroYPdf()
        AbreEmpresaDemo()
        Dim dia As New Date(2030, 3, 5)
        SiembraEmbarque(dia)
        Dim nombre As String = "HojaEmbarque" & Now.Day & "-" & Now.Month & "-" & Now.Year
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "rpt9801")
        IO.Directory.CreateDirectory(carpeta)
        Dim anterior As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = carpeta
        Try
            Dim frm As New FrmConfiguraRpt
            frm.Show()
            Assert.Contains("9801", CType(Campo(frm, "cmbFolio"), ComboBox).Items.Cast(Of String))
            CType(Campo(frm, "rdbFecha"), RadioButton).Checked = True
            CType(Campo(frm, "dtpFechaIni"), DateTimePicker).Value = dia
            CType(Campo(frm, "dtpFechaFin"), DateTimePicker).Value = dia
            CType(Campo(frm, "cmbTransporte"), ComboBox).Text = "Rabón 9801"
            Dim avisos As New List(Of String)
            Using t As Timer = CierraAvisos(avisos)
                Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            End Using
            Assert.Empty(avisos)
            Dim libros As String() = IO.Directory.GetFiles(carpeta, "*" & nombre & ".xlsx", IO.SearchOption.AllDirectories)
            Assert.Equal(1, libros.Length)
            Assert.Single(IO.Directory.GetFiles(carpeta, "*" & nombre & ".pdf", IO.SearchOption.AllDirectories))
            Using libro As New ClosedXML.Excel.XLWorkbook(libros(0))
                Dim hoja = libro.Worksheet("Hoja de Embarque")
                Assert.NotNull(hoja.Search("PRODUCTO 9801").FirstOrDefault())
            End Using
        Finally
            Environment.CurrentDirectory = anterior
            IO.Directory.Delete(carpeta, True)
            BorraEmbarqueDePrueba()
        End Try
    End Sub
End Class
