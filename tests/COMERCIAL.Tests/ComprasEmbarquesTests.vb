Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Compras y embarques: unidades de embarque (FrmEmb03), "Ver embarques" de la hoja de
' embarque (FrmEmb01 → FrmEmb02) y la órden de compra desde el MRP (FrmCmp01), contra la empresa
' demo del SQL Server suplente.
Public Class ComprasEmbarquesTests

    Private Shared Sub AbreEmpresaDemo()
        Comun.AbreEmpresaDemo()
        ' Decimales de la configuración (FrmGen08 los pone; el inicio aún no).
        OdbConnection.iDecimalesUnidades = 2
        OdbConnection.iDecimalesPrecioVenta = 2
    End Sub

    ' Unidades de Embarques desde el menú: Nuevo, los datos y el día de "no circula" tecleado (un solo
    ' dígito) y Guardar dejan la unidad en el catálogo con el estado escogido.
    <Fact>
    Public Sub UnidadDeEmbarqueNuevaSeGuardaEnElCatalogo()
        AbreEmpresaDemo()
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9131)
        Dim estado As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=30").Rows.Count = 0
        If estado Then Sql("INSERT INTO tblconceptostk VALUES (1, 'D', 'Disponible', 'Embarques', 30, 0)")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmEmb03)("M45002", avisos,
                Sub(frm)
                    Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                    ' la caja del Id. Transporte (su marco Panel3) no queda bajo el panel "Transportes"
                    Dim caja As Control = CType(Campo(frm, "Panel3"), Control)
                    Assert.Same(caja, caja.Parent.GetChildAtPoint(New Drawing.Point(caja.Left + 2, caja.Top + 1)))
                    CType(Campo(frm, "txtIdTrans"), TextBox).Text = "9131"
                    CType(Campo(frm, "txtTrans"), TextBox).Text = "Camión prueba"
                    CType(Campo(frm, "txtPlacas"), TextBox).Text = "ABC-123"
                    Dim dia As TextBox = CType(Campo(frm, "txtNocircula"), TextBox)
                    dia.Text = ""
                    Dim tecla As New KeyPressEventArgs("3"c)
                    Llama(frm, "txtNocircula_KeyPress", dia, tecla)
                    Assert.False(tecla.Handled)   ' el dígito entra
                    dia.Text = "3"
                    dia.Select(1, 0)
                    tecla = New KeyPressEventArgs("4"c)
                    Llama(frm, "txtNocircula_KeyPress", dia, tecla)
                    Assert.True(tecla.Handled)    ' un segundo dígito no
                    Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                    Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                    CType(Campo(frm, "txtIdTrans"), TextBox).Text = "9131"   ' ya existe
                    Llama(frm, "txtIdTrans_LostFocus", frm, EventArgs.Empty)
                    Assert.Equal("El registro ya existe", CType(Campo(frm, "LblInfo"), Label).Text)
                    Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)   ' sale sin nada pendiente
                End Sub)
            Assert.Empty(avisos)
            Dim dt As DataTable = Sql("SELECT Nombre, Placas, Nocircula, Estado FROM cat_unidades WHERE Unidad=@p0", 9131)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("Camión prueba", dt.Rows(0)("Nombre").ToString.Trim)
            Assert.Equal(3, CInt(dt.Rows(0)("Nocircula")))
        Finally
            Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9131)
            If estado Then Sql("DELETE FROM tblconceptostk WHERE ctipodoc=30")
        End Try
    End Sub

    ' Dos unidades guardadas una tras otra quedan en la rejilla, y Salir después de guardar cierra
    ' sin error.
    <Fact>
    Public Sub DosUnidadesGuardadasSeListanYSalirCierra()
        AbreEmpresaDemo()
        Sql("DELETE FROM cat_unidades WHERE Unidad IN (@p0,@p1)", 9135, 9136)
        Dim estado As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=30").Rows.Count = 0
        If estado Then Sql("INSERT INTO tblconceptostk VALUES (1, 'D', 'Disponible', 'Embarques', 30, 0)")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos)
                Dim frm As New FrmEmb03
                frm.Show()
                For Each unidad As Integer In {9135, 9136}
                    Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                    CType(Campo(frm, "txtIdTrans"), TextBox).Text = unidad.ToString
                    CType(Campo(frm, "txtTrans"), TextBox).Text = "Unidad " & unidad
                    CType(Campo(frm, "txtPlacas"), TextBox).Text = "PL-" & unidad
                    Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                Next
                Dim rejilla As DataGridView = CType(Campo(frm, "dgvTransportes"), DataGridView)
                Dim unidades = rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("unidad").Value.ToString.Trim).ToList()
                Assert.Contains("9135", unidades)
                Assert.Contains("9136", unidades)
                frm.Close()
                Pausa(0.5)
                Assert.True(frm.IsDisposed)
            End Using
            Assert.Empty(avisos)
        Finally
            Sql("DELETE FROM cat_unidades WHERE Unidad IN (@p0,@p1)", 9135, 9136)
            If estado Then Sql("DELETE FROM tblconceptostk WHERE ctipodoc=30")
        End Try
    End Sub

    ' Una unidad guardada, escogida con la celda actual en su estado: el nombre con apóstrofo y las
    ' placas de las cajas se guardan.
    <Fact>
    Public Sub UnidadDeEmbarqueSeModificaDesdeLaCeldaDelEstado()
        AbreEmpresaDemo()
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9137)
        Dim estado As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=30").Rows.Count = 0
        If estado Then Sql("INSERT INTO tblconceptostk VALUES (1, 'D', 'Disponible', 'Embarques', 30, 0)")
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (@p0,'Torton','XYZ-9',2,1)", 9137)
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmEmb03
                frm.Show()
                Dim rejilla As DataGridView = CType(Campo(frm, "dgvTransportes"), DataGridView)
                rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("unidad").Value.ToString.Trim = "9137").Cells("estado")
                CType(Campo(frm, "txtTrans"), TextBox).Text = "Camión D'Ana"
                CType(Campo(frm, "txtPlacas"), TextBox).Text = "DA-9137"
                Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            End Using
            Assert.Empty(avisos)
            Dim dt As DataTable = Sql("SELECT Nombre, Placas FROM cat_unidades WHERE Unidad=@p0", 9137)
            Assert.Equal({"Camión D'Ana", "DA-9137"}, {dt.Rows(0)("Nombre").ToString.Trim, dt.Rows(0)("Placas").ToString.Trim})
        Finally
            Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9137)
            If estado Then Sql("DELETE FROM tblconceptostk WHERE ctipodoc=30")
        End Try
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
            Using frm As New FrmCmp01   ' cerrada al final: la opción del menú abre otra
                frm.Show()
                CType(Campo(frm, "cmbConceptoCom"), ComboBox).SelectedValue = "OC9"
                Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)   ' MRP: un solo proveedor, sin escoger
                Assert.Equal("PROVEEDOR PRUEBA", CType(Campo(frm, "TxtNombre"), TextBox).Text.Trim)
                Assert.Equal("1.00", CType(Campo(frm, "txtTipo"), TextBox).Text)
                Assert.Equal(10.0, CDbl(CType(Campo(frm, "txtTotalProd"), TextBox).Text))
                Dim avisos As New List(Of String)
                Using t As Timer = CierraAvisos(avisos)
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    ' Guardar vuelve a leer la órden en bgwLlenar, por la conexión compartida.
                    Dim lector As ComponentModel.BackgroundWorker = CType(Campo(frm, "bgwLlenar"), ComponentModel.BackgroundWorker)
                    Do While lector.IsBusy
                        Application.DoEvents()
                    Loop
                End Using
                Assert.Equal("El documento: 1 se cargo correctamente", avisos.Single())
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

    Private Shared Sub BorraOrdenManual()
        Sql("DELETE FROM fecha_cliente WHERE Cidmovim01 IN (SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDDOCUMENTO IN (SELECT CIDDOCUMENTO FROM admDocumentos WHERE CIDCLIENTEPROVEEDOR=9341))")
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO IN (SELECT CIDDOCUMENTO FROM admDocumentos WHERE CIDCLIENTEPROVEEDOR=9341)")
        Sql("DELETE FROM admDocumentos WHERE CIDCLIENTEPROVEEDOR=9341")
        Sql("DELETE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=9341")
        Sql("DELETE FROM admPreciosCompra WHERE CIDPROVEEDOR=9341")
    End Sub

    ' Órden de compra desde el menú, con unidades a 1 decimal: Nuevo, el proveedor y dos partidas
    ' (producto de la búsqueda, cantidad con decimales tecleada tras Tab; el precio escrito, o el de lista del proveedor,
    ' 45.19, con sus 2 decimales) dan el total de productos; el Iva tecleado suma las dos partidas en el
    ' subtotal; importes y total van en los decimales del precio, el total a la vista junto a su
    ' etiqueta; Tab del almacén a la cantidad de la primera partida (ya con la segunda) y Tab sin celda
    ' actual (Mono, desde la última celda) no avisan nada; Guardar la deja en
    ' el sistema administrativo con el folio que mostraba y la vuelve a mostrar, un segundo Guardar la
    ' rechaza, y el folio tecleado la abre de nuevo con sus precios y su total; con otra cantidad y una
    ' partida más, Guardar la deja sin aviso en el mismo folio (ningún documento nuevo), con las
    ' cantidades nuevas también pendientes y las partidas cargadas con su % de IVA y su IVA, y la tasa del
    ' sistema administrativo vuelve. Cada partida lleva el IVA de la tasa de su producto (MP002 al 8 %),
    ' también la primera editada tras escoger MP002, y el IVA y el total guardados son la suma de las partidas.
    <Fact>
    Public Sub OrdenDeCompraCapturadaConDosPartidasSeGuarda()
        AbreEmpresaDemo()
        BorraOrdenManual()
        Sql("INSERT INTO admClientes (CIDCLIENTEPROVEEDOR, CCODIGOCLIENTE, CRAZONSOCIAL, CRFC, CTIPOCLIENTE, CESTATUS, CIDMONEDA, CIDMONEDA2, CDESCUENTOMOVTO) VALUES (9341,'PRV9341','FERRETERA 9341','FER010101AAA',3,1,1,1,0)")
        Sql("INSERT INTO admPreciosCompra (CIDPRODUCTO, CIDPROVEEDOR, CPRECIOCOMPRA) VALUES (3, 9341, 45.19)")
        Dim decimales As Integer = OdbConnection.iDecimalesUnidades, tasa As Object = Sql("SELECT CIMPUESTO1 FROM admParametros").Rows(0)(0)
        Dim formula As Object = Sql("SELECT CIDFORMULAPORCIMPUESTO1 FROM admConceptos WHERE CIDCONCEPTODOCUMENTO=2").Rows(0)(0), tasaMp002 As Object = Sql("SELECT CIMPUESTO1 FROM admProductos WHERE CIDPRODUCTO=3").Rows(0)(0)
        Sql("UPDATE admConceptos SET CIDFORMULAPORCIMPUESTO1=21 WHERE CIDCONCEPTODOCUMENTO=2")   ' la tasa del producto
        Sql("UPDATE admProductos SET CIMPUESTO1=8 WHERE CIDPRODUCTO=3")   ' MP002
        OdbConnection.iDecimalesUnidades = 1
        Dim avisos As New List(Of String)
        Dim folio As String = ""
        Try
            EnLaOpcion(Of FrmCmp01)("M20001", avisos,
                Sub(frm)
                    Dim compras As DataGridView = CType(Campo(frm, "DgvCompras"), DataGridView)
                    Dim escribe = Sub(columna As String, fila As Integer, valor As String)
                                      compras.CurrentCell = compras.Item(columna, fila)
                                      compras.CurrentCell.Value = valor
                                      Llama(frm, "DgvCompras_CellEndEdit", compras, New DataGridViewCellEventArgs(compras.CurrentCell.ColumnIndex, fila))
                                  End Sub
                    Dim lector As ComponentModel.BackgroundWorker = CType(Campo(frm, "bgwLlenar"), ComponentModel.BackgroundWorker)
                    Llama(frm, "TsbNuevo_Click", frm, EventArgs.Empty)
                    folio = CType(Campo(frm, "txtFolio"), TextBox).Text
                    CType(Campo(frm, "TxtCodigo"), TextBox).Text = "PRV9341"
                    Llama(frm, "TxtCodigo_LostFocus", frm, EventArgs.Empty)
                    Assert.Equal("FERRETERA 9341", CType(Campo(frm, "TxtNombre"), TextBox).Text.Trim)
                    For Each p In {New With {.Codigo = "MP001", .Cantidad = "1", .Precio = "12.3"}, New With {.Codigo = "MP002", .Cantidad = "4", .Precio = ""}}
                        If compras.Item(0, compras.RowCount - 1).Value IsNot Nothing Then compras.Rows.Add()
                        Dim fila As Integer = compras.RowCount - 1
                        compras.CurrentCell = compras.Item(0, fila)
                        compras.Item(0, fila).Value = p.Codigo
                        Llama(frm, "obtenerPrd")   ' lo que hace escoger el producto en la búsqueda
                        escribe("Calmacen", fila, "1")
                        escribe("Ccantidad", fila, p.Cantidad)
                        If p.Precio <> "" Then escribe("Cprecio", fila, p.Precio)
                    Next
                    Assert.Equal(3, CInt(Campo(frm, "idProducto")))   ' el producto escogido es MP002 (id 3), no su precio de lista (5)
                    Assert.Equal("45.19", compras.Item("Cprecio", 1).Value)
                    compras.CurrentCell = compras.Item("Ccantidad", 0)   ' Tab desde el almacén de la primera partida
                    Llama(frm, "DgvCompras_KeyUp", compras, New KeyEventArgs(Keys.Tab))
                    escribe("Ccantidad", 0, "10.5")
                    Assert.Equal(20.66, CDbl(compras.Item("CIva", 0).Value))   ' al 16 % de MP001, no al 8 % de MP002
                    escribe("CIva", 1, "14.46")
                    compras.CurrentCell = Nothing
                    Llama(frm, "DgvCompras_KeyUp", compras, New KeyEventArgs(Keys.Tab))
                    Assert.Empty(avisos)
                    Assert.Equal(129.15, CDbl(compras.Item("Cneto", 0).Value))
                    Assert.Equal(309.91, CDbl(CType(Campo(frm, "txtSub"), TextBox).Text))
                    Dim total As TextBox = CType(Campo(frm, "txtTotal"), TextBox), etiqueta As Label = CType(Campo(frm, "Label17"), Label)
                    Assert.Equal(345.03, CDbl(total.Text))
                    Assert.DoesNotContain(total.Parent.Controls.Cast(Of Control).TakeWhile(Function(o) o IsNot total), Function(o) o.Visible AndAlso o.Bounds.IntersectsWith(total.Bounds))
                    Assert.True(etiqueta.Top < total.Bottom AndAlso total.Top < etiqueta.Bottom AndAlso Not etiqueta.Bounds.IntersectsWith(CType(Campo(frm, "Label19"), Label).Bounds))
                    Assert.Equal(14.5, CDbl(CType(Campo(frm, "txtTotalProd"), TextBox).Text))
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Espera(Function() Not lector.IsBusy)
                    Assert.Equal({"El documento: " & folio & " se cargo correctamente"}, avisos)
                    Assert.Equal("PRV9341", CType(Campo(frm, "TxtCodigo"), TextBox).Text)   ' la órden guardada, otra vez en pantalla
                    Dim doc As DataRow = Sql("SELECT CIMPUESTO1, CTOTAL FROM admDocumentos WHERE CIDCONCEPTODOCUMENTO=17 AND CIDCLIENTEPROVEEDOR=9341 AND CFOLIO=@p0", CDbl(folio)).Rows(0)
                    Assert.Equal({35.12, 345.03}, {CDbl(doc("CIMPUESTO1")), CDbl(doc("CTOTAL"))})
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Pausa(0.5)
                    Assert.Equal("El documento ya ha sido guardado", avisos.Last())

                    Llama(frm, "tsbCancelar_Click", frm, EventArgs.Empty)
                    CType(Campo(frm, "txtFolio"), TextBox).Text = folio
                    Llama(frm, "txtFolio_LostFocus", frm, EventArgs.Empty)
                    Espera(Function() Not lector.IsBusy)
                    Assert.Equal(2, avisos.Count)
                    Assert.Equal("FERRETERA 9341", CType(Campo(frm, "TxtNombre"), TextBox).Text)
                    Assert.Equal({"MP001", "MP002"}, compras.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Ccodigo").Value)).Where(Function(c) c <> "").OrderBy(Function(c) c).ToArray())
                    Assert.Equal(14.5, CDbl(CType(Campo(frm, "txtTotalProd"), TextBox).Text))
                    Assert.Equal(345.03, CDbl(total.Text))
                    Assert.Equal("45.19", compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Ccodigo").Value) = "MP002").Cells("Cprecio").Value)
                    ' la reabierta con otra cantidad y una partida más se guarda sin aviso en su mismo folio
                    escribe("Ccantidad", compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Ccodigo").Value) = "MP001").Index, "7.5")
                    compras.CurrentCell = compras.Item(0, compras.RowCount - 1)   ' el renglón vacío de la reabierta
                    compras.CurrentCell.Value = "PT001"
                    Llama(frm, "obtenerPrd")
                    escribe("Calmacen", compras.RowCount - 1, "1")
                    escribe("Ccantidad", compras.RowCount - 1, "2.5")
                    escribe("Cprecio", compras.RowCount - 1, "80.4")
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Espera(Function() Not lector.IsBusy)
                    Assert.Equal({"El documento: " & folio & " se cargo correctamente", "El documento ya ha sido guardado"}, avisos)
                End Sub)
            Dim docs As DataTable = Sql("SELECT CIMPUESTO1, CTOTAL FROM admDocumentos WHERE CIDCLIENTEPROVEEDOR=9341")
            Assert.Equal(1, docs.Rows.Count)   ' ningún documento nuevo
            Assert.Equal({61.38, 535.39}, {CDbl(docs.Rows(0)("CIMPUESTO1")), CDbl(docs.Rows(0)("CTOTAL"))})   ' la suma de sus partidas
            Dim mov As DataTable = Sql("SELECT M.CIDPRODUCTO, M.CUNIDADES, M.CUNIDADESPENDIENTES, M.CPRECIO, M.CPORCENTAJEIMPUESTO1, M.CIMPUESTO1 FROM admMovimientos M INNER JOIN admDocumentos D ON M.CIDDOCUMENTO=D.CIDDOCUMENTO WHERE D.CIDCONCEPTODOCUMENTO=17 AND D.CIDCLIENTEPROVEEDOR=9341 AND D.CFOLIO=@p0 ORDER BY M.CIDPRODUCTO", CDbl(folio))
            Assert.Equal({2.5, 7.5, 4.0}, mov.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("CUNIDADES"))))   ' PT001, MP001, MP002
            Assert.Equal({2.5, 7.5, 4.0}, mov.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("CUNIDADESPENDIENTES"))))   ' lo que el MRP cuenta en tránsito
            Assert.Equal({80.4, 12.3, 45.19}, mov.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("CPRECIO"))))
            Assert.Equal({16.0, 16.0, 8.0}, mov.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("CPORCENTAJEIMPUESTO1"))))   ' las cargadas conservan su tasa
            Assert.Equal({32.16, 14.76, 14.46}, mov.Rows.Cast(Of DataRow).Select(Function(r) Math.Round(CDbl(r("CIMPUESTO1")), 2)))
            Assert.Equal(tasa, Sql("SELECT CIMPUESTO1 FROM admParametros").Rows(0)(0))   ' la tasa del sistema administrativo, de vuelta
        Finally
            Sql("UPDATE admParametros SET CIMPUESTO1=@p0", tasa)
            Sql("UPDATE admConceptos SET CIDFORMULAPORCIMPUESTO1=@p0 WHERE CIDCONCEPTODOCUMENTO=2", formula)
            Sql("UPDATE admProductos SET CIMPUESTO1=@p0 WHERE CIDPRODUCTO=3", tasaMp002)
            OdbConnection.iDecimalesUnidades = decimales
            BorraOrdenManual()
        End Try
    End Sub

    ' Órden de compra: tras un proveedor en pesos (tipo de cambio 1.00), uno en dólares sin tipo de cambio
    ' del día deja el tipo de cambio vacío y los detalles cerrados: ninguna partida con el 1.00 anterior.
    <Fact>
    Public Sub ProveedorSinTipoDeCambioNoConservaElAnterior()
        AbreEmpresaDemo()
        Sql("DELETE FROM admClientes WHERE CIDCLIENTEPROVEEDOR IN (9351, 9352)")
        Sql("INSERT INTO admClientes (CIDCLIENTEPROVEEDOR, CCODIGOCLIENTE, CRAZONSOCIAL, CRFC, CTIPOCLIENTE, CESTATUS, CIDMONEDA, CIDMONEDA2) VALUES (9351,'PRV9351','PESOS 9351','PES010101AAA',3,1,1,1), (9352,'PRV9352','DOLARES 9352','DOL010101AAA',3,1,2,2)")
        Try
            Using frm As New FrmCmp01
                frm.Show()
                Dim codigo As TextBox = CType(Campo(frm, "TxtCodigo"), TextBox), tipo As TextBox = CType(Campo(frm, "txtTipo"), TextBox)
                codigo.Text = "PRV9351"
                Llama(frm, "TxtCodigo_LostFocus", frm, EventArgs.Empty)
                Assert.Equal("1.00", tipo.Text)
                codigo.Text = "PRV9352"
                Llama(frm, "TxtCodigo_LostFocus", frm, EventArgs.Empty)
                Assert.Equal("", tipo.Text)
                Assert.False(CType(Campo(frm, "grbDetalle"), GroupBox).Enabled)
            End Using
        Finally
            Sql("DELETE FROM admClientes WHERE CIDCLIENTEPROVEEDOR IN (9351, 9352)")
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

    ' La unidad 9801 (no circula el martes, 2) se rechaza el martes 5 y se acepta el miércoles 6; el
    ' doble clic en la primera partida ofrece borrarla.
    ' "Liberar" de la hoja de embarque pregunta: cerrar la pregunta sin "Sí" no libera; con "Sí" el
    ' folio en pantalla queda con estatus 1 (ya no se cambia).
    <Fact>
    Public Sub LiberarHojaDeEmbarqueLaCierra()
        AbreEmpresaDemo()
        SiembraEmbarque(New Date(2030, 3, 4))
        Dim avisos As New List(Of String)
        Try
            Dim hoja As New FrmEmb01
            hoja.txtFolio.Text = "9801"
            hoja.TxtCodUni.Text = "9801"
            Using t As Timer = CierraAvisos(avisos)
                For Each dia As Integer In {5, 6}
                    hoja.dtpEmbarques.Value = New Date(2030, 3, dia)
                    Llama(hoja, "TxtCodUni_LostFocus", hoja, EventArgs.Empty)
                    If dia = 5 Then Assert.Equal("La unidad programada para esta fecha no circula", CType(Campo(hoja, "LblInfo"), Label).Text)
                Next
                Llama(hoja, "dgvEmbarques_CellDoubleClick", hoja, New DataGridViewCellEventArgs(0, 0))
            End Using
            Assert.Equal("Rabón 9801", hoja.txtNomUni.Text)
            Assert.Contains("Realmente deseas Borrar la partida", avisos)
            Using t As Timer = CierraAvisos(avisos)   ' "¿Deseas liberar el embarque?…", cerrada
                Llama(hoja, "tstLiberar_Click", hoja, EventArgs.Empty)
            End Using
            Assert.Equal(0, CInt(Sql("SELECT Estatus FROM doc_embarque WHERE Folio=@p0", 9801).Rows(0)(0)))
            Using t As Timer = CierraAvisos(avisos), si As Timer = ContestaSi(avisos)
                Llama(hoja, "tstLiberar_Click", hoja, EventArgs.Empty)
            End Using
            Assert.Equal(1, CInt(Sql("SELECT Estatus FROM doc_embarque WHERE Folio=@p0", 9801).Rows(0)(0)))
            Assert.Contains(avisos, Function(a) a.Contains("liberar"))
        Finally
            BorraEmbarqueDePrueba()
        End Try
    End Sub

    ' Un usuario más en la base general (CompacWAdmin), sin procesos asignados; sin clave se quita.
    Private Shared Sub GuardaUsuario(id As Integer, Optional clave As String = Nothing)
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Sql("DELETE FROM tbl00001tk WHERE iduser=@p0", id)
        If clave IsNot Nothing Then Sql("SET IDENTITY_INSERT tbl00001tk ON" & vbCrLf & "INSERT INTO tbl00001tk(iduser, paterno, materno, nombre, clave, acceso, seguridad, autoproces) VALUES (@p0, 'RUIZ', '', 'ANA', @p1, 1, 0, 0)" & vbCrLf & "SET IDENTITY_INSERT tbl00001tk OFF", id, clave)
        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
    End Sub

    ' Borrar una partida de la hoja (doble clic, "Sí") pide la clave de un usuario guardado: la de otro
    ' usuario que el administrador (Ruiz'7) pasa; una que nadie tiene, no.
    <Fact>
    Public Sub BorrarPartidaPideUnaClaveGuardada()
        AbreEmpresaDemo()
        SiembraEmbarque(New Date(2030, 3, 4))
        GuardaUsuario(9851, "Ruiz'7")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), hoja As New FrmEmb01
                hoja.Show()
                Espera(Function() CInt(Campo(hoja, "bandera")) = 1)
                hoja.txtFolio.Text = "9801"
                Llama(hoja, "despliega")
                For Each clave As String In {"Ruiz'8", "Ruiz'7"}
                    avisos.Clear()
                    hoja.txtPwd.Text = clave
                    Using si As Timer = ContestaSi(avisos)
                        Llama(hoja, "dgvEmbarques_CellDoubleClick", hoja, New DataGridViewCellEventArgs(0, 0))
                    End Using
                    Assert.True((clave = "Ruiz'8") = avisos.Contains("La clave no es correcta"), clave & ": " & String.Join(" | ", avisos))
                Next
            End Using
        Finally
            BorraEmbarqueDePrueba()
            GuardaUsuario(9851)
        End Try
    End Sub

    ' Imprimir → Reportes (FrmConfiguraRpt) por fechas: la hoja de embarque sale en libro y PDF; su
    ' Total es la suma de sus tres partidas (24 + 12.5 + 7.25).
    <Fact>
    Public Sub ReporteDeEmbarquesPorFechaHaceLibroYPdf()
        AbreEmpresaDemo()
        Dim dia As New Date(2030, 3, 5)
        SiembraEmbarque(dia)
        Sql("INSERT INTO mov_embarque (folio,empresa,pedido,encabezado,idclien01,crazonso01,pedidocli,cidprodu01,cnombrep01,lote,op,cantidad,formaemp,piezasemp,observacio,movorigen,statusemb,tipoemb,partida,smaquila,cidalmacen,movfinal,identpar) " &
            "VALUES (@p0,'',9801,'',1,'CLIENTE 9801','OC-9801',1,'PRODUCTO 9801','L9801','',12.5,'Caja',6,'',0,0,0,'02',0,1,0,0), (@p0,'',9801,'',1,'CLIENTE 9801','OC-9801',1,'PRODUCTO 9801','L9801','',7.25,'Caja',3,'',0,0,0,'03',0,1,0,0)", 9801)
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim nombre As String = "HojaEmbarque" & Now.Day & "-" & Now.Month & "-" & Now.Year
        Try
            LibroDelReporte("rpt9801", "*" & nombre,
                Sub()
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
                End Sub,
                Sub(libro)
                    Dim hoja = libro.Worksheet("Hoja de Embarque")
                    Assert.NotNull(hoja.Search("PRODUCTO 9801").FirstOrDefault())
                    Dim total = hoja.CellsUsed().Single(Function(c) c.GetString() = "Total")
                    Assert.Equal(43.75, total.CellRight(3).GetDouble())
                End Sub)
        Finally
            BorraEmbarqueDePrueba()
        End Try
    End Sub

    ' Orden 9870 liberada (seguimiento 21) con su producto y una materia prima (MP001, 20 por
    ' producir, 5 ya consumidos). El folio de la orden es la letra identificadora de la empresa
    ' (tblconceptostk ident 3, FrmGen08) más la partida: 'A01'; la orden se ve como "9870A01->OP".
    ' La orden 9871 sólo tiene su producto. El almacén 9870 tiene mínimo 10 y máximo 100 de MP001 y nada en existencia.
    Private Shared Function SiembraOrdenMrp() As String
        BorraOrdenMrp(Nothing, False)
        Dim dt As DataTable = Sql("SELECT clave FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000")
        Dim anterior As String = If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0).ToString)
        If anterior Is Nothing Then
            Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'A', 'Identificador de empresa', 1000)")
        Else
            Sql("UPDATE tblconceptostk SET clave='A' WHERE ident=3 AND ctipodoc=1000")
        End If
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (@p0, 21, 'OP', '', 1), (@p1, 21, 'OP', '', 1)", 9870, 9871)
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, bcierrecos) VALUES (@p0, 'A01', 'OP', '', '0', 'C9871', 1, 1, 0)", 9871)
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, unidad, cantidad, salida_act, bcierrecos, grupo, subgrupo, proceso) " &
            "VALUES (@p0, 'A01', 'OP', '', '0', 'C9870', 1, 1, '1', 20, 0, 0, 0, 0, 'P9870'), (@p0, 'A01', 'OP', '', 'C9870', 'M9870', 2, 3, '2', 20, 5, 0, 0, 0, 'P9870')", 9870)
        Sql("INSERT INTO admAlmacenes (CIDALMACEN, CCODIGOALMACEN, CNOMBREALMACEN) VALUES (@p0, '9870', 'ALMACEN 9870')", 9870)
        Sql("INSERT INTO admMaximosMinimos (CIDPRODUCTO, CIDALMACEN, CEXISTENCIAMAXBASE, CEXISTENCIAMINBASE) VALUES (2, @p0, 100, 10)", 9870)
        Return anterior
    End Function

    ' La clave anterior vuelve a su lugar (Nothing: no había renglón).
    Private Shared Sub BorraOrdenMrp(anterior As String, Optional restaura As Boolean = True)
        Sql("DELETE FROM planea_produccion WHERE orden IN (@p0,@p1)", 9870, 9871)
        Sql("DELETE FROM seguimiento WHERE cfolio IN (@p0,@p1) AND tipodoc='OP'", 9870, 9871)
        Sql("DELETE FROM admMaximosMinimos WHERE CIDALMACEN=@p0", 9870)
        Sql("DELETE FROM admAlmacenes WHERE CIDALMACEN=@p0", 9870)
        If Not restaura Then Return
        If anterior Is Nothing Then
            Sql("DELETE FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000")
        Else
            Sql("UPDATE tblconceptostk SET clave=@p0 WHERE ident=3 AND ctipodoc=1000", anterior)
        End If
    End Sub

    ' "Buscar" de la liberación de MRP sobre la orden escogida: el resumen da lo que pide la orden
    ' de cada materia prima contra existencia, tránsito y mínimos/máximos del almacén, y "Excel"
    ' lo deja en un libro.
    <Fact>
    Public Sub LiberacionDeMrpResumeLaMateriaPrimaDeLaOrden()
        AbreEmpresaDemo()
        Dim anterior As String = SiembraOrdenMrp()
        Dim avisos As New List(Of String)
        Dim antes As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx"))
        ' La forma que abre la opción "Liberación de MRP" del menú principal.
        Dim opcion As ToolStripMenuItem = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal.Items.OfType(Of ToolStripMenuItem)().
            SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripMenuItem)()).First(Function(i) i.Name = "M20002")
        Try
            Using t As Timer = CierraAvisos(avisos), frm As FrmCmp02 = CType(FrmPrincipal.AbreForma(CStr(opcion.Tag).Split("|"c)(0)), FrmCmp02)
                frm.Show()
                frm.cmbAlmacen.Text = "ALMACEN 9870"
                frm.rdbFolio.Checked = True
                Dim escoge = Sub(cmb As ComboBox) cmb.SelectedIndex = cmb.Items.Cast(Of DataRowView).ToList().FindIndex(Function(o) o("orden").ToString = "9870A01->OP")
                escoge(frm.CmbOrdProdIni)
                escoge(frm.CmbOrdProdFin)   ' la lista final sale de la orden inicial escogida
                Assert.Equal("9870A01->OP", frm.CmbOrdProdFin.Text)
                Llama(frm, "ToolStripButton3_Click", frm, EventArgs.Empty)
                Dim limite As Date = Now.AddSeconds(30)
                Do While (frm.BW1.IsBusy OrElse frm.dgvResumen.Rows.Count = 0) AndAlso Now < limite AndAlso avisos.Count = 0
                    Application.DoEvents()
                Loop
                Assert.Empty(avisos)
                Assert.Equal(1, frm.dgvResumen.Rows.Count)
                Dim transito As Double = Val(Sql("SELECT SUM(CUNIDADESPENDIENTES) FROM admMovimientos WHERE CIDDOCUMENTODE=17 AND CUNIDADESPENDIENTES>0 AND CIDPRODUCTO=2").Rows(0)(0).ToString)
                Dim r As DataGridViewRow = frm.dgvResumen.Rows(0)
                Assert.Equal("MP001", r.Cells("Codigo").Value)
                Assert.Equal(20.0, CDbl(r.Cells("Cantidad").Value))
                Assert.Equal(5.0, CDbl(r.Cells("cConsumidos").Value))
                Assert.Equal(0.0, CDbl(r.Cells("cExisten").Value))
                Assert.Equal({100.0, 10.0}, {CDbl(r.Cells("cMaximo").Value), CDbl(r.Cells("cMinimos").Value)})
                Assert.Equal(Math.Max(0, 20 - transito), CDbl(r.Cells("cSugerido").Value))

                Llama(frm, "tstExcel_Click", frm, EventArgs.Empty)
                Assert.Empty(avisos)
                ' El libro nuevo de la carpeta temporal que trae la proyección (otras pruebas también dejan libros ahí).
                Dim celdasDe = Function(f As String)
                                   Using xl As New ClosedXML.Excel.XLWorkbook(f)
                                       Return xl.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
                                   End Using
                               End Function
                Dim libro As String = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) Not antes.Contains(f)).Single(Function(f) celdasDe(f).Contains("Proyección de compra"))
                Assert.Contains("MP001", celdasDe(libro))
                IO.File.Delete(libro)

                ' Crear Orden: la materia prima escogida pasa a la órden de compra con su proveedor.
                Sql("INSERT INTO admPreciosCompra (CIDPRODUCTO, CIDPROVEEDOR, CPRECIOCOMPRA) VALUES (2, 2, @p0)", 12.75)
                OdbConnection.lDatosComp.Clear()
                r.Cells("Cselec").Value = True
                r.Cells("cSugerido").Value = "5.00"   ' la cantidad se puede corregir antes
                Llama(frm, "tstCompras_Click", frm, EventArgs.Empty)
                Assert.Empty(avisos)
                Dim partida As ClsCompMRP = OdbConnection.lDatosComp.Single()
                Assert.Equal({"P001", "MP001"}, {partida.sCodPro_CompMRP, partida.sCodigo_CompMRP})
                Assert.Equal(5.0, partida.dCantidad_CompMRP)
            End Using
        Finally
            Sql("DELETE FROM admPreciosCompra WHERE CIDPRODUCTO=2 AND CIDPROVEEDOR=2")
            OdbConnection.lDatosComp.Clear()
            BorraOrdenMrp(anterior)
        End Try
    End Sub

    ' Regla: la órden final se escoge de las órdenes desde la inicial (orden y partida, sin la
    ' letra de la empresa); Buscar no acepta una inicial después de la final.
    <Fact>
    Public Sub OrdenFinalNoPuedeSerAnteriorALaInicial()
        AbreEmpresaDemo()
        Dim anterior As String = SiembraOrdenMrp()
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmCmp02
                frm.Show()
                frm.rdbFolio.Checked = True
                Dim escoge = Sub(cmb As ComboBox, orden As String) cmb.SelectedIndex = cmb.Items.Cast(Of DataRowView).ToList().FindIndex(Function(o) o("orden").ToString = orden)
                Dim finales = Function() frm.CmbOrdProdFin.Items.Cast(Of DataRowView).Select(Function(o) o("orden").ToString).ToList()
                escoge(frm.CmbOrdProdIni, "9871A01->OP")
                Assert.Contains("9871A01->OP", finales())
                Assert.DoesNotContain("9870A01->OP", finales())
                escoge(frm.CmbOrdProdIni, "9870A01->OP")
                Assert.Contains("9871A01->OP", finales())
                escoge(frm.CmbOrdProdFin, "9870A01->OP")
                escoge(frm.CmbOrdProdIni, "9871A01->OP")   ' la final se queda en 9870
                frm.CmbOrdProdFin.Text = "9870A01->OP"
                Llama(frm, "ToolStripButton3_Click", frm, EventArgs.Empty)
                Assert.Contains(avisos, Function(a) a.Contains("debe ser menor"))
                Assert.False(frm.BW1.IsBusy)
            End Using
        Finally
            BorraOrdenMrp(anterior)
        End Try
    End Sub

    ' Regla: "Buscar" con un almacén cuyo nombre lleva apóstrofo (ALMACEN D'ANGELO) da sus mínimos y máximos.
    <Fact>
    Public Sub LiberacionDeMrpConApostrofoEnElAlmacen()
        AbreEmpresaDemo()
        Dim anterior As String = SiembraOrdenMrp()
        Sql("UPDATE admAlmacenes SET CNOMBREALMACEN=@p0 WHERE CIDALMACEN=@p1", "ALMACEN D'ANGELO", 9870)
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmCmp02
                frm.Show()
                frm.cmbAlmacen.Text = "ALMACEN D'ANGELO"
                frm.rdbFolio.Checked = True
                For Each cmb As ComboBox In {frm.CmbOrdProdIni, frm.CmbOrdProdFin}
                    cmb.SelectedIndex = cmb.Items.Cast(Of DataRowView).ToList().FindIndex(Function(o) o("orden").ToString = "9870A01->OP")
                Next
                Llama(frm, "ToolStripButton3_Click", frm, EventArgs.Empty)
                Dim limite As Date = Now.AddSeconds(30)
                Do While (frm.BW1.IsBusy OrElse frm.dgvResumen.Rows.Count = 0) AndAlso Now < limite AndAlso avisos.Count = 0
                    Application.DoEvents()
                Loop
                Assert.Empty(avisos)
                Dim r As DataGridViewRow = frm.dgvResumen.Rows(0)
                Assert.Equal({100.0, 10.0}, {CDbl(r.Cells("cMaximo").Value), CDbl(r.Cells("cMinimos").Value)})
            End Using
        Finally
            BorraOrdenMrp(anterior)
        End Try
    End Sub

    ' Pedido 9821 (seguimiento 10) del cliente demo con dos partidas pendientes: 10 de PT001 y 6 de
    ' MP002, cada una con un lote de la empresa (letra A) en el almacén 1.
    Private Shared Function SiembraPedidoAEmbarcar() As List(Of String)
        BorraPedidoAEmbarcar(New List(Of String))
        Dim agregados As New List(Of String)
        ' Renglones de configuración que FrmGen08 guarda (validar cajas 15, backorder 44, letra 3).
        If Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=15").Rows.Count = 0 Then
            Sql("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (15,0,'Valida cajas',0,102)") : agregados.Add("15")
        End If
        If Sql("SELECT ident FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102").Rows.Count = 0 Then
            Sql("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (44,0,'Backorder',0,102)") : agregados.Add("44")
        End If
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000").Rows.Count = 0 Then
            Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'A', 'Identificador de empresa', 1000)") : agregados.Add("3")
        End If
        Dim letra As String = Sql("SELECT clave FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000").Rows(0)(0).ToString.Trim
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CIDCONCEPTODOCUMENTO, CSERIEDOCUMENTO, CFOLIO, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CTEXTOEXTRA1, CUNIDADESPENDIENTES) VALUES (@p0, 2, 3, '', @p0, 1, 'CLIENTE DEMO SA DE CV', 'OC-9821', 16)", 9821)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CNUMEROMOVIMIENTO, CIDDOCUMENTODE, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CUNIDADESPENDIENTES, CAFECTAEXISTENCIA, CIMPORTEEXTRA2) VALUES (@p0, @p1, 1, 2, 1, 1, 10, 10, 3, 0), (@p2, @p1, 2, 2, 3, 1, 6, 6, 3, 0)", 9821, 9821, 9822)
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (@p0, 10, 'P', '', 1)", 9821)
        Sql("INSERT INTO estruc_producto (padre, codigo, idprodu01) VALUES ('0', 'E9821', 1), ('0', 'E9821', 3)")
        Sql("INSERT INTO acumuladolotestk (Cidprodu01, Cunidades, lote, Disponible, Cidalmacen) VALUES (1, 50, @p0, 1, 1), (3, 20, @p1, 1, 1)", "9821" & letra & "01", "9821" & letra & "02")
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (@p0,'Camioneta 9821','CM-9821',1,1)", 9821)
        ' Un motivo de suspensión del catálogo de ventas (FrmGen08 los captura).
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, depto, ctipodoc, valida) VALUES (@p0, 'V', 'Motivo 9821', 'Ventas', 40, 0)", 9821)
        Return agregados
    End Function

    Private Shared Sub BorraPedidoAEmbarcar(agregados As List(Of String))
        For Each folio As DataRow In Sql("SELECT DISTINCT folio FROM mov_embarque WHERE pedido=@p0", 9821).Rows
            Sql("DELETE FROM doc_embarque WHERE Folio=@p0", folio(0))
        Next
        Sql("DELETE FROM mov_embarque WHERE pedido=@p0", 9821)
        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=@p0", 9821)
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9821)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND tipodoc='P'", 9821)
        Sql("DELETE FROM seguimientolog WHERE cfolio=@p0 AND tipodoc='P'", 9821)
        Sql("DELETE FROM tblconceptostk WHERE ident=@p0 AND ctipodoc=40", 9821)
        Sql("DELETE FROM estruc_producto WHERE codigo='E9821'")
        Sql("DELETE FROM acumuladolotestk WHERE lote LIKE '9821%'")
        Sql("DELETE FROM cat_unidades WHERE Unidad=@p0", 9821)
        If agregados.Contains("15") Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=15")
        If agregados.Contains("44") Then Sql("DELETE FROM tblconfiguraciontk WHERE ident=44 AND ctipodoc=102")
        If agregados.Contains("3") Then Sql("DELETE FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000")
    End Sub

    ' Hoja de embarque: escoger el pedido lista sus partidas; cada partida con su lote se agrega y
    ' Guardar deja la hoja, sus dos movimientos y la existencia del lote rebajada.
    <Fact>
    Public Sub HojaDeEmbarqueConDosPartidasSeGuarda()
        AbreEmpresaDemo()
        Dim agregados As List(Of String) = SiembraPedidoAEmbarcar()
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), hoja As New FrmEmb01
                hoja.Show()
                Dim pedidos As DataGridView = CType(Campo(hoja, "dgvDocumento"), DataGridView)
                Espera(Function() CInt(Campo(hoja, "bandera")) = 1)
                Dim renglon As DataGridViewRow = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "9821")
                pedidos.CurrentCell = renglon.Cells(0)
                Llama(hoja, "dgvDocumento_Click", hoja, EventArgs.Empty)
                Dim detalle As DataGridView = CType(Campo(hoja, "DgvDetalle"), DataGridView)
                Pausa(0.5)
                Assert.Empty(avisos)
                Assert.Equal(2, detalle.Rows.Count)
                Assert.Equal("PT001", detalle.Rows(0).Cells(2).Value)
                Assert.Equal(6.0, CDbl(detalle.Rows(1).Cells(5).Value))

                Dim cantidad As TextBox = CType(Campo(hoja, "txtCantidad"), TextBox)
                For Each partida As Integer In {0, 1}
                    detalle.CurrentCell = detalle.Rows(partida).Cells(1)
                    Llama(hoja, "DgvDetalle_CellClick", hoja, New DataGridViewCellEventArgs(1, partida))
                    cantidad.Text = {"4", "6"}(partida)
                    Llama(hoja, "tstAgregar_Click", hoja, EventArgs.Empty)
                Next
                Dim embarque As DataGridView = CType(Campo(hoja, "dgvEmbarques"), DataGridView)
                Assert.True(embarque.Rows.Count = 2, CType(Campo(hoja, "LblInfo"), Label).Text & String.Join("|", avisos))

                Dim folio As String = hoja.txtFolio.Text
                hoja.TxtCodUni.Text = "9821" : hoja.txtNomUni.Text = "Camioneta 9821" : hoja.TxtElabora.Text = "Eva"
                hoja.txtInstruccion.Text = "Andén 9821"
                Llama(hoja, "tstaceptar_Click", hoja, EventArgs.Empty)
                Assert.Empty(avisos)
                Assert.Equal(1, Sql("SELECT Folio FROM doc_embarque WHERE Folio=@p0 AND Unidad=@p1 AND Instruccio=@p2", CLng(folio), 9821, "Andén 9821").Rows.Count)
                Assert.Equal("", hoja.txtInstruccion.Text)   ' la hoja nueva que sigue no trae las instrucciones de ésta
                Dim movs As DataTable = Sql("SELECT cidprodu01, cantidad, lote, cidalmacen FROM mov_embarque WHERE folio=@p0 AND pedido=@p1 ORDER BY cidprodu01", CLng(folio), 9821)
                Assert.Equal(2, movs.Rows.Count)
                Assert.Equal({4.0, 6.0}, {CDbl(movs.Rows(0)("cantidad")), CDbl(movs.Rows(1)("cantidad"))})
                Assert.StartsWith("9821", movs.Rows(1)("lote").ToString)
                Assert.Equal(46.0, CDbl(Sql("SELECT Cunidades FROM acumuladolotestk WHERE Cidprodu01=1 AND lote LIKE '9821%'").Rows(0)(0)))

                ' La hoja guardada se vuelve a ver (Ver embarques) con sus dos partidas; su consulta no
                ' tiene ORDER BY (siguen el orden físico de mov_embarque): se comparan por código.
                hoja.txtFolio.Text = folio
                Llama(hoja, "despliega")
                Assert.Empty(avisos)
                Assert.Equal({"MP002", "PT001"}, embarque.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cproducto").Value)).OrderBy(Function(c) c).ToArray())

                ' Eliminar borra la hoja y devuelve lo embarcado a los lotes.
                Using si As Timer = ContestaSi(avisos)
                    Llama(hoja, "tstElimina_Click", hoja, EventArgs.Empty)
                End Using
                Assert.Equal(0, Sql("SELECT folio FROM mov_embarque WHERE folio=@p0", CLng(folio)).Rows.Count)
                Assert.Equal(0, Sql("SELECT Folio FROM doc_embarque WHERE Folio=@p0", CLng(folio)).Rows.Count)
                Assert.Equal(50.0, CDbl(Sql("SELECT Cunidades FROM acumuladolotestk WHERE Cidprodu01=1 AND lote LIKE '9821%'").Rows(0)(0)))

                ' Suspensión del pedido sin embarques, con la clave del usuario y un motivo: queda en su bitácora (53).
                avisos.Clear()
                CType(Campo(hoja, "txtPwd"), TextBox).Text = "admin"
                Dim motivo As ComboBox = CType(Campo(hoja, "CmbMotivo"), ComboBox)
                motivo.SelectedIndex = motivo.Items.Cast(Of DataRowView).ToList().FindIndex(Function(o) CInt(o("Ident")) = 9821)
                Llama(hoja, "tstSuspencion_Click", hoja, EventArgs.Empty)
                Assert.Empty(avisos)
                Assert.Equal(1, Sql("SELECT cfolio FROM seguimientolog WHERE cfolio=@p0 AND estado=53 AND observacio=@p0", 9821).Rows.Count)
            End Using
        Finally
            BorraPedidoAEmbarcar(agregados)
        End Try
    End Sub

    ' En la hoja 9801 ya liberada (estatus 1), agregar una partida del pedido y guardarla piden la clave de
    ' un usuario guardado: con una que nadie tiene no se agrega; con la de otro usuario (Ruiz'7) se agrega
    ' y Guardar la deja en la hoja.
    <Fact>
    Public Sub HojaLiberadaAgregaYGuardaConUnaClaveGuardada()
        AbreEmpresaDemo()
        Dim agregados As List(Of String) = SiembraPedidoAEmbarcar()
        SiembraEmbarque(New Date(2030, 3, 4))
        Sql("UPDATE doc_embarque SET Estatus=1 WHERE Folio=@p0", 9801)
        GuardaUsuario(9851, "Ruiz'7")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), hoja As New FrmEmb01
                hoja.Show()
                Espera(Function() CInt(Campo(hoja, "bandera")) = 1)
                Dim pedidos As DataGridView = CType(Campo(hoja, "dgvDocumento"), DataGridView)
                pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "9821").Cells(0)
                Llama(hoja, "dgvDocumento_Click", hoja, EventArgs.Empty)
                Dim detalle As DataGridView = CType(Campo(hoja, "DgvDetalle"), DataGridView)
                detalle.CurrentCell = detalle.Rows(0).Cells(1)
                Llama(hoja, "DgvDetalle_CellClick", hoja, New DataGridViewCellEventArgs(1, 0))
                ' La hoja liberada, como la deja Ver embarques.
                hoja.txtFolio.Text = "9801" : hoja.txtEstatus.Text = "1" : Asigna(hoja, "operacion", "modifica")
                Llama(hoja, "despliega")
                For Each clave As String In {"Ruiz'8", "Ruiz'7"}
                    hoja.txtPwd.Text = clave
                    hoja.txtCantidad.Text = "4.5"
                    Llama(hoja, "tstAgregar_Click", hoja, EventArgs.Empty)
                Next
                Assert.Equal({"Proporcione la contraseña correcta"}, avisos)
                Assert.Equal(2, CType(Campo(hoja, "dgvEmbarques"), DataGridView).Rows.Count)
                hoja.TxtCodUni.Text = "9801" : hoja.txtNomUni.Text = "Rabón 9801" : hoja.TxtElabora.Text = "Eva"
                Llama(hoja, "tstaceptar_Click", hoja, EventArgs.Empty)
                Assert.Equal({"Proporcione la contraseña correcta"}, avisos)
                Assert.Equal({4.5, 24.0}, Sql("SELECT cantidad FROM mov_embarque WHERE folio=@p0 ORDER BY cantidad", 9801).Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))).ToArray())
            End Using
        Finally
            BorraPedidoAEmbarcar(agregados)
            BorraEmbarqueDePrueba()
            GuardaUsuario(9851)
        End Try
    End Sub

    ' Hoja de embarque: la partida de PT001 del pedido 9821 tiene dos entregas parciales; abierta (marca "-"
    ' con sus dos renglones parciales debajo), el clic en su marca la cierra: quita esos dos y deja "+".
    <Fact>
    Public Sub PartidaAbiertaSeCierraConSuMarca()
        AbreEmpresaDemo()
        Dim agregados As List(Of String) = SiembraPedidoAEmbarcar()
        Sql("UPDATE admMovimientos SET CIMPORTEEXTRA2=1 WHERE CIDMOVIMIENTO=@p0", 9821)
        Sql("DELETE FROM log_entregas_parciales WHERE fpedido=@p0", 9821)
        Sql("INSERT INTO log_entregas_parciales (iddoc, idmov, fpedido, fechanue, cantidad, cantidadr) VALUES (9821, 9821, 9821, @p0, 4.5, 4.5), (9821, 9821, 9821, @p1, 5.5, 5.5)", New Date(2030, 3, 4), New Date(2030, 3, 11))
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), hoja As New FrmEmb01
                hoja.Show()
                Espera(Function() CInt(Campo(hoja, "bandera")) = 1)
                Dim pedidos As DataGridView = CType(Campo(hoja, "dgvDocumento"), DataGridView)
                pedidos.CurrentCell = pedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "9821").Cells(0)
                Llama(hoja, "dgvDocumento_Click", hoja, EventArgs.Empty)
                Dim detalle As DataGridView = CType(Campo(hoja, "DgvDetalle"), DataGridView)
                Assert.Equal("+", detalle.Rows(0).Cells(0).Value)
                detalle.Rows(0).Cells(0).Value = "-"
                detalle.Rows.Insert(1, 2)
                detalle.CurrentCell = detalle.Rows(0).Cells(0)
                Llama(hoja, "DgvDetalle_CellClick", hoja, New DataGridViewCellEventArgs(0, 0))
                Assert.Empty(avisos)
                Assert.Equal({"+", "MP002"}, {CStr(detalle.Rows(0).Cells(0).Value), CStr(detalle.Rows(1).Cells(2).Value)})
                Assert.Equal(2, detalle.Rows.Count)
            End Using
        Finally
            Sql("DELETE FROM log_entregas_parciales WHERE fpedido=@p0", 9821)
            BorraPedidoAEmbarcar(agregados)
        End Try
    End Sub

    ' Hoja de Embarques desde el menú, con la hoja 9831 cargada: marcar Mover en sus dos partidas (el
    ' clic en la casilla) deja Mover unidad cambiar la unidad de la hoja; luego, con sólo la segunda
    ' marcada, Mover a un folio ya existente pasa esa partida (por su idemb) al folio abierto que se
    ' escoge, la otra se queda, y la hoja muestra el folio nuevo.
    <Fact>
    Public Sub MoverAFolioPasaLasPartidasAlFolioEscogido()
        AbreEmpresaDemo()
        BorraHojasAMover()
        Sql("INSERT INTO cat_unidades (Unidad,Nombre,Placas,Nocircula,Estado) VALUES (9831,'Torton 9831','TT-9831',2,1), (9833,'Rabón 9833','RB-9833',4,1)")
        For Each folio As Integer In {9831, 9832}
            Sql("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus) VALUES (@p0,@p1,9831,'Luis','Andén 3',0)", folio, New Date(2030, 3, 5))
        Next
        For Each lote As String In {"L9831", "L9832"}
            Sql("INSERT INTO mov_embarque (folio,empresa,pedido,encabezado,idclien01,crazonso01,pedidocli,cidprodu01,cnombrep01,lote,op,cantidad,formaemp,piezasemp,observacio,movorigen,statusemb,tipoemb,partida,smaquila,cidalmacen,movfinal,identpar) " &
                "VALUES (9831,'',9831,'',1,'CLIENTE 9831','OC-9831',1,'PRODUCTO 9831',@p0,'',10.5,'Caja',5,'',0,0,0,'01',0,1,0,0)", lote)
        Next
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmEmb01)("M45001", avisos,
                Sub(hoja)
                    ContestaSi(New List(Of String))   ' "¿Deseas salir del módulo sin guardar cambios?" al cerrar
                    Espera(Function() CInt(Campo(hoja, "bandera")) = 1)
                    hoja.txtFolio.Text = "9831"
                    Llama(hoja, "despliega")
                    Dim rejilla As DataGridView = CType(Campo(hoja, "dgvEmbarques"), DataGridView)
                    Dim fila = Function(lote As String) rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("lote").Value).Trim = lote)
                    ' El clic en la casilla Mover: la casilla cambia en edición y la rejilla avisa el clic en su contenido.
                    Dim marca = Sub(lote As String)
                                    Dim celda As DataGridViewCell = fila(lote).Cells("dActivo")
                                    rejilla.CurrentCell = celda
                                    rejilla.BeginEdit(False)
                                    CType(celda, DataGridViewCheckBoxCell).EditingCellFormattedValue = Not CBool(If(celda.Value, False))
                                    rejilla.NotifyCurrentCellDirty(True)
                                    GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(rejilla, {New DataGridViewCellEventArgs(celda.ColumnIndex, celda.RowIndex)})
                                End Sub
                    marca("L9831") : marca("L9832")
                    Using EligeEnBusqueda("9833", avisos)
                        Llama(hoja, "moverUnidad_Click", hoja, EventArgs.Empty)
                    End Using
                    Assert.True(avisos.Count = 0, CType(Campo(hoja, "LblInfo"), Label).Text & String.Join(" | ", avisos))
                    Assert.Equal(9833, CInt(Sql("SELECT Unidad FROM doc_embarque WHERE Folio=9831").Rows(0)(0)))

                    marca("L9831")   ' se quita: sólo L9832 se mueve
                    Llama(hoja, "moverFolioExistente_Click", hoja, EventArgs.Empty)
                    Assert.Equal({"L9832"}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("lote").Value).Trim).ToArray())
                    Dim combo As ComboBox = CType(Campo(hoja, "cmbFolio"), ComboBox)
                    combo.SelectedIndex = combo.Items.IndexOf("9832")
                    Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                    Assert.Equal("9832", hoja.txtFolio.Text)
                End Sub)
            Assert.Equal({"L9832"}, Sql("SELECT lote FROM mov_embarque WHERE folio=9832").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim).ToArray())
            Assert.Equal({"L9831"}, Sql("SELECT lote FROM mov_embarque WHERE folio=9831").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim).ToArray())
        Finally
            BorraHojasAMover()
        End Try
    End Sub

    Private Shared Sub BorraHojasAMover()
        Sql("DELETE FROM mov_embarque WHERE pedido=9831")
        Sql("DELETE FROM doc_embarque WHERE Folio IN (9831, 9832)")
        Sql("DELETE FROM cat_unidades WHERE Unidad IN (9831, 9833)")
    End Sub
End Class
