Imports Xunit

' Reportes: hoja de producto / etiquetas (FrmGen11), bitácora de producción (FrmGen09), los datos
' del visualizador gráfico (FrmGen29) y los reportes del menú Reportes. Folios 9550–9599.
Public Class ReportesTests

    ' Un renglón de plan de la orden (sección 1, máquina y molde) con las fechas como las guarda el plan (texto).
    Private Shared Function SiembraPlan(folio As Integer, finicial As String, cantidad As Integer, entregas As Integer) As Integer
        BorraPlan(folio)
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, unidad, cantidad, reservado, salida_act, ent_prod, cidmovim01, orden, folio, seriedoc, tipodoc, cnombrep01, proceso, maquina, molde, finicial, ffinal, tinicial, tfinal, statord, cancel_vir, serie, bactiva, bcierrecos, bestatus) " &
            "VALUES ('0', 'PT001', 1, 1, '1', @p1, 0, 0, @p2, 0, @p0, '', '', 'OP', 'PRODUCTO TERMINADO UNO', 'P9551', 'MAQ9550', 'MOL9550', @p3, @p3, 8, 16, 0, 0, '1', 0, 0, 0)", folio, cantidad, entregas, finicial)
        Return CInt(Sql("SELECT ident FROM planea_produccion WHERE orden=@p0 AND tipodoc='OP'", folio)(0)(0))
    End Function

    Private Shared Sub BorraPlan(folio As Integer)
        Sql("DELETE FROM planea_produccion WHERE orden=@p0 AND tipodoc='OP'", folio)
        Sql("DELETE FROM procesos WHERE clave=@p0", "P9551")
    End Sub


    ' Trabajo (FrmGen09, Bitácora de Producción): tras Actualizar muestra la orden 9561 del primer
    ' proceso y lista las órdenes en su combo; elegir en Procesos el P9562 vuelve a buscar y muestra
    ' la orden 9562.
    <Fact>
    Public Sub BitacoraBuscaAlElegirOtroProceso()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden IN (9561, 9562)")
        Sql("DELETE FROM procesos WHERE clave IN ('P9561', 'P9562')")
        Sql("INSERT INTO procesos (clave, nombre) VALUES ('P9561', 'AAA SOPLADO 9561'), ('P9562', 'AAB PULIDO 9562')")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, unidad, cantidad, orden, folio, seriedoc, tipodoc, proceso, maquina, molde, finicial, ffinal, tinicial, tfinal, statord, cancel_vir, serie) VALUES " &
            "('0', 'PT001', 1, 1, '1', 40.5, 9561, 'E01', '', 'OP', 'P9561', 'MAQ9561', 'MOL9561', '01/01/2000', '31/12/2099', 8, 16, 0, 0, '1'), ('0', 'PT001', 1, 1, '1', 12.25, 9562, 'E01', '', 'OP', 'P9562', 'MAQ9562', 'MOL9562', '01/01/2000', '31/12/2099', 8, 16, 0, 0, '1')")
        Dim ordenes = Function(frm As FrmGen09) String.Join(",", CType(frm.dgvReporteProd.DataSource, DataTable).AsEnumerable().Select(Function(r) CStr(r("orden_prod"))))
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmGen09
                            frm.Show()   ' su Load se detiene en un valor cifrado (con su aviso); Actualizar carga
                            frm.tstActualizar.PerformClick()
                            Espera(Function() TypeOf frm.dgvReporteProd.DataSource Is DataTable AndAlso ordenes(frm) <> "")
                            Assert.Equal("9561E01->OP", ordenes(frm))
                            Assert.Contains("9562E01->OP", CType(frm.cmbàrdenesProd.DataSource, BindingSource).Cast(Of Object).Select(Function(o) frm.cmbàrdenesProd.GetItemText(o)))
                            frm.cmbProcesos.SelectedValue = "P9562"
                            Espera(Function() ordenes(frm) = "9562E01->OP")
                            Assert.Equal("9562E01->OP", ordenes(frm))
                        End Using
                    End Sub)
        Sql("DELETE FROM planea_produccion WHERE orden IN (9561, 9562)")
        Sql("DELETE FROM procesos WHERE clave IN ('P9561', 'P9562')")
    End Sub

    ' Trabajo: Etiquetas de un renglón del pedido (FrmVts08 pasa código y cantidad), Imprimir: la
    ' etiqueta sale en libro y PDF bajo C:\ReportesProduccion (aquí, relativo a la carpeta actual).
    <Fact>
    Public Sub EtiquetaDelRenglonSaleEnLibroYPdf()
        AbreEmpresaDemo()
        Dim nombre As String = "Etiqueta" & Now.Day & "-" & Now.Month & "-" & Now.Year
        Dim avisos As New List(Of String)
        LibroDelReporte("rpt9550", "*" & nombre & "_*_1",
            Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New FrmGen11
                    frm.TxtProd.Text = "PT001"
                    frm.txtCant.Text = "12.00"
                    frm.Show()
                    Assert.Equal("PRODUCTO TERMINADO UNO", frm.txtNomProd.Text)
                    Llama(frm, "tsbImprimir_Click", frm, EventArgs.Empty)
                    Assert.Empty(avisos)
                    ' Las 4 copias de la forma, cada una con su libro (antes 3, todas con el mismo nombre del día).
                    Assert.Equal(4, IO.Directory.GetFiles(Environment.CurrentDirectory, "*" & nombre & "_*.xlsx", IO.SearchOption.AllDirectories).Length)
                End Using
            End Sub,
            Sub(libro)
                Dim hoja = libro.Worksheet("Etiqueta")
                Assert.Equal("PT001", hoja.Cell(6, 2).GetString())
                Assert.Equal(12.0, hoja.Cell(7, 7).GetDouble())
                Assert.Equal("PRODUCTO TERMINADO UNO", hoja.Cell(11, 2).GetString())
            End Sub)
    End Sub

    ' Trabajo: Visualizador gráfico (FrmGen29), % de avance por proceso. La forma no se puede armar
    ' en Mono (el Chart lanza en BeginInit), así que se corre la consulta de Aceptar (porcentajeAvance)
    ' sobre una instancia sin diseño con sólo el año y el mes que lee.
    <Fact>
    Public Sub AvancePorProcesoDaLosDatosDeLaGrafica()
        AbreEmpresaDemo()
        SiembraPlan(9551, "2030/03/05", 5, 2)
        ' El proceso del renglón, que la consulta une por clave (una empresa nueva no trae procesos).
        Sql("INSERT INTO procesos (clave, nombre) VALUES (@p0, @p1)", "P9551", "PROCESO 9551")
        Try
            Dim frm As FrmGen29 = SinDiseno(Of FrmGen29)()
            frm.nudAnio2 = New NumericUpDown With {.Maximum = 3000, .Value = 2030}
            frm.cmbMes2 = New ComboBox
            For i As Integer = 1 To 12
                frm.cmbMes2.Items.Add(MonthName(i, True))
            Next
            frm.cmbMes2.SelectedIndex = 2
            Dim args As Object() = {Nothing}
            Llama(frm, "porcentajeAvance", args)
            Dim fila As DataRow = CType(args(0), DataTable).Rows.Cast(Of DataRow).Single(Function(r) CStr(r("concepto")) = "9551")
            Assert.Equal("PROCESO 9551", fila("proceso"))
            Assert.Equal(5D, CDec(fila("cantidad")))
            Assert.Equal(2D, CDec(fila("entregas")))
        Finally
            BorraPlan(9551)
        End Try
    End Sub
    ' Dos órdenes de PT001 (10 y 6, la segunda con folio de letras) con su materia prima MP001
    ' (20 consumida 5 y 12 consumida 2), su documento OP, su proceso y máquina, y seguimiento
    ' terminado (estado 9563). Devuelve los ident de las dos órdenes.
    Private Shared Function SiembraOrdenes() As Integer()
        BorraOrdenes()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9569, 'P9569', 'PROCESO 9569')")
        Sql("INSERT INTO maquinas (clave, nombre) VALUES ('MAQ9569', 'MAQUINA 9569')")
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (9563, 'T', 'TERMINADA', 9563)")
        Dim idents As New List(Of Integer)
        For Each o As Object() In {New Object() {9564, "", 10, 20, 5}, New Object() {9565, "-P01-000000001", 6, 12, 2}}
            Sql("INSERT INTO transacciodocto (iddocto, concep, folio, fecha, serie, muestra, codcteprov) VALUES (@p0, 'OP', @p0, '05/03/2030', '', 0, 'C001')", o(0))
            Sql("INSERT INTO transacciomovi (idmovi, iddocto, consec, unidades, codprod, idprod) VALUES (@p0, @p0, 1, @p1, 'PT001', 1)", o(0), o(2))
            Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, unidad, cantidad, producir, reservado, salida_act, ent_prod, cidmovim01, orden, folio, seriedoc, serie, tipodoc, cnombrep01, proceso, maquina, bactiva, bcierrecos, bestatus, sufijo, cantidad_u) " &
                "VALUES ('0', 'O' || @p0, 1, 1, '1', @p2, @p2, 0, 0, 0, @p0, @p0, @p1, '', '1', 'OP', 'PRODUCTO TERMINADO UNO', 'P9569', 'MAQ9569', 0, 0, 0, 1, 1)", o(0), o(1), o(2))
            Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, unidad, cantidad, producir, reservado, salida_act, ent_prod, orden, folio, seriedoc, serie, tipodoc, cnombrep01, proceso, bactiva, bcierrecos, bestatus, sufijo, cantidad_u) " &
                "VALUES ('O' || @p0, 'MP001', 2, 2, '1', @p2, 0, 0, @p3, 0, @p0, @p1, '', '1', 'OP', 'MATERIA PRIMA UNO', 'P9569', 0, 0, 0, 2, 2)", o(0), o(1), o(3), o(4))
            Sql("INSERT INTO seguimiento (cfolio, estado, serie, tipodoc) VALUES (@p0, 9563, '', 'OP')", o(0))
            idents.Add(CInt(Sql("SELECT ident FROM planea_produccion WHERE orden=@p0 AND padre='0'", o(0))(0)(0)))
        Next
        Return idents.ToArray()
    End Function

    Private Shared Sub BorraOrdenes()
        Sql("DELETE FROM tblmarbetes WHERE id_docto IN (SELECT ident FROM planea_produccion WHERE orden IN (9564, 9565))")
        Sql("DELETE FROM planea_produccion WHERE orden IN (9564, 9565)")
        Sql("DELETE FROM transacciomovi WHERE idmovi IN (9564, 9565)")
        Sql("DELETE FROM transacciodocto WHERE iddocto IN (9564, 9565)")
        Sql("DELETE FROM seguimiento WHERE cfolio IN (9564, 9565)")
        Sql("DELETE FROM tblconceptostk WHERE ident = 9563")
        Sql("DELETE FROM maquinas WHERE clave = 'MAQ9569'")
        Sql("DELETE FROM procesos WHERE id_pross = 9569")
    End Sub

    ' Los libros que el sustituto de Excel dejó en la carpeta temporal (Visible = True) desde el inicio.
    ' Por rango de folios, de la orden 9564 a la de folio con letras (9565-P01-000000001), como el usuario.
    Private Shared Sub EligeLasDosOrdenesPorFolio(frm As Form)
        Dim folio As RadioButton = CType(Campo(frm, "rdbFolio"), RadioButton)
        folio.Checked = True
        Llama(frm, "rdbFolio_Click", folio, EventArgs.Empty)
        Dim ini As ComboBox = CType(Campo(frm, "cmbFolioInicio"), ComboBox), fin As ComboBox = CType(Campo(frm, "cmbFolioFin"), ComboBox)
        ini.SelectedIndex = ini.FindStringExact("9564->OP")
        fin.SelectedIndex = fin.FindStringExact("9565-P01-000000001->OP")
    End Sub

    Private Shared Function LibrosDesde(inicio As Date) As List(Of ClosedXML.Excel.XLWorkbook)
        Return IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) IO.File.GetLastWriteTime(f) >= inicio).
            Select(Function(f) New ClosedXML.Excel.XLWorkbook(f)).ToList()
    End Function

    Private Shared Function Celdas(libro As ClosedXML.Excel.XLWorkbook) As List(Of String)
        Return libro.Worksheets.SelectMany(Function(h) h.CellsUsed()).Select(Function(c) c.GetString().Trim).ToList()
    End Function

    ' Trabajo: Reporte de estatus (FrmRpEst02) por rango de folios, la segunda orden con folio de
    ' letras: las dos salen (antes la consulta unía orden y folio y lo comparaba con un número), la
    ' fecha va como fecha y el libro escrito no avisa error (ExportarGridAExcel da 0 al exportar).
    ' Con Desde una orden de otra letra (9565Z01, escogida con F3), la lista Hasta la ofrece.
    <Fact>
    Public Sub EstatusPorRangoDeFoliosListaLasDosOrdenesSinAvisar()
        AbreEmpresaDemo()
        SiembraOrdenes()
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRpEst02
                Llama(frm, "FrmRpEst02_Load", frm, EventArgs.Empty)
                frm.rdbFolio.Checked = True
                frm.txtOrdInicio.Text = "9564->OP"
                frm.txtOrdFin.Text = "9565-P01-000000001->OP"
                Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
                Assert.Empty(avisos)
                Dim filas = CType(Campo(frm, "dgvReporte"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                Assert.Equal({"9564->OP", "9565-P01-000000001->OP"}, filas.Select(Function(r) CStr(r.Cells(0).Value)))
                Assert.Equal(New Date(2030, 3, 5), filas(0).Cells(1).Value)
                Sql("UPDATE planea_produccion SET folio='Z01' WHERE orden=9565")
                frm.txtOrdInicio.Text = ""   ' la búsqueda parte del texto de la caja
                For Each boton In {"btnInicio_Click", "btnFin_Click"}
                    Using EligeEnBusqueda("9565Z01->OP", avisos)
                        Llama(frm, boton, frm, EventArgs.Empty)
                    End Using
                Next
                Assert.Empty(avisos)
                Assert.Equal("9565Z01->OP", frm.txtOrdFin.Text)
            End Using
                        End Sub)
        Finally
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Marbetes por orden (FrmRptIng21) desde el menú, rango de folios de 9564 a la orden de
    ' folio con letras (antes "invalid input syntax for type numeric"): el detalle da las dos órdenes y
    ' el consolidado un solo renglón de PT001 con 16 a producir y 16 marbetes (10 + 6).
    <Fact>
    Public Sub MarbetesPorRangoDeFoliosConLetrasSeConsolidan()
        AbreEmpresaDemo()
        Dim idents As Integer() = SiembraOrdenes()
        Sql("INSERT INTO tblmarbetes (id_docto, id_prod, marb_ini, marb_fin, marb_total, observac) VALUES (@p0, 1, 1, 10, 10, 'A')", idents(0))
        Sql("INSERT INTO tblmarbetes (id_docto, id_prod, marb_ini, marb_fin, marb_total, observac) VALUES (@p0, 1, 1, 6, 6, 'B')", idents(1))
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Try
            EnLaOpcion(Of FrmRptIng21)("M75007", avisos, Sub(frm)
                EligeLasDosOrdenesPorFolio(frm)
                Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            End Sub)
            Assert.Empty(avisos)
            Dim hoja = LibrosDesde(inicio).Select(Function(l) l.Worksheets.First()).Single(Function(h) h.CellsUsed().Any(Function(c) c.GetString() = "Consolidado"))
            Assert.Equal({10.0, 6.0}, hoja.RowsUsed().Where(Function(r) r.Cell(2).GetString() = "PT001").Select(Function(r) r.Cell(4).GetDouble()))
            Dim consolidado = hoja.RowsUsed().Single(Function(r) r.Cell(1).GetString() = "PT001")
            Assert.Equal(16.0, consolidado.Cell(3).GetDouble())
            Assert.Equal(16.0, consolidado.Cell(4).GetDouble())
        Finally
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Explosión masiva (FrmRptPnl01) por rango de folios de las dos órdenes: el libro lleva
    ' los encabezados de Consumido y Saldo sobre sus valores (20 − 5 = 15, 12 − 2 = 10).
    <Fact>
    Public Sub ExplosionMasivaPorFoliosEncabezaConsumidoYSaldo()
        AbreEmpresaDemo()
        SiembraOrdenes()
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptPnl01
                frm.Show()
                EligeLasDosOrdenesPorFolio(frm)
                Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
                frm.Hide()
                Assert.Empty(avisos)
            End Using
            Dim hoja = LibrosDesde(inicio).Select(Function(l) l.Worksheets.First()).Single(Function(h) h.CellsUsed().Any(Function(c) c.GetString() = "9565-P01-000000001->OP"))
            Dim encabezado = hoja.RowsUsed().First(Function(r) r.Cell(7).GetString() = "Consumido")
            Assert.Equal("Saldo", encabezado.Cell(8).GetString())
            Assert.Equal({15.0, 10.0}, hoja.RowsUsed().Where(Function(r) r.Cell(2).GetString() = "MP001").Select(Function(r) r.Cell(8).GetDouble()))
        Finally
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Órdenes para seguimiento (FrmRptIng24) desde el menú, rango de folios: una hoja por
    ' orden en el libro y su PDF, cada hoja con la orden, su producto y su cantidad entrada (6.5) en la
    ' información y, bajo los encabezados de la estructura, el producto y su materia prima con 12.
    <Fact>
    Public Sub SeguimientoPorRangoDeFoliosDaUnaHojaPorOrdenConSusCifras()
        AbreEmpresaDemo()
        SiembraOrdenes()
        Sql("UPDATE planea_produccion SET ent_prod = 6.5 WHERE orden = 9565 AND padre = '0'")
        Dim avisos As New List(Of String)
        Try
            LibroDelReporte("rpt9564", "OrdenSeguimiento*",
                Sub()
                    EnLaOpcion(Of FrmRptIng24)("M75009", avisos, Sub(frm)
                        CType(Campo(frm, "rdbFolio"), RadioButton).Checked = True
                        Dim ini As ComboBox = CType(Campo(frm, "cmbFolioInicio"), ComboBox), fin As ComboBox = CType(Campo(frm, "cmbFolioFin"), ComboBox)
                        ini.SelectedIndex = ini.FindStringExact("9564")
                        fin.SelectedIndex = fin.FindStringExact("9565")
                        Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    End Sub)
                    Assert.Empty(avisos)
                End Sub,
                Sub(libro)
                    Assert.Contains("9564->OP", libro.Worksheets.Select(Function(h) h.Name))
                    Dim hoja = libro.Worksheet("9565-P01-000000001->OP")
                    Assert.Equal("9565-P01-000000001->OP", hoja.Cell("B8").GetString())
                    Assert.Equal({"PT001", "PRODUCTO TERMINADO UNO"}, {hoja.Cell("J8").GetString(), hoja.Cell("J9").GetString()})
                    Assert.Equal(6.5, hoja.Cell("J11").GetDouble())
                    Assert.Equal({"Código", "PT001", "MP001"}, {15, 16, 17}.Select(Function(r) hoja.Cell(r, 9).GetString()))
                    Assert.Equal({"PRODUCTO TERMINADO UNO", "PIEZA", "MATERIA PRIMA UNO", "KILOGRAMO"}, {16, 17}.SelectMany(Function(r) {hoja.Cell(r, 10).GetString(), hoja.Cell(r, 11).GetString()}))
                    Assert.Equal({6.5, 12.0}, {16, 17}.Select(Function(r) hoja.Cell(r, 12).GetDouble()))
                End Sub)
        Finally
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Cierre de órdenes por recosteo (frmRptCopper) de las dos órdenes, con la plantilla 1-OP
    ' CINTAS y con 3.-TREFILADO GRUESO (aquí hecha de la de cintas, que es la única que viene): la
    ' plantilla se abre, la primera orden llena su hoja y la otra una hoja nueva, con las cantidades 10 y
    ' 6 (en F4 y en P11; antes, con trefilado, la segunda escribía sobre la plantilla y la hoja nueva
    ' quedaba vacía).
    <Fact>
    Public Sub CierrePorRecosteoLlenaLaPlantillaPorOrden()
        AbreEmpresaDemo()
        Dim idents As Integer() = SiembraOrdenes()
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9564, 9565)")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CFOLIO, CIDDOCUMENTODE, CIDCLIENTEPROVEEDOR, CRAZONSOCIAL) VALUES (9564, 9564, 2, 1, 'CLIENTE DEMO SA DE CV'), (9565, 9565, 2, 1, 'CLIENTE DEMO SA DE CV')")
        Dim plantilla As String = IO.Path.Combine("CompacWAdmin", "ReportesExcel", "3.-TREFILADO GRUESO.xlsx")
        Using xl As New ClosedXML.Excel.XLWorkbook(IO.Path.Combine("CompacWAdmin", "ReportesExcel", "1-OP CINTAS.xlsx"))
            xl.Worksheet("1-OP CINTAS").Name = "3.-TREFILADO GRUESO"
            xl.SaveAs(plantilla)
        End Using
        Dim avisos As New List(Of String)
        Try
            For Each archivo In {Tuple.Create("1-OP CINTAS", "F4"), Tuple.Create("3.-TREFILADO GRUESO", "P11")}
                Dim inicio As Date = Now.AddSeconds(-1)
                Using t As Timer = CierraAvisos(avisos), frm As New frmRptCopper
                    frm.Show()
                    Espera(Function() frm.cmbOpInicio.Items.Count > 0 AndAlso frm.cmbProdIni.Items.Count > 0)
                    frm.cmbOpInicio.SelectedValue = idents(0)
                    frm.cmbOpFin.SelectedValue = idents(1)
                    frm.cmbProcesoIni.SelectedValue = 9569
                    frm.cmbProcesoFin.SelectedValue = 9569
                    frm.cmbProdIni.SelectedValue = 1
                    frm.cmbProdFin.SelectedValue = 1
                    frm.cmbArchivo.SelectedItem = archivo.Item1
                    Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
                    frm.Hide()
                    Assert.Empty(avisos)
                End Using
                Dim libro = LibrosDesde(inicio).Single(Function(l) l.Worksheets.Contains(archivo.Item1))
                Assert.Equal({10.0, 6.0}, libro.Worksheets.Select(Function(h) h.Cell(archivo.Item2).GetDouble()).OrderByDescending(Function(n) n))
                Assert.Equal("Fecha:", libro.Worksheet(archivo.Item1).Cell("A3").GetString())
            Next
        Finally
            IO.File.Delete(plantilla)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9564, 9565)")
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Prorrateo por orden (FrmRpCos02) por folio: el libro se escribe y no sale "Error al
    ' tratar de exportar a MS Excel" (antes tomaba el 0 de ExportarGridAExcel por falla).
    <Fact>
    Public Sub ProrrateoPorOrdenExportaSinAvisarError()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblprorrateoop WHERE folio = 9560")
        Sql("DELETE FROM transacciodocto WHERE iddocto = 9560")
        Sql("INSERT INTO transacciodocto (iddocto, concep, folio, fecha, sistemorig) VALUES (9560, 'CT', 9560, '15/01/2030', 'LORLEREL')")
        Sql("INSERT INTO transacciomovi (idmovi, iddocto, consec, unidades, codprod, idprod) VALUES (9560, 9560, 1, 1, 'PT001', 1)")
        Sql("INSERT INTO tblprorrateoop (folio, ordprod, codigo, descrip, cantidad, costoant, costonue, tipo, usuario, hora) VALUES (9560, '9560', 'PT001', 'PRODUCTO TERMINADO UNO', 10, 5, 5.5, 'P', 'SUPERVISOR', '10:00')")
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRpCos02
                frm.Show()
                frm.rdbFolio.Checked = True
                frm.txtProdIni.Text = "9560"
                frm.txtProdFin.Text = "9560"
                frm.tsbAceptarMovEnl.PerformClick()
                frm.Hide()
            End Using
            Assert.Empty(avisos)
            Assert.Contains("PRODUCTO TERMINADO UNO", LibrosDesde(inicio).SelectMany(Function(l) Celdas(l)))
        Finally
            Sql("DELETE FROM tblprorrateoop WHERE folio = 9560")
            Sql("DELETE FROM transacciomovi WHERE idmovi = 9560")
            Sql("DELETE FROM transacciodocto WHERE iddocto = 9560")
        End Try
    End Sub

    ' Trabajo: Nómina General y Nómina por Operario (FrmRptDsj01), cada una desde su opción del menú,
    ' al primer Aceptar con el rango de dos operarios, uno de código con letras (R9566: 10 piezas en la
    ' orden 9564 y 4 en la de folio con letras, a 2.5) y otro numérico (9567: 6 piezas). La general da
    ' un renglón por operario con código, unidades y pago; la de operario un encabezado por operario
    ' sobre sus renglones (antes "Conversion from string R9566 to Double", o el encabezado en cada renglón).
    <Fact>
    Public Sub NominaGeneralYPorOperarioDesdeElMenuConCodigosDeLetras()
        AbreEmpresaDemo()
        Dim idents As Integer() = SiembraOrdenes()
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper) VALUES (9566, 'R9566', 'OPERARIO R'), (9567, '9567', 'OPERARIO 9567')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act) VALUES (9567, 'ACT9567', 'CORTAR', 2.5, 3, 1)")
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre, proceso) VALUES (9568, 'M9568', 'MOLDE 9568', 'P9569')")
        Sql("INSERT INTO tblasignacion (idasig, idmolde, idactivida, secuencia, costo, idprodu01) VALUES (9568, 9568, 9567, 1, 2.5, 1)")
        For Each c As Object() In {New Object() {9566, idents(0), 10, 9566}, New Object() {9567, idents(1), 4, 9566}, New Object() {9568, idents(0), 6, 9567}}
            Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon) VALUES (@p0, @p1, 1, 9567, @p2, 1)", c(0), c(1), c(2))
            Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, cupones, fecha, fechatra, horacap) VALUES (@p0, @p0, @p1, @p0, @p2, @p2, '10:00')", c(0), c(3), New Date(2030, 3, 5))
        Next
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Try
            For Each opcion As String In {"Nómina General", "Nómina por Operario"}
                EnLaOpcion(Of FrmRptDsj01)("M75004", avisos, Sub(frm)
                    Assert.Equal(opcion, frm.lblTitulo.Text)
                    frm.chkOperario.Checked = True
                    frm.txtOperarioIniId.Text = "9566"
                    frm.txtOperarioFinId.Text = "9567"
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                End Sub, opcion)
            Next
            Assert.Empty(avisos)
            Dim hojas = LibrosDesde(inicio).Select(Function(l) l.Worksheets.First()).Where(Function(h) h.CellsUsed().Any(Function(c) c.GetString() = "OPERARIO R")).ToList()
            Dim general = hojas.Single(Function(h) h.Cell(3, 3).GetString() = "Nombre del Operario")
            Dim fila = general.RowsUsed().Single(Function(r) r.Cell(2).GetString() = "R9566")
            Assert.Equal({14.0, 35.0}, {fila.Cell(4).GetDouble(), fila.Cell(5).GetDouble()})
            fila = general.RowsUsed().Single(Function(r) r.Cell(2).GetString() = "9567")
            Assert.Equal({6.0, 15.0}, {fila.Cell(4).GetDouble(), fila.Cell(5).GetDouble()})
            Dim porOperario = hojas.Single(Function(h) h.Cell(3, 3).GetString() = "Nombre de Actividad")
            Dim filas = porOperario.RowsUsed().Where(Function(r) r.RowNumber() >= 3).Select(Function(r) r.Cell(3).GetString()).ToList()
            Assert.Equal({"Nombre de Actividad", "CORTAR", "Nombre de Actividad", "CORTAR", "CORTAR"}, filas)
            Assert.Equal({10.0, 6.0, 4.0}, porOperario.RowsUsed().Where(Function(r) r.Cell(3).GetString() = "CORTAR").Select(Function(r) r.Cell(7).GetDouble()).OrderByDescending(Function(n) n))
        Finally
            Sql("DELETE FROM tblcapturaoper WHERE ident IN (9566, 9567, 9568)")
            Sql("DELETE FROM tblcupones WHERE id IN (9566, 9567, 9568)")
            Sql("DELETE FROM tblasignacion WHERE idasig = 9568")
            Sql("DELETE FROM moldes WHERE id_molde = 9568")
            Sql("DELETE FROM tblactividades WHERE idactivid = 9567")
            Sql("DELETE FROM tbloperarios WHERE idoperario IN (9566, 9567)")
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Nómina diaria (FrmRptDsj03): los siete días de la rejilla se rotulan desde la fecha
    ' elegida (un miércoles da MIERCOLES … MARTES); antes el ciclo iba hasta la columna 36 de 21
    ' ("Index was out of range"). El resumen (sin "Detallado") rotula sus días igual (antes LUNES …
    ' DOMINGO siempre).
    <Fact>
    Public Sub NominaDiariaRotulaLosSieteDiasDesdeLaFechaElegida()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRptDsj03
            Dim fecha As DateTimePicker = CType(Campo(frm, "dtpFechaI"), DateTimePicker)
            fecha.Value = New Date(2030, 3, 6)
            Llama(frm, "ponerEncabezado")
            Assert.Empty(avisos)
            Dim rejilla As DataGridView = CType(Campo(frm, "dgvReporte"), DataGridView)
            Assert.Equal({"MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO", "LUNES", "MARTES"}, Enumerable.Range(6, 7).Select(Function(c) rejilla.Columns(c).HeaderText))
            Dim resumen As DataGridView = CType(Campo(frm, "dgvReporteResumen"), DataGridView)
            Assert.Equal({"MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO", "LUNES", "MARTES"}, Enumerable.Range(6, 7).Select(Function(c) resumen.Columns(c).HeaderText))
        End Using
    End Sub
    ' Trabajo: Nómina diaria (FrmRptDsj03) de dos operarios por la semana del lunes 2/3/2020, la
    ' actividad a 4 por pieza de 2 minutos, sin decimales (como viene la empresa): 9571 con 10 piezas
    ' el martes y 4 el jueves, 9572 con 6 el miércoles. Cada día lleva sus minutos (piezas × 2) y el
    ' renglón IMPORTE piezas × 4 por día (antes los valores iban a columnas de otro diseño y paraba en
    ' CDbl("CORTAR"); un día en cero daba "" y CDbl("")). Un cupón improductivo (tipo 2, 25 minutos,
    ' 0 piezas, captura en 0 minutos) de 9572 el viernes da VPM 0 y no cambia su IMPORTE (antes
    ' VPM "Infinito", IMPORTE "Infinito" y NaN). A4 lleva la fecha de impresión y A5 el periodo, con los
    ' renglones 3 a 6 unidos cada uno por sí (Merge(True); antes una sola unión A3:S6 los tapaba).
    ' Un cupón C.I. (tipo 2, min_ci 15, costo 30) de 9571 el martes, grabado como lo graba Asignación
    ' (minu_act = min_ci), da SAM 0, martes y TOTAL 15, VPM 0, y el martes de 9571 MINUTOS 35, IMPORTE
    ' 40 y % EFIC 8% (antes SAM 15, martes 225 = 15 × 15, VPM 2, MINUTOS 245, IMPORTE 490 y 58%).
    ' Con Aceptar y sin "Detallado", el resumen en pantalla muestra bajo cada operario los días de
    ' sus renglones MINUTOS, IMPORTE y % EFIC como el libro (antes solo sus rótulos, los días vacíos).
    <Fact>
    Public Sub NominaDiariaDeDosOperariosDaPiezasPorCostoCadaDia()
        AbreEmpresaDemo()
        OdbConnection.iDecimalesUnidades = 0   ' de la configuración (FrmGen08)
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9570, 'P9570', 'PROCESO 9570')")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper) VALUES (9571, '9571', 'OPERARIO 9571'), (9572, '9572', 'OPERARIO 9572')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES (9573, 'ACT9573', 'CORTAR', 4, 2, 1, '9570'), (9579, 'ACT9579', 'LIMPIAR', 3, 0, 2, '9570'), (9580, 'ACT9580', 'JUNTA', 30, 0, 2, '9570')")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, orden, folio, tipodoc, seriedoc, seccion) VALUES (9574, '0', 'C9574', 9574, 'A01', 'OP', '', 1)")
        Sql("INSERT INTO transacciodocto (iddocto, folio, concep, muestra) VALUES (9575, 9574, 'OP', 0)")
        For Each c As Object() In {New Object() {9576, 9571, 10, New Date(2020, 3, 3)}, New Object() {9577, 9571, 4, New Date(2020, 3, 5)}, New Object() {9578, 9572, 6, New Date(2020, 3, 4)}}
            Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon, min_ci) VALUES (@p0, 9574, 1, 9573, @p2, 1, 0)", c)
            Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idactivida, cupones, fecha, fechatra, horacap, cancela, cost_act, minu_act, jornamin, comidmin) VALUES (@p0, @p0, @p1, 9573, @p0, @p3, @p3, '10:00', 0, 4, 2, 480, 60)", c)
        Next
        Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon, min_ci) VALUES (9579, 9574, 1, 9579, 0, 2, 25)")
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idactivida, cupones, fecha, fechatra, horacap, cancela, cost_act, minu_act, jornamin, comidmin) VALUES (9579, 9579, 9572, 9579, 9579, '2020-03-06', '2020-03-06', '10:00', 0, 3, 0, 480, 60)")
        Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon, min_ci) VALUES (9580, 9574, 1, 9580, 0, 2, 15)")
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idactivida, cupones, fecha, fechatra, horacap, cancela, cost_act, minu_act, jornamin, comidmin) VALUES (9580, 9580, 9571, 9580, 9580, '2020-03-03', '2020-03-03', '10:00', 0, 30, 15, 480, 60)")
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Dim resumen As List(Of String()) = Nothing
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptDsj03
                frm.Show()
                CType(Campo(frm, "CheckBox1"), CheckBox).Checked = True
                Using EligeEnBusqueda("9571", avisos)
                    Llama(frm, "btnOper1_Click", frm, EventArgs.Empty)
                End Using
                Using EligeEnBusqueda("9572", avisos)
                    Llama(frm, "btnOper2_Click", frm, EventArgs.Empty)
                End Using
                CType(Campo(frm, "dtpFechaI"), DateTimePicker).Value = New Date(2020, 3, 2)
                Llama(frm, "dtpFechaI_CloseUp", frm, EventArgs.Empty)
                CType(Campo(frm, "dtpFechaF"), DateTimePicker).Value = New Date(2020, 3, 8)
                CType(Campo(frm, "chkDetalle"), CheckBox).Checked = False
                Dim rejilla As DataGridView = CType(Campo(frm, "dgvReporteResumen"), DataGridView)
                Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                Espera(Function() rejilla.RowCount = 8 AndAlso Not rejilla.Columns(4).Visible)
                resumen = rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) Enumerable.Range(0, 13).Select(Function(c) CStr(r.Cells(c).Value)).ToArray()).ToList()
                frm.Hide()
            End Using
            Assert.Empty(avisos)
            Dim hoja = LibrosDesde(inicio).Select(Function(l) l.Worksheets.First()).Single(Function(h) h.CellsUsed().Any(Function(c) c.GetString() = "OPERARIO 9571"))
            Assert.StartsWith("Fecha de impresión de Reporte:", hoja.Cell(4, 1).GetString())
            Assert.StartsWith("Periodo del", hoja.Cell(5, 1).GetString())
            Assert.Equal({"A3:S3", "A4:S4", "A5:S5", "A6:S6"}, Enumerable.Range(3, 4).Select(Function(f) hoja.Cell(f, 1).MergedRange().RangeAddress.ToStringRelative()))
            Dim filas = hoja.RowsUsed().ToList()
            Dim dias = Function(r As ClosedXML.Excel.IXLRow) Enumerable.Range(8, 7).Select(Function(c) r.Cell(c).GetDouble())
            Dim op1 = filas.First(Function(r) r.Cell(3).GetString() = "OPERARIO 9571")
            Assert.Equal({0.0, 20, 0, 8, 0, 0, 0}, dias(op1))
            Assert.Equal({28.0, 14, 2, 56}, Enumerable.Range(15, 4).Select(Function(c) op1.Cell(c).GetDouble()))
            Assert.Equal({0.0, 0, 12, 0, 0, 0, 0}, dias(filas.First(Function(r) r.Cell(3).GetString() = "OPERARIO 9572")))
            Dim importes = filas.Where(Function(r) r.Cell(6).GetString() = "IMPORTE").ToList()
            Assert.Equal({0.0, 40, 0, 16, 0, 0, 0}, dias(importes(0)))
            Assert.Equal({0.0, 0, 24, 0, 0, 0, 0}, dias(importes(1)))
            Dim limpiar = filas.Single(Function(r) r.Cell(5).GetString() = "LIMPIAR")
            Assert.Equal({0.0, 0, 0, 0, 25, 0, 0}, dias(limpiar))
            Assert.Equal({25.0, 0, 0, 0}, Enumerable.Range(15, 4).Select(Function(c) limpiar.Cell(c).GetDouble()))
            Dim junta = filas.Single(Function(r) r.Cell(5).GetString() = "JUNTA")
            Assert.Equal(0.0, junta.Cell(7).GetDouble())
            Assert.Equal({0.0, 15, 0, 0, 0, 0, 0}, dias(junta))
            Assert.Equal({15.0, 0, 0, 0}, Enumerable.Range(15, 4).Select(Function(c) junta.Cell(c).GetDouble()))
            Dim minutos = filas.First(Function(r) r.Cell(6).GetString() = "MINUTOS")
            Assert.Equal({35.0, 8}, {minutos.Cell(9).GetDouble(), minutos.Cell(11).GetDouble()})
            Assert.Equal("8%", filas.First(Function(r) r.Cell(6).GetString() = "% EFIC").Cell(9).GetString())
            Assert.Equal({"9571", "OPERARIO 9571", "9572", "OPERARIO 9572"}, {resumen(0)(0), resumen(0)(1), resumen(4)(0), resumen(4)(1)})
            Dim totales = filas.Where(Function(r) {"MINUTOS", "IMPORTE", "% EFIC"}.Contains(r.Cell(6).GetString()))
            Assert.Equal(totales.Select(Function(r) String.Join(" ", {6}.Concat(Enumerable.Range(8, 7)).Select(Function(c) r.Cell(c).GetString()))),
                         resumen.Where(Function(r, i) i Mod 4 <> 0).Select(Function(r) String.Join(" ", r.Skip(5).Take(8))))
        Finally
            Sql("DELETE FROM tblcapturaoper WHERE ident BETWEEN 9576 AND 9580")
            Sql("DELETE FROM tblcupones WHERE id BETWEEN 9576 AND 9580")
            Sql("DELETE FROM transacciodocto WHERE iddocto = 9575")
            Sql("DELETE FROM planea_produccion WHERE ident = 9574")
            Sql("DELETE FROM tblactividades WHERE idactivid IN (9573, 9579, 9580)")
            Sql("DELETE FROM tbloperarios WHERE idoperario IN (9571, 9572)")
            Sql("DELETE FROM procesos WHERE id_pross = 9570")
        End Try
    End Sub
    ' Trabajo: Reporte Kárdex Global (FrmRptIng22) por rango de folios OP de las dos órdenes, cada
    ' una con una salida de MP001 a 3: los movimientos salen con sus cantidades e importes (5 → 15,
    ' 2 → 6) y, en la cultura del programa, la fecha como día/mes/año (antes mes/día).
    <Fact>
    Public Sub KardexGlobalDeDosOrdenesDaSusMovimientosConFechaDiaMes()
        AbreEmpresaDemo()
        SiembraOrdenes()
        For Each m As Object() In {New Object() {9557, 5, "9564->OP", New Date(2030, 3, 5)}, New Object() {9558, 2, "9565-P01-000000001->OP", New Date(2030, 3, 6)}}
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CNETO, CCOSTOCAPTURADO, CTEXTOEXTRA1, CFECHA) VALUES (@p0, 0, 2, 1, @p1, @p1 * 3, 3, @p2, @p3)", m)
            Sql("INSERT INTO tblMovExt (ciddocumen, cidmovimie, loteop, loteprod, lotecom) VALUES (0, @p0, '', 'L' || @p0, 'C' || @p0)", m(0))
        Next
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptIng22
                frm.Show()
                CType(Campo(frm, "chkFolioOP"), CheckBox).Checked = True
                Using EligeEnBusqueda("9564->OP", avisos)
                    Llama(frm, "btnFolioIni_Click", frm, EventArgs.Empty)
                End Using
                Using EligeEnBusqueda("9565-P01-000000001->OP", avisos)
                    Llama(frm, "btnFolioFin_Click", frm, EventArgs.Empty)
                End Using
                Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                frm.Hide()
                Assert.Empty(avisos)
                Dim filas = CType(Campo(frm, "dgvReporte"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                Assert.Equal({"05/03/2030", "06/03/2030"}, filas.Select(Function(r) CStr(r.Cells(3).Value)))
                Assert.Equal({5.0, 2.0}, filas.Select(Function(r) CDbl(r.Cells(13).Value)))
                Assert.Equal({15.0, 6.0}, filas.Select(Function(r) CDbl(r.Cells(16).Value)))
            End Using
                        End Sub)
        Finally
            Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9557, 9558)")
            Sql("DELETE FROM tblMovExt WHERE cidmovimie IN (9557, 9558)")
            BorraOrdenes()
        End Try
    End Sub

    ' Trabajo: Entregas por Órdenes de producción (FrmRpCos01). Por fechas, febrero de 2033, con la
    ' orden OP 99 del 10/02/2033, la OP 100 de abril y sin órdenes de consumo (P): el reporte lista 99 y
    ' su total (antes no se armaba filtro y salían todas). Por folios, de 99->OP a 100->OP: lista las
    ' dos (antes "99" > "100" como texto invertía el rango y no salía nada). La forma no se arma aquí
    ' (runtime de protección): Aceptar corre sobre una instancia sin diseño con lo que lee.
    <Fact>
    Public Sub EntregasPorFechasYPorFoliosListanLasOrdenesDelRango()
        AbreEmpresaDemo()
        BorraEntregas()
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, cantidad, reservado, ent_prod, bactiva) VALUES (99, '', 'OP', '', '0', 'PT001', 1, 1, 5, 0, 3, 1), (100, '', 'OP', '', '0', 'PT001', 1, 1, 7, 0, 2, 1)")
        Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', 99, '', '10/02/2033', 'OP'), ('OP', 100, '', '10/04/2033', 'OP')")
        Try
            Dim frm As FrmRpCos01 = EntregasSinDiseno()
            frm.rdbFecha = New RadioButton With {.Checked = True}
            Assert.Equal({"99->OP", ""}, OrdenesDelReporte(frm))
            Assert.Equal("Total", frm.dgvReporte.Item(2, 1).Value)
            frm = EntregasSinDiseno()
            frm.rdbFolio = New RadioButton With {.Checked = True}
            frm.chkInactivas = New CheckBox
            frm.cmbFolioInicio = New ComboBox With {.Text = "99->OP"}
            frm.cmbFolioFin = New ComboBox With {.Text = "100->OP"}
            Assert.Equal({"99->OP", "100->OP", ""}, OrdenesDelReporte(frm))
        Finally
            BorraEntregas()
        End Try
    End Sub

    ' Trabajo: Insumos faltantes (FrmRpCos01) por fechas, marzo de 2034, con la orden OP 9590 cuyo
    ' componente MP001 va en la serie 2 (planeaseries, 4.5 con 1.5 de salida): el reporte da su
    ' renglón (antes la consulta de la serie no traía salida_act y nombraba orden y cabreviatura sin
    ' su tabla: el reporte paraba en un aviso).
    <Fact>
    Public Sub InsumosFaltantesListaElComponenteDeUnaSerie()
        AbreEmpresaDemo()
        BorraFaltantes()
        Sql("INSERT INTO procesos (clave, nombre) VALUES ('P9590', 'PROCESO 9590')")
        Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', 9590, '', '10/03/2034', 'OP')")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, serie, proceso, cantidad, reservado, bactiva) VALUES " &
            "(9590, '', 'OP', '', '0', 'O9590', 1, 1, '1', 'P9590', 3, 0, 1), (9590, '', 'OP', '', 'O9590', 'MP001', 2, 2, '2', 'P9590', 4.5, 0, 1)")
        Sql("INSERT INTO planeaseries (identpp, idprodu01, seccion, padre, codigo, cantidad, salida_act) SELECT ident, 2, 3, '2', 'MP001', 4.5, 1.5 FROM planea_produccion WHERE orden=9590 AND seccion=2")
        Try
            Dim frm As FrmRpCos01 = EntregasSinDiseno()
            frm.lblTitulo.Text = "Insumos faltantes"
            frm.rdbFecha = New RadioButton With {.Checked = True}
            frm.dtpFechaI.Value = New Date(2034, 3, 1)
            frm.dtpFechaF.Value = New Date(2034, 3, 31)
            Assert.Equal({"9590->OP"}, OrdenesDelReporte(frm))
            Assert.Equal("MP001", CStr(frm.dgvReporte.Item(3, 0).Value).Trim)
        Finally
            BorraFaltantes()
        End Try
    End Sub

    Private Shared Sub BorraFaltantes()
        Sql("DELETE FROM planeaseries WHERE identpp IN (SELECT ident FROM planea_produccion WHERE orden=9590 AND tipodoc='OP')")
        Sql("DELETE FROM planea_produccion WHERE orden=9590 AND tipodoc='OP'")
        Sql("DELETE FROM transacciodocto WHERE concep='OP' AND folio=9590")
        Sql("DELETE FROM procesos WHERE clave='P9590'")
    End Sub

    ' FrmRpCos01 sin diseño con lo que Aceptar lee para el reporte de entregas (sin modo elegido).
    Private Shared Function EntregasSinDiseno() As FrmRpCos01
        Dim frm As FrmRpCos01 = SinDiseno(Of FrmRpCos01)()
        Asigna(frm, "iCLSdevuelveDts", New CLSdevuelveDts)
        Asigna(frm, "sIdConcep", 2)
        Dim carga As Reflection.FieldInfo = GetType(FrmRpCos01).GetField("CLSCanvasCarga", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        carga.SetValue(frm, Activator.CreateInstance(carga.FieldType, True))
        frm.rdbFolio = New RadioButton
        frm.rdbFecha = New RadioButton
        frm.rdbLibre = New RadioButton
        frm.rdbPromedio = New RadioButton With {.Checked = True}
        frm.rdbEstandar = New RadioButton
        frm.rdbUltimoCosto = New RadioButton
        frm.rdbCostoMovimiento = New RadioButton
        frm.rdbCostoSistema = New RadioButton
        frm.dtpFechaI = New DateTimePicker With {.Value = New Date(2033, 2, 1)}
        frm.dtpFechaF = New DateTimePicker With {.Value = New Date(2033, 2, 28)}
        frm.lblTitulo = New Label With {.Text = "Entregas por Órdenes de producción"}
        frm.dgvReporte = New DataGridView With {.AllowUserToAddRows = False}
        For i As Integer = 1 To 22
            Dim columna As New DataGridViewTextBoxColumn With {.Name = "C" & i.ToString("00")}
            GetType(FrmRpCos01).GetProperty(columna.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(frm, columna)
            frm.dgvReporte.Columns.Add(columna)
        Next
        Return frm
    End Function

    ' Aceptar sin avisos; la orden (columna 0) de cada renglón del reporte.
    Private Shared Function OrdenesDelReporte(frm As FrmRpCos01) As String()
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "tsbAceptarMovEnl_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Empty(avisos)
        Return frm.dgvReporte.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Private Shared Sub BorraEntregas()
        Sql("DELETE FROM planea_produccion WHERE orden IN (99, 100) AND tipodoc='OP'")
        Sql("DELETE FROM transacciodocto WHERE concep='OP' AND folio IN (99, 100)")
    End Sub

    ' Trabajo: Kárdex Global (FrmRptIng22) por rango de lotes productivos cuyos Id tienen distinto
    ' número de cifras (99999 y 100000): el final no es menor al inicial, así que no avisa y el reporte
    ' puede correr (antes comparaba los Id como texto, "100000" < "99999", y avisaba).
    <Fact>
    Public Sub KardexGlobalPorLotesDeIdDeDistintasCifrasNoAvisa()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblMovExt WHERE Id IN (99999, 100000)")
        Sql("INSERT INTO tblMovExt (Id, ciddocumen, cidmovimie, loteop, loteprod, lotecom) VALUES (99999, 0, 0, '', 'L99999', 'C99999'), (100000, 0, 0, '', 'L100000', 'C100000')")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptIng22
                frm.Show()
                CType(Campo(frm, "chkLoteProd"), CheckBox).Checked = True
                Using EligeEnBusqueda("L99999", avisos)
                    Llama(frm, "btnLoteProdIni_Click", frm, EventArgs.Empty)
                End Using
                Using EligeEnBusqueda("L100000", avisos)
                    Llama(frm, "btnLoteProdFin_Click", frm, EventArgs.Empty)
                End Using
                frm.Hide()
                Assert.Empty(avisos)
                Assert.Equal("", CType(Campo(frm, "LblInfo"), Label).Text)
                Assert.Equal(0, CInt(Campo(frm, "incidencia")))
            End Using
        Finally
            Sql("DELETE FROM tblMovExt WHERE Id IN (99999, 100000)")
        End Try
    End Sub
End Class
