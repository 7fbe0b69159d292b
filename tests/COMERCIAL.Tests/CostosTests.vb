Imports Xunit
Imports COMERCIAL

' Costos: costo estándar de materia prima (FrmCos02, botón del Simulador), exportación
' de un grid de FrmCos08 a un libro por ClsAutomatizacionOffice y la importación de costos
' iniciales de FrmCos12, contra la empresa demo del SQL Server suplente.
Public Class CostosTests

    Private Shared Function Costos(idProd As Integer) As DataTable
        Return ClsFuncionesTK.ConsultaParametros("SELECT fechacos, costo FROM tblsegcostoetks WHERE cidprodu01 = @p0 ORDER BY fechacos", idProd)
    End Function

    ' Trabajo: dar de alta el costo estándar de MP001 a una fecha; queda en tblsegcostoetks, la tabla
    ' que el Simulador lee como "costo tekno", y aparece en el historial de la pantalla.
    <Fact>
    Public Sub CostoEstandarSeGuardaYSeMuestra()
        AbreEmpresaDemo()
        ClsFuncionesTK.ConsultaParametros("DELETE FROM tblsegcostoetks WHERE cidprodu01 = @p0", 2)
        Using frm As New FrmCos02
            frm.Show()
            frm.txtCodigoP.Text = "MP001"
            frm.txtCodigoP.Focus()
            frm.txtCosto.Focus()
            Assert.Equal("MATERIA PRIMA UNO", frm.txtNombreP.Text)
            frm.txtCosto.Text = "13.5"
            frm.dtpFecha.Value = New Date(2024, 3, 1)
            frm.tsbGuardar.PerformClick()
            Assert.Equal("Costo guardado", frm.LblInfo.Text)
            Assert.Equal(1, frm.DgvCostos.Rows.Count)
        End Using
        Dim dt As DataTable = Costos(2)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(13.5, CDbl(dt.Rows(0)(1)))
        Assert.Equal(New Date(2024, 3, 1), CDate(dt.Rows(0)(0)).Date)
    End Sub

    ' Reglas: un código inexistente o un costo negativo no guardan nada.
    <Fact>
    Public Sub CostoEstandarRechazaCodigoInexistenteYCostoNegativo()
        AbreEmpresaDemo()
        ClsFuncionesTK.ConsultaParametros("DELETE FROM tblsegcostoetks WHERE cidprodu01 = @p0", 3)
        Using frm As New FrmCos02
            frm.Show()
            frm.txtCodigoP.Text = "NOEXISTE"
            frm.txtCodigoP.Focus()
            frm.txtCosto.Focus()
            frm.txtCosto.Text = "10"
            frm.tsbGuardar.PerformClick()
            Assert.Equal("No existe el código del producto", frm.LblInfo.Text)
            frm.txtCodigoP.Text = "MP002"
            frm.txtCodigoP.Focus()
            frm.txtCosto.Focus()
            frm.txtCosto.Text = "-1"
            frm.tsbGuardar.PerformClick()
            Assert.Equal("El costo debe ser un número no negativo", frm.LblInfo.Text)
        End Using
        Assert.Equal(0, Costos(3).Rows.Count)
    End Sub

    ' Trabajo: la bitácora de prorrateo (dgvBitacora de FrmCos08) se exporta a un libro con el
    ' exportador del programa; el libro se lee con ClosedXML.
    <Fact>
    Public Sub BitacoraDeProrrateoSeExportaAUnLibro()
        Using frm As New FrmCos08
            Dim grid As DataGridView = frm.dgvBitacora
            grid.Rows.Add("7", "Prorrateo", "Prorrateo de gastos", "01/03/2024", "10:15 AM", "SUPERVISOR")
            Dim office As New ClsAutomatizacionOffice
            Assert.Equal(ClsAutomatizacionOffice.EXPORTO, office.ExportarGridAExcel(grid, "Bitácora de Prorrateo de gastos", "", "Fecha de impresión", ""))
            Using libro As New ClosedXML.Excel.XLWorkbook(office.RutaArchivo)
                Dim hoja = libro.Worksheet(1)
                Dim celdas = hoja.CellsUsed().Select(Function(c) c.GetString()).ToList()
                Assert.Contains("Bitácora de Prorrateo de gastos", celdas)
                Assert.Contains("Folio", celdas)
                Assert.Contains("SUPERVISOR", celdas)
            End Using
        End Using
    End Sub

    ' Regla: la importación de costos iniciales de FrmCos12 toma código (A) y costo (B) desde el
    ' renglón 2 y sólo llena productos del grid; los encabezados ">> valor" no cambian.
    <Fact>
    Public Sub ImportaCostosInicialesSoloEnProductos()
        Dim archivo As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "costos_iniciales_test.xlsx")
        Using libro As New ClosedXML.Excel.XLWorkbook()
            Dim hoja = libro.Worksheets.Add("Hoja1")
            hoja.Cell(1, 1).Value = "Código" : hoja.Cell(1, 2).Value = "Costo"
            hoja.Cell(2, 1).Value = "MP001" : hoja.Cell(2, 2).Value = 12.5
            hoja.Cell(3, 1).Value = ">> A" : hoja.Cell(3, 2).Value = 99
            libro.SaveAs(archivo)
        End Using
        Using frm As New FrmCos12
            Dim dgvMp As DataGridView = frm.dgvMp
            dgvMp.Rows.Add("", ">> A")
            dgvMp.Rows.Add("2", "MP001", "0", "MATERIA PRIMA UNO", "15")
            dgvMp.Rows.Add("3", "MP002", "0", "MATERIA PRIMA DOS", "15")
            frm.ImportaCostos(archivo)
            Assert.Equal(FormatNumber(12.5, OdbConnection.iDecimalesUnidades), dgvMp.Item(2, 1).Value)
            Assert.Equal("0", dgvMp.Item(2, 2).Value)
            Assert.Null(dgvMp.Item(2, 0).Value)
        End Using
    End Sub



    ' Trabajo, como usuario: menú Costos > "Centro de costo producción" abre FrmCos15 con
    ' sTipoCentro "PROD"; código, descripción y un proceso del combo, Guardar. Luego Eliminar.
    <Fact>
    Public Sub CentroDeCostoSeGuardaDesdeElMenuYSeElimina()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblconcepgastosprinovio WHERE codconcep = @p0", "CC9701")
        Sql("DELETE FROM procesos WHERE id_pross IN (@p0, @p1)", 9700, 9701)
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (@p0, 'C9700', 'PROCESO COSTOS 9700'), (@p1, 'C97', 'PROCESO COSTOS 9701')", 9700, 9701)
        Dim avisos As New List(Of String)
        EnLaOpcion(Of FrmCos15)("M60008", avisos, Sub(frm)
            ' El combo asigna al cambiar de proceso: si 9701 ya es el elegido
            ' (el primero de la lista), se pasa por 9700 y Nuevo lo quita.
            frm.txtCodigoP.Text = "CC9701"
            frm.txtNombreP.Text = "CENTRO PRUEBA 9701"
            frm.cmbProcesos.SelectedValue = 9700
            frm.tstFormula.PerformClick()
            frm.txtCodigoP.Text = "CC9701"
            frm.txtNombreP.Text = "CENTRO PRUEBA 9701"
            frm.cmbProcesos.SelectedValue = 9701
            frm.tstAnalizar.PerformClick()
        End Sub)
        Assert.Equal({"La transacción se realizó de forma satisfactoria"}, avisos)
        Dim dt As DataTable = Sql("SELECT nomconcep, idproceso, tipo, tipogasto, estado FROM tblconcepgastosprinovio WHERE codconcep = @p0", "CC9701")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("CENTRO PRUEBA 9701", dt.Rows(0)(0).ToString)
        Assert.Equal(9701D, CDec(dt.Rows(0)(1)))
        Assert.Equal(1D, CDec(dt.Rows(0)(2)))

        avisos.Clear()
        Using t As Timer = ContestaSi(avisos), t2 As Timer = CierraAvisos(avisos), frm As New FrmCos15
            frm.sTipoCentro = "PROD"
            frm.Show()
            frm.txtCodigoP.Text = "CC9701"
            frm.tstGrafico.PerformClick()
            Assert.Equal("", frm.txtCodigoP.Text)
        End Using
        Assert.Equal({"Deseas eliminar este registro", "La transacción se completo de forma exitosa"}, avisos)
        Assert.Equal(0, Sql("SELECT 1 FROM tblconcepgastosprinovio WHERE codconcep = @p0", "CC9701").Rows.Count)
        Sql("DELETE FROM procesos WHERE id_pross IN (@p0, @p1)", 9700, 9701)
    End Sub

    ' Regla (FrmCos15): Guardar dos veces deja el proceso del centro CC9703 una sola vez; quitarlo
    ' del grid (tecla y Sí) no toca al centro CC9704, que usa el mismo proceso.
    <Fact>
    Public Sub CentroDeCostoGuardadoDosVecesYQuitarSoloLoSuyo()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblconcepgastosprinovio WHERE codconcep IN (@p0, @p1)", "CC9703", "CC9704")
        Sql("DELETE FROM procesos WHERE id_pross = @p0", 9703)
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (@p0, 'C9703', 'PROCESO COSTOS 9703')", 9703)
        Sql("INSERT INTO tblconcepgastosprinovio (codconcep, nomconcep, tipogasto, estado, idproceso, tipo) VALUES ('CC9704', 'CENTRO 9704', 0, 0, 9703, 1)")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos15
            frm.sTipoCentro = "PROD"
            frm.Show()
            frm.txtCodigoP.Text = "CC9703"
            frm.txtNombreP.Text = "CENTRO 9703"
            frm.cmbProcesos.SelectedValue = 9703
            If frm.DgvGastos.Rows.Count = 0 Then Llama(frm, "cmbProcesos_SelectedIndexChanged", frm, EventArgs.Empty)
            frm.tstAnalizar.PerformClick()
            frm.tstAnalizar.PerformClick()
            Assert.Equal(1, Sql("SELECT 1 FROM tblconcepgastosprinovio WHERE codconcep = 'CC9703'").Rows.Count)
            frm.DgvGastos.CurrentCell = frm.DgvGastos.Rows(0).Cells(0)
            Using ContestaSi(avisos)
                Llama(frm, "DgvGastos_KeyUp", frm.DgvGastos, New KeyEventArgs(Keys.Down))
            End Using
        End Using
        Assert.Equal(0, Sql("SELECT 1 FROM tblconcepgastosprinovio WHERE codconcep = 'CC9703'").Rows.Count)
        Assert.Equal(1, Sql("SELECT 1 FROM tblconcepgastosprinovio WHERE codconcep = 'CC9704'").Rows.Count)
        Sql("DELETE FROM tblconcepgastosprinovio WHERE codconcep = 'CC9704'")
        Sql("DELETE FROM procesos WHERE id_pross = @p0", 9703)
    End Sub

    ' Regla: sin proceso asignado el centro no se guarda.
    <Fact>
    Public Sub CentroDeCostoSinProcesoNoSeGuarda()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos15
            frm.sTipoCentro = "SERV"
            frm.Show()
            frm.txtCodigoP.Text = "CC9702"
            frm.txtNombreP.Text = "SIN PROCESO"
            frm.tstAnalizar.PerformClick()
        End Using
        Assert.Equal({"Por lo menos un proceso debe ser asignado al centro de costos"}, avisos)
        Assert.Equal(0, Sql("SELECT 1 FROM tblconcepgastosprinovio WHERE codconcep = @p0", "CC9702").Rows.Count)
    End Sub

    ' Trabajo: Gastos Ind. de fabricación (FrmCos13, sTipoGasto "GIF"): Nuevo, código, cuentas,
    ' montos, Guardar; el gasto queda en tblgextras, su monto del mes en tblmonext y en el grid.
    ' Nuevo otra vez y un segundo gasto tecleado (G9702, 1850.25 y 1720.5) se guarda con sus montos.
    ' Exportar escribe un libro con un renglón por gasto del grid, el de G9702 con sus columnas.
    <Fact>
    Public Sub GastoIndirectoSeGuardaConSuMontoDelMes()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblmonext WHERE idgtoext IN (SELECT idgtoext FROM tblgextras WHERE codgtoext IN (@p0, @p1))", "G9701", "G9702")
        Sql("DELETE FROM tblgextras WHERE codgtoext IN (@p0, @p1)", "G9701", "G9702")
        Dim avisos As New List(Of String)
        Dim antes As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx"))
        Dim renglones As Integer
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos13
                            frm.sTipoGasto = "GIF"
                            frm.Show()
                            frm.tsbNuevo.PerformClick()
                            frm.txtCodigo.Text = "G9701"
                            frm.TxtDescrip.Text = "LUZ PRUEBA"
                            frm.txtCtaCargo.Text = "5101"
                            frm.txtCtaAbono.Text = "2101"
                            frm.txtMonto.Text = "1500"
                            frm.txtMonto1.Text = "1200"
                            frm.rdbFijo.Checked = True
                            frm.dtpfechaMov.Value = Now.Date
                            frm.tsbGuardar.PerformClick()
                            Espera(Function() frm.dgvMontos.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(0).Value) = "G9701"))
                            Dim fila As DataGridViewRow = frm.dgvMontos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "G9701")
                            Assert.Equal("Fijo", fila.Cells(7).Value)
                            Assert.Equal(-300.0, CDbl(fila.Cells(6).Value))
                            frm.tsbNuevo.PerformClick()
                            frm.txtCodigo.AppendText("G9702")
                            frm.TxtDescrip.AppendText("AGUA PRUEBA")
                            frm.txtCtaCargo.AppendText("5102")
                            frm.txtCtaAbono.AppendText("2102")
                            frm.txtMonto.AppendText("1850.25")
                            frm.txtMonto1.AppendText("1720.5")
                            frm.tsbGuardar.PerformClick()
                            frm.tsbExisten.PerformClick()
                            renglones = frm.dgvMontos.Rows.Count
                        End Using
                    End Sub)
        Assert.Equal({"Transacción exitosa", "Transacción exitosa"}, avisos)
        ' El libro nuevo de la carpeta temporal que lleva G9702 (otras corridas también escriben LibroN.xlsx ahí).
        Using xl As ClosedXML.Excel.XLWorkbook = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) Not antes.Contains(f)).Select(Function(f) New ClosedXML.Excel.XLWorkbook(f)).First(Function(l) l.Worksheet(1).Search("G9702").Any())
            Dim hoja = xl.Worksheet(1)
            Assert.Equal(renglones, hoja.LastRowUsed().RowNumber() - 3)
            Dim g9702 As Integer = hoja.CellsUsed().First(Function(c) c.GetString() = "G9702").Address.RowNumber
            Assert.Equal({"G9702", "AGUA PRUEBA", "5102", "2102", "1850.25", "1720.5", "(129.75)", "GIF"}, Enumerable.Range(1, 8).Select(Function(c) hoja.Cell(g9702, c).GetString()).ToArray())
        End Using
        Dim dt As DataTable = Sql("SELECT g.tipogasto, g.tipo, m.monto, m.monto1 FROM tblgextras g INNER JOIN tblmonext m ON m.idgtoext = g.idgtoext WHERE g.codgtoext = @p0", "G9701")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("GIF", dt.Rows(0)(0).ToString)
        Assert.Equal(1500D, CDec(dt.Rows(0)(2)))
        Assert.Equal(1200D, CDec(dt.Rows(0)(3)))
        Assert.Equal({1850.25D, 1720.5D}, Sql("SELECT m.monto, m.monto1 FROM tblgextras g INNER JOIN tblmonext m ON m.idgtoext = g.idgtoext WHERE g.codgtoext = @p0", "G9702")(0).ItemArray.Select(Function(v) CDec(v)).ToArray())
        Sql("DELETE FROM tblmonext WHERE idgtoext IN (SELECT idgtoext FROM tblgextras WHERE codgtoext IN (@p0, @p1))", "G9701", "G9702")
        Sql("DELETE FROM tblgextras WHERE codgtoext IN (@p0, @p1)", "G9701", "G9702")
    End Sub

    ' Trabajo (FrmCos13): Eliminar el gasto G9703 lo borra con su monto del mes y deja en la
    ' bitácora su renglón del grid como eliminado.
    <Fact>
    Public Sub GastoIndirectoSeEliminaYQuedaEnLaBitacora()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblgextras WHERE codgtoext = 'G9703'")
        Sql("INSERT INTO tblgextras (codgtoext, nomgtoext, iunigtoext, tipogasto, ctacargo, ctaabono, tipo) VALUES ('G9703', 'GAS PRUEBA', 0, 'GIF', '5103', '2103', 'V')")
        Sql("INSERT INTO tblmonext (monto, fecha, idgtoext, monto1) SELECT 75.5, @p0, idgtoext, 80 FROM tblgextras WHERE codgtoext = 'G9703'", Now.Date)
        Dim bitacora As String = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "bitacora.csv")
        Dim antes As Integer = If(IO.File.Exists(bitacora), IO.File.ReadAllLines(bitacora).Length, 0)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = ContestaSi(avisos), t2 As Timer = CierraAvisos(avisos), frm As New FrmCos13
                            frm.sTipoGasto = "GIF"
                            frm.Show()
                            frm.txtCodigo.Text = "G9703"
                            frm.ToolStripButton2.PerformClick()
                        End Using
                    End Sub)
        Assert.Equal("La transacción exitosa", avisos.Last())
        Assert.Equal(0, Sql("SELECT 1 FROM tblgextras WHERE codgtoext = 'G9703'").Rows.Count)
        Dim nuevas As String() = IO.File.ReadAllLines(bitacora).Skip(antes).ToArray()
        Assert.Single(nuevas)
        Assert.Contains("operación: Elimina, con los valores: G9703,GAS PRUEBA,5103,2103,", nuevas(0))
    End Sub

    ' Trabajo (FrmCos13): en el grid de montos se borra el monto del gasto G9704 o se teclea texto y
    ' se sale de la celda: la forma no se cae y el monto guardado del mes sigue siendo 75.5.
    <Fact>
    Public Sub MontoBorradoOConTextoEnElGridNoTumbaLaForma()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblmonext WHERE idgtoext IN (SELECT idgtoext FROM tblgextras WHERE codgtoext = 'G9704')")
        Sql("DELETE FROM tblgextras WHERE codgtoext = 'G9704'")
        Sql("INSERT INTO tblgextras (codgtoext, nomgtoext, iunigtoext, tipogasto, ctacargo, ctaabono, tipo) VALUES ('G9704', 'RENTA PRUEBA', 0, 'GIF', '5104', '2104', 'F')")
        Sql("INSERT INTO tblmonext (monto, fecha, idgtoext, monto1) SELECT 75.5, @p0, idgtoext, 80 FROM tblgextras WHERE codgtoext = 'G9704'", Now.Date)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos13
                            frm.sTipoGasto = "GIF"
                            frm.Show()
                            Dim fila As Integer = frm.dgvMontos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "G9704").Index
                            For Each valor As Object In {DBNull.Value, "abc"}
                                frm.dgvMontos.Item(4, fila).Value = valor
                                Llama(frm, "dgvMontos_CellEndEdit", frm.dgvMontos, New DataGridViewCellEventArgs(4, fila))
                            Next
                        End Using
                    End Sub)
        Assert.Empty(avisos)
        Assert.Equal(75.5D, CDec(Sql("SELECT m.monto FROM tblgextras g INNER JOIN tblmonext m ON m.idgtoext = g.idgtoext WHERE g.codgtoext = 'G9704'")(0)(0)))
        Sql("DELETE FROM tblmonext WHERE idgtoext IN (SELECT idgtoext FROM tblgextras WHERE codgtoext = 'G9704')")
        Sql("DELETE FROM tblgextras WHERE codgtoext = 'G9704'")
    End Sub

    ' Trabajo (FrmCos13): Importar muestra su panel con el mes y el año elegidos; Aceptar con una hoja
    ' válida (encabezados en el renglón 8, gastos G9711 y G9712 desde el 10), Ambos, da de alta los dos
    ' gastos con sus montos del mes. Cancelar cierra el panel y devuelve la barra.
    <Fact>
    Public Sub ImportarHojaValidaDaDeAltaLosGastos()
        AbreEmpresaDemo()
        Dim borra As Action = Sub()
                                  Sql("DELETE FROM tblmonext WHERE idgtoext IN (SELECT idgtoext FROM tblgextras WHERE codgtoext IN ('G9711', 'G9712'))")
                                  Sql("DELETE FROM tblgextras WHERE codgtoext IN ('G9711', 'G9712')")
                              End Sub
        borra()
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "gastos_importar_test.xlsx")
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos13
                            frm.sTipoGasto = "GIF"
                            frm.Show()
                            frm.ToolStripButton1.PerformClick()
                            Assert.True(frm.pnlExporta.Visible)
                            Using libro As New ClosedXML.Excel.XLWorkbook()
                                Dim hoja = libro.Worksheets.Add("Hoja1")
                                For Each fila In {({8, "Código", "Descripción", "Cuenta Cargo", "Cuenta abono", "Monto real", "Monto presup.", "Diferencia", "Tipo", "Año", "Mes", "Carac."}),
                                                     ({10, "G9711", "LUZ IMPORTADA", "5201", "2201", 1500.5, 1400.25, -100.25, "GIF", CInt(frm.txtAnio.Text), frm.txtMes.Text, "Fijo"}),
                                                     ({11, "G9712", "AGUA IMPORTADA", "5202", "2202", 800, 750.75, -49.25, "GIF", CInt(frm.txtAnio.Text), frm.txtMes.Text, "Variable"})}
                                    For c As Integer = 1 To 11
                                        hoja.Cell(CInt(fila(0)), c).Value = ClosedXML.Excel.XLCellValue.FromObject(fila(c))
                                    Next
                                Next
                                libro.SaveAs(archivo)
                            End Using
                            frm.rdbAmbos.Checked = True
                            Using EligeArchivo(archivo)
                                frm.btnAcetDupEst.PerformClick()
                            End Using
                            Assert.False(frm.pnlExporta.Visible)
                            frm.ToolStripButton1.PerformClick()
                            frm.btnCancelDup.PerformClick()
                            Assert.True(Not frm.pnlExporta.Visible AndAlso frm.tstMenu.Enabled)
                        End Using
                    End Sub)
        Assert.Equal({"La importación de los datos a concluido con éxito"}, avisos)
        Dim dt As DataTable = Sql("SELECT g.codgtoext, g.tipo, m.monto, m.monto1 FROM tblgextras g INNER JOIN tblmonext m ON m.idgtoext = g.idgtoext WHERE g.codgtoext IN ('G9711', 'G9712') ORDER BY g.codgtoext")
        Assert.Equal({"G9711 F 1500.5 1400.25", "G9712 V 800 750.75"}, dt.AsEnumerable().Select(Function(r) String.Join(" ", r(0).ToString.Trim, r(1).ToString.Trim, CDec(r(2)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), CDec(r(3)).ToString("0.##", Globalization.CultureInfo.InvariantCulture))).ToArray())
        borra()
    End Sub

    ' Trabajo: reporte "Prorrateo por orden" (FrmRpCos02), por folio del prorrateo CT 9701,
    ' Aceptar: el grid lleva el renglón prorrateado y el subtotal (cantidad × (nuevo − anterior)).
    <Fact>
    Public Sub ReporteDeProrrateoPorFolioArmaRenglonYSubtotal()
        AbreEmpresaDemo()
        BorraProrrateo(9701)
        Sql("INSERT INTO transacciodocto (concep, folio, fecha, sistemorig) VALUES ('CT', @p0, '15/01/2030', 'LORLEREL')", 9701)
        Dim iddocto As Integer = CInt(Sql("SELECT iddocto FROM transacciodocto WHERE concep='CT' AND folio=@p0", 9701)(0)(0))
        Sql("INSERT INTO transacciomovi (iddocto, consec, unidades, codprod, idprod) VALUES (@p0, 1, 1, 'PT001', 1)", iddocto)
        Sql("INSERT INTO tblprorrateoop (folio, ordprod, codigo, descrip, cantidad, costoant, costonue, tipo, usuario, hora) VALUES (@p0, '9701', 'PT001', 'PRODUCTO TERMINADO UNO', 10, 5, 5.5, 'P', 'SUPERVISOR', '10:00')", 9701)
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmRpCos02
            frm.Show()
            frm.rdbFolio.Checked = True
            frm.txtProdIni.Text = "9701"
            frm.txtProdFin.Text = "9701"
            frm.tsbAceptarMovEnl.PerformClick()
            Dim grid As DataGridView = frm.dgv1
            Assert.Equal(2, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("9701", grid.Rows(0).Cells(0).Value.ToString)
            Assert.Equal(5D, CDec(grid.Rows(0).Cells(9).Value))
            Assert.Equal(5.0, CDbl(grid.Rows(1).Cells(10).Value))
        End Using
        BorraProrrateo(9701)
    End Sub

    Private Shared Sub BorraProrrateo(folio As Integer)
        Sql("DELETE FROM tblprorrateoop WHERE folio=@p0", folio)
        Sql("DELETE FROM transacciomovi WHERE iddocto IN (SELECT iddocto FROM transacciodocto WHERE concep='CT' AND folio=@p0)", folio)
        Sql("DELETE FROM transacciodocto WHERE concep='CT' AND folio=@p0", folio)
    End Sub

    ' Producto del anfitrión con las claves 9740-9799 de estas pruebas.
    Private Shared Sub SiembraProducto(id As Integer, codigo As String, nombre As String)
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = @p0", id)
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CSTATUSPRODUCTO, CTIPOPRODUCTO, CIDUNIDADBASE, CCONTROLEXISTENCIA) VALUES (@p0, @p1, @p2, 1, 1, 1, 1)", id, codigo, nombre)
    End Sub

    ' Simulador (FrmCos01): el código tecleado trae su nombre al salir de la caja; uno inexistente
    ' y Calcular sin código avisan en la línea de mensajes.
    ' Simulador: Nuevo y el código tecleado; al pasar a Cantidad la forma busca el producto, como con el usuario.
    Private Shared Sub NuevoConProducto(frm As FrmCos01, codigo As String)
        frm.Show()
        frm.tsbNuevo.PerformClick()
        frm.txtCodigoP.Text = codigo
        frm.txtCodigoP.Focus()
        frm.txtCantidad.Focus()
    End Sub

    <Fact>
    Public Sub SimuladorBuscaElCodigoYExigeProducto()
        AbreEmpresaDemo()
        SiembraProducto(9740, "PT9740", "PRODUCTO SIMULADOR")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos01
            NuevoConProducto(frm, "PT9740")
            Assert.Equal("PRODUCTO SIMULADOR", frm.txtNombreP.Text)
            Assert.Equal(9740, frm.idProd)
            frm.txtCodigoP.Text = "NOEXISTE"
            frm.txtCodigoP.Focus()
            frm.txtCantidad.Focus()
            Assert.Equal("Código de producto no existe", frm.LblInfo.Text)
            frm.txtCodigoP.Text = ""
            frm.TsbCalcular.PerformClick()
            Assert.Equal("No existe el código del producto", frm.LblInfo.Text)
            Assert.Equal("0.0", frm.txtCostoProd.Text)
        End Using
        Assert.Empty(avisos)
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = @p0", 9740)
    End Sub

    ' Estructura del producto 9744 (molde 9744, 100 por hora, proceso P9744 con merma 5 %): materias
    ' primas 9745 (0.5 por pieza, costo estándar 4) y 9747 (0.2, 10), empaque 9746 (1 por pieza, 2). El
    ' centro CC9744 tiene dos procesos (P9744 y P9748) y en P9744 la luz LZ9744 a 45 por hora.
    Private Shared Sub SiembraEstructura()
        BorraEstructura()
        SiembraProducto(9744, "PT9744", "PRODUCTO COSTEADO")
        SiembraProducto(9745, "MP9745", "RESINA 9745")
        SiembraProducto(9746, "EM9746", "CAJA 9746")
        SiembraProducto(9747, "MP9747", "PIGMENTO 9747")
        Sql("UPDATE admProductos SET CCOSTOESTANDAR = 4 WHERE CIDPRODUCTO = 9745")
        Sql("UPDATE admProductos SET CCOSTOESTANDAR = 2 WHERE CIDPRODUCTO = 9746")
        Sql("UPDATE admProductos SET CCOSTOESTANDAR = 10 WHERE CIDPRODUCTO = 9747")
        Sql("INSERT INTO procesos (clave, nombre, merma) VALUES ('P9744', 'INYECCION 9744', 0.05), ('P9748', 'ENSAMBLE 9748', 0)")
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre, n_cav) VALUES (9744, 'M9744', 'MOLDE 9744', 2)")
        Sql("INSERT INTO moldes_maquina (idprodu01, cve_molde, cve_maq, nivel_maq, ciclo, p_hora) VALUES (9744, 9744, 'MAQ9744', 1, 30, 100)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, lineas, rh, comp_mt, unidad, cantidad, proceso, n_optimo, peso_u, peso_c, rango) VALUES " &
            "('0', 'E9744', 'PT9744', 9744, 9744, 'INYECCION', 1, 2, 1, '1', 1, 'P9744', 1, 10, 12, 0), " &
            "('E9744', 'MP9745', 'MP9745', 9745, 0, 'RESINA', 0, 0, 3, '1', 0.5, 'P9744', 1, 0, 0, 0), " &
            "('E9744', 'MP9747', 'MP9747', 9747, 0, 'PIGMENTO', 0, 0, 3, '1', 0.2, 'P9744', 1, 0, 0, 0), " &
            "('E9744', 'EM9746', 'EM9746', 9746, 0, 'CAJA', 0, 0, 6, '1', 1, 'P9744', 1, 0, 0, 0)")
        Sql("INSERT INTO tblConcepGastosPrinovio (codconcep, nomconcep, idproceso, tipo, tipogasto, estado) SELECT 'CC9744', 'CENTRO 9744', id_pross, 1, 0, 0 FROM procesos WHERE clave IN ('P9744', 'P9748')")
        Sql("INSERT INTO tblcostosgraltk (codcosto, nomcosto, idunidad, montocosto, estado, cantidad, factor) VALUES ('LZ9744', 'LUZ 9744', 0, 45, 0, 1, 1)")
        Sql("INSERT INTO tbldetallecostostk (idcosto, idproceso, idconcepto, porcentaje) SELECT k.idcosto, p.id_pross, c.idconcepto, 100 FROM tblcostosgraltk k, procesos p INNER JOIN tblConcepGastosPrinovio c ON c.idproceso = p.id_pross WHERE k.codcosto = 'LZ9744' AND p.clave = 'P9744' AND c.codconcep = 'CC9744'")
    End Sub

    Private Shared Sub BorraEstructura()
        Sql("DELETE FROM tbldetallecostostk WHERE idcosto IN (SELECT idcosto FROM tblcostosgraltk WHERE codcosto = 'LZ9744')")
        Sql("DELETE FROM tblcostosgraltk WHERE codcosto = 'LZ9744'")
        Sql("DELETE FROM tblConcepGastosPrinovio WHERE codconcep = 'CC9744'")
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9744, 9745, 9746, 9747)")
        Sql("DELETE FROM moldes_maquina WHERE cve_molde = 9744")
        Sql("DELETE FROM moldes WHERE id_molde = 9744")
        Sql("DELETE FROM procesos WHERE clave IN ('P9744', 'P9748')")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9744, 9745, 9746, 9747)")
    End Sub

    Private Shared Function Renglon(grid As DataGridView, codigo As String) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = codigo)
    End Function

    ' Trabajo (Simulador, desde el menú): código tecleado, cantidad 120.4 por la tecla, Calcular:
    ' las dos materias primas con 5 % de merma (63.21 a 4 y 25.28 a 10) y 120.4 cajas a 2 dan 746.44;
    ' 1.20 horas de luz a 45 (el centro de dos procesos cuenta una vez) suman 54: 800.44, que Afectar
    ' deja como costo estándar del producto (método de costeo 7).
    <Fact>
    Public Sub SimuladorCalculaLaEstructuraDelProducto()
        AbreEmpresaDemo()
        SiembraEstructura()
        Sql("UPDATE admProductos SET CMETODOCOSTEO = 7 WHERE CIDPRODUCTO = 9744")
        Dim avisos As New List(Of String)
        EnLaOpcion(Of FrmCos01)("M60001", avisos, Sub(frm)
            NuevoConProducto(frm, "PT9744")
            For Each c As Char In "120.4"
                Llama(frm, "txtCantidad_KeyPress", frm.txtCantidad, New KeyPressEventArgs(c))
                frm.txtCantidad.AppendText(c)
            Next
            frm.TsbCalcular.PerformClick()
            Assert.Equal("PT9744", frm.DgvComponentes.Rows(0).Cells(0).Value)
            Assert.Equal(252.84, CDbl(Renglon(frm.dgvMateriaPrima, "MP9745").Cells(5).Value))
            Assert.Equal(252.8, CDbl(Renglon(frm.dgvMateriaPrima, "MP9747").Cells(5).Value))
            Assert.Equal(240.8, CDbl(Renglon(frm.dgvEmpaque, "EM9746").Cells(5).Value))
            Assert.Equal(800.44, CDbl(frm.txtCostoProd.Text))
            frm.tsbAfecta.PerformClick()
        End Sub)
        Assert.Empty(avisos)
        Assert.Equal(800.44, CDbl(Sql("SELECT CCOSTOESTANDAR FROM admProductos WHERE CIDPRODUCTO = 9744")(0)(0)))
        BorraEstructura()
    End Sub

    ' Trabajo (Simulador, Exportar): tras Calcular 100, Exportar escribe el libro con el producto; bajo el
    ' encabezado, los componentes (el producto y dos insertos) en sus tres renglones y el total de su peso
    ' (10 + 2.5 + 1.25); cada bloque con sus encabezados sobre sus renglones (el empaque ya no en AD),
    ' cada materia con su importe (factor por costo) y el bloque del centro con sus horas y su importe
    ' (1 hora a 45); el costo directo da 620 y el de producción los 665 de la pantalla.
    <Fact>
    Public Sub SimuladorExportaUnLibro()
        AbreEmpresaDemo()
        SiembraEstructura()
        SiembraProducto(9748, "SE9748", "INSERTO 9748")
        SiembraProducto(9749, "SE9749", "LINER 9749")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, comp_mt, unidad, cantidad, proceso, n_optimo, lineas, rh, peso_u, peso_c, rango) VALUES ('E9744', 'SE9748', 'SE9748', 9748, 0, 2, '1', 1, 'P9748', 1, 0, 0, 2.5, 1, 0), ('E9744', 'SE9749', 'SE9749', 9749, 0, 2, '1', 1, 'P9748', 1, 0, 0, 1.25, 1, 0), ('0', 'E9748', 'SE9748', 9748, 0, 1, '1', 1, 'P9748', 1, 0, 0, 2.5, 1, 0), ('0', 'E9749', 'SE9749', 9749, 0, 1, '1', 1, 'P9748', 1, 0, 0, 1.25, 1, 0)")
        Dim avisos As New List(Of String)
        Dim antes As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx"))
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos01
            NuevoConProducto(frm, "PT9744")
            frm.txtCantidad.Text = "100"
            frm.TsbCalcular.PerformClick()
            Assert.Equal(665.0, CDbl(frm.txtCostoProd.Text))
            frm.tsbExporta.PerformClick()
            Assert.Equal({"Componentes del Producto", "Materia Prima y Servicios"}, {frm.lblComponentes.Text, frm.lblMatPri.Text})
        End Using
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9748, 9749); DELETE FROM admProductos WHERE CIDPRODUCTO IN (9748, 9749)")
        BorraEstructura()
        Assert.Empty(avisos)
        Dim libro As String = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Single(Function(f) Not antes.Contains(f))
        Using xl As New ClosedXML.Excel.XLWorkbook(libro)
            Dim hoja = xl.Worksheet(1)
            Assert.Equal("PT9744 --> PRODUCTO COSTEADO", hoja.Cell("D1").GetString())
            Assert.Equal("Componentes del Producto", hoja.Cell("A3").GetString())
            Dim encabezados = Function(fila As Integer) Enumerable.Range(1, 6).Select(Function(c) hoja.Cell(fila, c).GetString()).ToArray()
            Assert.Equal({"Código", "Nombre", "Peso grs.", "% de Merma", "Prod. x Hora", "Unid. de Producción"}, encabezados(5))
            Assert.Equal({"PT9744", "PRODUCTO COSTEADO", "SE9748", "INSERTO 9748", "SE9749", "LINER 9749"}, {6, 7, 8}.SelectMany(Function(f) encabezados(f).Take(2)).ToArray())
            Assert.Equal("SUM(C6:C8)", hoja.Cell("C9").FormulaA1)
            Assert.Equal(13.75, hoja.Cell("C9").GetDouble())
            Dim renglon = Function(texto As String) hoja.CellsUsed().First(Function(c) c.GetString() = texto).Address.RowNumber
            Assert.Equal("Materia Prima y Servicios", hoja.Cell(renglon("MP9745") - 3, 1).GetString())
            Assert.Equal({"Código", "Nombre", "Factor", "U. Medida", "Costo", "Importe M.P."}, encabezados(renglon("MP9745") - 1))
            Assert.Equal(210.0, hoja.Cell(renglon("MP9745"), 6).GetDouble())
            Assert.Equal(210.0, hoja.Cell(renglon("MP9747"), 6).GetDouble())
            Assert.Equal(encabezados(renglon("MP9745") - 1), encabezados(renglon("EM9746") - 1))
            Dim luz As Integer = renglon("LZ9744 <<LUZ 9744>>")
            Assert.Equal({"Horas Totales", "Importe Consumo"}, {hoja.Cell(luz - 1, 4).GetString(), hoja.Cell(luz - 1, 5).GetString()})
            Assert.Equal({1.0, 45.0}, {hoja.Cell(luz, 4).GetDouble(), hoja.Cell(luz, 5).GetDouble()})
            Assert.Equal(620.0, hoja.Cell(renglon("Costo Directo"), 6).GetDouble())
            Assert.Equal(665.0, hoja.Cell(renglon("Costo de Producción"), 6).GetDouble())
        End Using
    End Sub

    ' Trabajo (Simulador): la resina con control por capas (9) toma el costo de su capa (6) y el pigmento
    ' con factor de conversión 2 cuesta cantidad por costo por factor: Calcular 100 da 52.5 x 6 = 315 y
    ' 21 x 10 x 2 = 420.
    <Fact>
    Public Sub SimuladorCuestaLaCapaYElFactorDeConversion()
        AbreEmpresaDemo()
        SiembraEstructura()
        Sql("UPDATE admProductos SET CCONTROLEXISTENCIA = 9 WHERE CIDPRODUCTO = 9745")
        Sql("INSERT INTO admCapasProducto (CIDCAPA, CIDPRODUCTO, CIDALMACEN, CFECHA, CCOSTO, CEXISTENCIA, CTIPOCAPA) VALUES (9745, 9745, 1, '2020-01-02', 6, 10, 1)")
        Sql("INSERT INTO unidad_conversion (cidprodu01, codigop, nombrep, uenom, uanom, factconv, uidestruc, uidadmin) VALUES (9747, 'MP9747', 'PIGMENTO 9747', 'KG', 'GR', 2, 0, 0)")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmCos01
                NuevoConProducto(frm, "PT9744")
                frm.txtCantidad.Text = "100"
                frm.TsbCalcular.PerformClick()
                Assert.Equal(315.0, CDbl(Renglon(frm.dgvMateriaPrima, "MP9745").Cells(5).Value))
                Assert.Equal(420.0, CDbl(Renglon(frm.dgvMateriaPrima, "MP9747").Cells(5).Value))
            End Using
            Assert.Empty(avisos)
        Finally
            Sql("DELETE FROM admCapasProducto WHERE CIDCAPA = 9745; DELETE FROM unidad_conversion WHERE codigop = 'MP9747'")
            BorraEstructura()
        End Try
    End Sub

    ' Trabajo (Simulador): la luz del centro CC9744 queda en el proceso P9748 del inserto SE9748 (50 por
    ' hora), tras el P9744 del producto (100 por hora) sin costo: Calcular 100 da 2 horas a 45, 90 sobre
    ' los 620 directos, con la producción por hora del proceso que tiene el costo.
    <Fact>
    Public Sub SimuladorCuestaCadaProcesoConSuProduccionPorHora()
        AbreEmpresaDemo()
        Sql("DELETE FROM estruc_producto WHERE idprodu01 = 9748")
        SiembraEstructura()
        SiembraProducto(9748, "SE9748", "INSERTO 9748")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, comp_mt, unidad, cantidad, proceso, n_optimo, lineas, rh, peso_u, peso_c, rango) VALUES ('E9744', 'SE9748', 'SE9748', 9748, 9744, 2, '1', 1, 'P9748', 1, 0, 0, 1, 1, 0), ('0', 'E9748', 'SE9748', 9748, 9744, 1, '1', 1, 'P9748', 1, 0, 0, 1, 1, 0)")
        Sql("INSERT INTO moldes_maquina (idprodu01, cve_molde, cve_maq, nivel_maq, ciclo, p_hora) VALUES (9748, 9744, 'MAQ9744', 1, 30, 50)")
        Sql("UPDATE tbldetallecostostk SET idproceso = (SELECT id_pross FROM procesos WHERE clave = 'P9748'), idconcepto = (SELECT c.idconcepto FROM tblConcepGastosPrinovio c INNER JOIN procesos p ON c.idproceso = p.id_pross WHERE p.clave = 'P9748' AND c.codconcep = 'CC9744') WHERE idcosto IN (SELECT idcosto FROM tblcostosgraltk WHERE codcosto = 'LZ9744')")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos01
            NuevoConProducto(frm, "PT9744")
            frm.txtCantidad.Text = "100"
            frm.TsbCalcular.PerformClick()
            Assert.Equal(710.0, CDbl(frm.txtCostoProd.Text))
        End Using
        Sql("DELETE FROM estruc_producto WHERE idprodu01 = 9748; DELETE FROM admProductos WHERE CIDPRODUCTO = 9748")
        BorraEstructura()
        Assert.Empty(avisos)
    End Sub

    ' Trabajo (Simulador, Costo Real por rango, desde el menú): de 9744E01 (60.5) a 9748E01 (30.25), con
    ' sus entradas ("…->OP"), dos componentes más con estructura y en su plan las dos materias primas,
    ' Calcular deja un libro con una hoja por orden; en la de 9748E01 la resina es 0.5 x 30.25 + 5 % (15.88,
    ' a 2 decimales), cada materia con su último costo (4.25 y 10.4) y el total del factor abarca los dos
    ' renglones de materia prima. 9746E01, sin entradas, se detiene: sola con un corte anterior a su inicio,
    ' aun tras 9741E01 (un renglón en cada grid), no queda en pantalla ni se exporta, y en el rango no tiene hoja.
    ' En el árbol de 9741E01 la U. Medida de cada materia es el nombre de la unidad de su plan (no su id).
    <Fact>
    Public Sub SimuladorCalculaYExportaUnRangoDeOrdenes()
        AbreEmpresaDemo()
        Dim borra As Action = Sub()
                                  Sql("DELETE FROM admMovimientos WHERE CTEXTOEXTRA1 IN ('9744E01->OP', '9748E01->OP', '9741E01->OP'); DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9741, 9744, 9746, 9748); DELETE FROM planea_produccion WHERE orden IN (9741, 9744, 9746, 9748); DELETE FROM estruc_producto WHERE idprodu01 IN (9741, 9748, 9749); DELETE FROM admProductos WHERE CIDPRODUCTO IN (9741, 9748, 9749); DELETE FROM admCostosHistoricos WHERE CIDCOSTOH IN (9745, 9747); DELETE FROM admUnidadesMedidaPeso WHERE CIDUNIDAD IN (86300, 86301)")
                                  BorraEstructura()
                              End Sub
        borra()
        SiembraEstructura()
        SiembraProducto(9748, "SE9748", "INSERTO 9748")
        SiembraProducto(9749, "SE9749", "LINER 9749")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, comp_mt, unidad, cantidad, proceso, n_optimo, lineas, rh, peso_u, peso_c, rango) VALUES ('E9744', 'SE9748', 'SE9748', 9748, 0, 2, '1', 1, 'P9744', 1, 0, 0, 1, 1, 0), ('E9744', 'SE9749', 'SE9749', 9749, 0, 2, '1', 1, 'P9744', 1, 0, 0, 1, 1, 0), ('0', 'E9748', 'SE9748', 9748, 9744, 1, '1', 1, 'P9744', 1, 1, 1, 1, 1, 0), ('0', 'E9749', 'SE9749', 9749, 9744, 1, '1', 1, 'P9744', 1, 1, 1, 1, 1, 0)")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, producto, idprodu01, idprodu01b, seccion, unidad, sufijo, cantidad, proceso, salida_act, ent_prod, mrp, cidmovim01, serie, finicial, ffinal, cancel_vir, bcierrecos, molde) VALUES " &
            "(9744, 'E01', 'OP', '', '0', 'E9744', 'PT9744', 9744, 9744, 1, '1', 1, 60.5, 'P9744', 45.75, 45.75, 0, 0, '', '2030/01/02', '2030/01/04', 0, 0, '9744'), (9748, 'E01', 'OP', '', '0', 'E9744', 'PT9744', 9744, 9744, 1, '1', 1, 30.25, 'P9744', 20.5, 20.5, 0, 0, '', '2030/01/03', '2030/01/05', 0, 0, '9744'), (9746, 'E01', 'OP', '', '0', 'E9744', 'PT9744', 9744, 9744, 1, '1', 1, 10, 'P9744', 0, 0, 0, 0, '', '2030/01/03', '2030/01/05', 0, 0, '9744')")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CCANCELADO, CUNIDADESPENDIENTES) VALUES (9744, 2, 9744, 0, 60.5), (9746, 2, 9746, 0, 10), (9748, 2, 9748, 0, 30.25)")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CTEXTOEXTRA1) VALUES (9744, 9744, 32, 9744, 45.75, '9744E01->OP'), (9745, 9744, 32, 9748, 1, '9744E01->OP'), (9746, 9744, 32, 9749, 1, '9744E01->OP'), (9747, 9744, 32, 9744, 20.5, '9748E01->OP'), (9748, 9744, 32, 9748, 1, '9748E01->OP'), (9749, 9744, 32, 9749, 1, '9748E01->OP')")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, producto, idprodu01, seccion, unidad, sufijo, cantidad, proceso, salida_act, cancel_vir, bcierrecos) VALUES " &
            "(9744, 'E01', 'OP', '', 'E9744', 'MP9745', 'MP9745', 9745, 3, '1', 1, 30.25, 'P9744', 22.875, 0, 0), (9744, 'E01', 'OP', '', 'E9744', 'MP9747', 'MP9747', 9747, 3, '1', 1, 12.1, 'P9744', 9.15, 0, 0), " &
            "(9748, 'E01', 'OP', '', 'E9744', 'MP9745', 'MP9745', 9745, 3, '1', 1, 15.125, 'P9744', 10.25, 0, 0), (9748, 'E01', 'OP', '', 'E9744', 'MP9747', 'MP9747', 9747, 3, '1', 1, 6.05, 'P9744', 4.1, 0, 0)")
        Sql("INSERT INTO admCostosHistoricos (CIDCOSTOH, CIDPRODUCTO, CIDALMACEN, CFECHACOSTOH, CULTIMOCOSTOH) VALUES (9745, 9745, 0, '2020-01-02', 4.25), (9747, 9747, 0, '2020-01-02', 10.4)")
        SiembraProducto(9741, "PT9741", "PRODUCTO 9741")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, comp_mt, unidad, cantidad, proceso, n_optimo, lineas, rh, peso_u, peso_c, rango) VALUES ('0', 'E9741', 'PT9741', 9741, 9744, 1, '1', 1, 'P9744', 1, 1, 1, 1, 1, 0), ('E9741', 'MP9745', 'MP9745', 9745, 0, 3, '1', 0.25, 'P9744', 1, 0, 0, 0, 0, 0), ('E9741', 'EM9746', 'EM9746', 9746, 0, 6, '1', 1, 'P9744', 1, 0, 0, 0, 0, 0)")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, producto, idprodu01, idprodu01b, seccion, unidad, sufijo, cantidad, proceso, salida_act, ent_prod, mrp, cidmovim01, serie, finicial, ffinal, cancel_vir, bcierrecos, molde) VALUES (9741, 'E01', 'OP', '', '0', 'E9741', 'PT9741', 9741, 9741, 1, '1', 1, 12.5, 'P9744', 8.25, 8.25, 0, 0, '', '2030/01/02', '2030/01/04', 0, 0, '9744')")
        Sql("INSERT INTO admUnidadesMedidaPeso (CIDUNIDAD, CNOMBREUNIDAD, CABREVIATURA) VALUES (86300, 'KILO 86300', 'K86'), (86301, 'CAJA 86301', 'C86')")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, producto, idprodu01, seccion, unidad, sufijo, cantidad, proceso, salida_act, cancel_vir, bcierrecos) VALUES (9741, 'E01', 'OP', '', 'E9741', 'MP9745', 'MP9745', 9745, 3, '86300', 1, 3.125, 'P9744', 2.0625, 0, 0), (9741, 'E01', 'OP', '', 'E9741', 'EM9746', 'EM9746', 9746, 6, '86301', 1, 12.5, 'P9744', 8.25, 0, 0)")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CCANCELADO, CUNIDADESPENDIENTES) VALUES (9741, 2, 9741, 0, 12.5); INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CTEXTOEXTRA1) VALUES (9741, 9741, 32, 9741, 8.25, '9741E01->OP')")
        Dim avisos As New List(Of String)
        Dim antes As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx"))
        Dim renglones = Function(frm As FrmCos01) {frm.DgvComponentes.Rows.Count, frm.dgvMateriaPrima.Rows.Count, frm.dgvEmpaque.Rows.Count}
        EnLaOpcion(Of FrmCos01)("M60001", avisos, Sub(frm)
            frm.TabCostos.SelectedIndex = 1
            frm.CmbOrdPro.SelectedIndex = frm.CmbOrdPro.FindStringExact("9741E01")
            frm.dtpFechaCorte.Value = New Date(2030, 1, 10)
            frm.TsbCalcular.PerformClick()
            Assert.Equal({1, 1, 1}, renglones(frm))
            Assert.Equal({"KILO 86300", "CAJA 86301"}, {"MP9745", "EM9746"}.Select(Function(c) CStr(Renglon(frm.dtvPlanea, c).Cells(2).Value)).ToArray())
            frm.CmbOrdPro.SelectedIndex = frm.CmbOrdPro.FindStringExact("9746E01")
            frm.dtpFechaCorte.Value = New Date(2030, 1, 1)
            frm.TsbCalcular.PerformClick()
            Assert.Equal({0, 0, 0}, renglones(frm))
            frm.tsbExporta.PerformClick()
            frm.CmbOrdPro.SelectedIndex = frm.CmbOrdPro.FindStringExact("9744E01")
            frm.ChkRango.Checked = True
            frm.CmbOrd2.SelectedIndex = frm.CmbOrd2.FindStringExact("9748E01")
            frm.TsbCalcular.PerformClick()
        End Sub)
        borra()
        Assert.Equal({"La fecha de inicio de produccion es mayor a la fecha de corte", "No se ha cargado ningún producto para calcular", "No se han registrado movimientos de este componete--> PRODUCTO COSTEADO"}, avisos)
        Using xl As New ClosedXML.Excel.XLWorkbook(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Single(Function(f) Not antes.Contains(f)))
            Assert.Equal({"9748E01", "9744E01"}, xl.Worksheets.Select(Function(h) h.Name).ToArray())
            Dim hoja = xl.Worksheet("9748E01")
            Dim mp = {"MP9745", "MP9747"}.Select(Function(t) hoja.CellsUsed().First(Function(c) Not c.HasFormula AndAlso c.GetString() = t).Address.RowNumber).ToArray()
            Assert.Equal({"15.88", "0.00"}, {hoja.Cell(mp(0), 3).GetString(), hoja.Cell(mp(0), 3).Style.NumberFormat.Format})
            Assert.Equal({4.25, 10.4}, {hoja.Cell(mp(0), 5).GetDouble(), hoja.Cell(mp(1), 5).GetDouble()})
            Assert.Equal("SUM(C" & mp.Min() & ":C" & mp.Max() & ")", hoja.Cell(mp.Max() + 1, 3).FormulaA1)
        End Using
    End Sub

    ' Trabajo (Simulador, Hoj. Indirecto): sin procesos la condición no elige ninguno (antes la hoja
    ' terminaba el programa); tras Calcular 100 elige el proceso P9744 y FrmCos06 arma un solo grupo
    ' para el centro de dos procesos, con el producto, su cantidad y la luz: 1 hora, 45.
    <Fact>
    Public Sub HojaDeIndirectosArmaUnGrupoPorCentro()
        AbreEmpresaDemo()
        SiembraEstructura()
        Using nuevo As New FrmCos01
            Assert.Equal("1=0", nuevo.trataCad())
        End Using
        Dim avisos As New List(Of String)
        Dim sim As FrmCos01 = Global.COMERCIAL.My.MyProject.Forms.FrmCos01
        Using t As Timer = CierraAvisos(avisos)
            sim.Show()
            sim.txtCodigoP.Text = "PT9744"
            sim.txtCodigoP.Focus()
            sim.txtCantidad.Focus()
            sim.txtCantidad.Text = "100"
            sim.TsbCalcular.PerformClick()
            Assert.Equal("procesos.clave='P9744'", sim.trataCad())
            Using frm As New FrmCos06
                frm.Show()
                Dim controles As New List(Of Control)
                Dim junta As Action(Of Control) = Nothing
                junta = Sub(c As Control)
                            controles.Add(c)
                            For Each h As Control In c.Controls : junta(h) : Next
                        End Sub
                junta(frm)
                Dim grupo As Label = controles.OfType(Of Label).Single(Function(l) l.Text = "CC9744 CENTRO 9744")
                Dim grid As DataGridView = grupo.Parent.Parent.Controls.OfType(Of DataGridView).Single()
                Dim luz As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "LZ9744")
                Assert.Equal({1.0, 45.0}, {CDbl(luz.Cells(4).Value), CDbl(luz.Cells(5).Value)})
                ' La flecha de cada grupo pliega el suyo: la del grupo 10, la del primero de
                ' administración (11) y luego la del primero de indirectos (1).
                For Each nombre As String In {"Pic10", "Pic11", "pic1"}
                    Dim flecha As PictureBox = CType(Campo(frm, nombre), PictureBox)
                    Llama(frm, "pic1_Click", flecha, EventArgs.Empty)
                    Assert.Equal(flecha.Parent.Height, flecha.Parent.Parent.Height)
                Next
            End Using
            sim.Close()
        End Using
        Assert.Empty(avisos)
        BorraEstructura()
    End Sub

    Private Shared Sub BorraOrdenesProrrateo()
        For Each folio As DataRow In Sql("SELECT DISTINCT folio FROM tblprorrateoop WHERE ordprod IN ('9770D01->OP', '9771E01->OP')").Rows
            BorraProrrateo(CInt(folio(0)))
        Next
        Sql("DELETE FROM tblmovcostos WHERE idmovim IN (9770, 9771)")
        Sql("DELETE FROM planea_produccion WHERE orden IN (9770, 9771)")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9770, 9771)")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO IN (9770, 9771)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9770, 9771)")
    End Sub

    ' Trabajo (FrmCos08): Agregar O.P. lista las órdenes 9770D01 y 9771E01 (folio con la letra D o E de la
    ' empresa), cuyas entradas (folios 41 y 42) son de 24.5 piezas a 20 y 60 a 12.5; con las dos pasadas a mano
    ' (Selección libre) y con el rango de folios (la lista Hasta empieza en la orden Desde), Aceptar reparte 620
    ' por costo total (490 y 750): 245 y 375. Guardar del flete SV9771 deja el costo de cada entrada en 30 y 18.75 y
    ' anota en la bitácora del prorrateo el costo anterior (20 y 12.5). Consultar el folio y Eliminarlo
    ' con la contraseña devuelve cada entrada a 20 y 12.5 y quita sus renglones.
    <Fact>
    Public Sub ProrrateoReparteElImporteEntreLasOrdenesDelRango()
        AbreEmpresaDemo()
        BorraOrdenesProrrateo()
        SiembraProducto(9770, "PT9770", "PRODUCTO PRORRATEADO")
        SiembraProducto(9771, "SV9771", "FLETE 9771")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, orden, folio, seriedoc, tipodoc, seccion, ent_prod, bcierrecos) VALUES ('0', 'O9770', 9770, 9770, 'D01', '', 'OP', 1, 24.5, 0), ('0', 'O9771', 9770, 9771, 'E01', '', 'OP', 1, 60, 0)")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CESTADOCONTABLE, CIMPRESO) VALUES (9770, 32, 41, 1, 1), (9771, 32, 42, 1, 1)")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CCOSTOCAPTURADO, CTEXTOEXTRA1) VALUES (9770, 9770, 32, 9770, 24.5, 20, '9770D01->OP'), (9771, 9771, 32, 9770, 60, 12.5, '9771E01->OP')")
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim clave As String = Sql("SELECT descrip FROM tblconfiguraciontk WHERE ident=79 AND ctipodoc=102")(0)(0).ToString
        Sql("UPDATE tblconfiguraciontk SET descrip = 'CLAVE9770' WHERE ident=79 AND ctipodoc=102")
        Dim folio As Integer
        Dim avisos As New List(Of String)
        EnLaOpcion(Of FrmCos08)("M60002", avisos, Sub(frm)
            frm.TxtCodigo.Text = "SV9771"
            frm.txtCodConcep.Text = "3"
            frm.txtCodAlm.Text = "1"
            frm.txtImporte.Text = "620"
            frm.tsbAgregar.PerformClick()
            frm.rdbLibre.PerformClick()
            Assert.True(frm.dgvFuente.Enabled)
            For Each elegida As String In {"9771E01->OP", "9770D01->OP"}
                frm.dgvFuente.CurrentCell = frm.dgvFuente.Rows.Cast(Of DataGridViewRow).First(Function(f) CStr(f.Cells(0).Value) = elegida).Cells(0)
                frm.btnAgregaUno.PerformClick()
            Next
            frm.tsbAceptarMovEnl.PerformClick()
            Assert.Equal({245.0, 375.0}, frm.dgvProrrateo.Rows.Cast(Of DataGridViewRow).OrderBy(Function(f) CStr(f.Cells(0).Value)).Select(Function(f) CDbl(f.Cells(4).Value)).ToArray())
            frm.rdbFolio.Checked = True
            frm.cmbFolioInicio.SelectedItem = "9771E01->OP"
            Assert.Equal(-1, frm.cmbFolioFin.FindStringExact("9770D01->OP"))
            frm.cmbFolioInicio.SelectedItem = "9770D01->OP"
            frm.cmbFolioFin.SelectedIndex = frm.cmbFolioFin.FindStringExact("9771E01->OP")
            frm.tsbAceptarMovEnl.PerformClick()
            Dim filas = frm.dgvProrrateo.Rows.Cast(Of DataGridViewRow).OrderBy(Function(f) CStr(f.Cells(0).Value)).ToList()
            Assert.Equal({"9770D01->OP", "9771E01->OP"}, filas.Select(Function(f) CStr(f.Cells(0).Value)).ToArray())
            Assert.Equal({24.5, 60.0}, filas.Select(Function(f) CDbl(f.Cells(2).Value)).ToArray())
            Assert.Equal({245.0, 375.0}, filas.Select(Function(f) CDbl(f.Cells(4).Value)).ToArray())
            frm.tsbGuardar.PerformClick()
            Assert.Equal({30D, 18.75D}, Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO IN (9770, 9771) ORDER BY CIDMOVIMIENTO").AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
            Assert.Equal({20D, 12.5D}, Sql("SELECT costoant FROM tblprorrateoop WHERE ordprod IN ('9770D01->OP', '9771E01->OP') ORDER BY ordprod").AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
            folio = CInt(Sql("SELECT DISTINCT folio FROM tblprorrateoop WHERE ordprod = '9770D01->OP'")(0)(0))
            frm.tsbConsultar.PerformClick()
            Using EligeEnBusqueda(CStr(folio), avisos)
                frm.btnProd.PerformClick()
            End Using
            Using ContestaSi(avisos)
                frm.tsbEliminar.PerformClick()
            End Using
            frm.txtClave.Text = "CLAVE9770"
            frm.btnPwdAceptar.PerformClick()
            Assert.False(frm.pnlPwd.Visible)
        End Sub)
        Sql("UPDATE tblconfiguraciontk SET descrip = @p0 WHERE ident=79 AND ctipodoc=102", clave)
        Assert.Equal({"La operación se realizó de forma satisfactoria", "¿Desea eliminar el prorrateo? si selecciona sí, se verán afectados los costos actuales de la orden de producción y tendrá que aplicar un recosteo.", "La transacción se realizó de forma exitosa"}, avisos)
        Assert.Equal({20D, 12.5D}, Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO IN (9770, 9771) ORDER BY CIDMOVIMIENTO").AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
        Assert.Equal(0, Sql("SELECT 1 FROM tblmovcostos WHERE idmovim IN (9770, 9771)").Rows.Count)
        Assert.Equal(0, Sql("SELECT 1 FROM tblprorrateoop WHERE folio = @p0", folio).Rows.Count)
        Assert.Equal(1, Sql("SELECT 1 FROM tblbitacora WHERE folio = @p0 AND operacion = 'ELIMINADO' AND modulo = 'Prorrateo de gastos'", folio).Rows.Count)
        Sql("DELETE FROM tblbitacora WHERE folio = @p0 AND modulo = 'Prorrateo de gastos'", folio)
        BorraOrdenesProrrateo()
    End Sub

    ' Folio 9740 de distribución: un servicio (9742) repartido a la orden OP9740 del producto 9740,
    ' cuya entrada (movimiento 9740, documento 9740) costó 1500 capturado.
    Private Shared Sub SiembraDistribucion(estadoContable As Integer)
        BorraDistribucion()
        SiembraProducto(9740, "PT9740", "PRODUCTO DISTRIBUIDO")
        SiembraProducto(9742, "SV9742", "SERVICIO LUZ")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CESTADOCONTABLE, CIMPRESO) VALUES (9740, 32, 9740, @p0, 1)", estadoContable)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CCOSTOCAPTURADO, CTEXTOEXTRA1) VALUES (9740, 9740, 32, 9740, 10, 1500, 'OP9740')")
        Sql("INSERT INTO tblmovcostos (ordprod, costo, idprodu01, iddocto, cantidad, idmovim, concepto, tipo) VALUES ('OP9740', 300, 9742, 9740, 10, 9740, '99', 'SV')")
        Dim idMovCosto As Object = Sql("SELECT MAX(idmovcosto) FROM tblmovcostos WHERE ordprod = 'OP9740'")(0)(0)
        Sql("INSERT INTO tblDistribucion (folio, fecha, Ordenpro, idprodu01, idservic, cantidad, costouni, costoord, factor, resultad, composic, distribu, idmovcosto) VALUES (9740, @p0, 'OP9740', 9740, 9742, 10, 150, 1500, 2, 3, 1, 300, @p1)", New Date(2030, 1, 15), idMovCosto)
    End Sub

    Private Shared Sub BorraDistribucion()
        Sql("DELETE FROM tblmovcostos WHERE ordprod = 'OP9740'")
        Sql("DELETE FROM tblDistribucion WHERE folio = 9740")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = 9740")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO = 9740")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9740, 9742)")
    End Sub

    ' Trabajo (FrmCos11): ver el folio 9740 y eliminarlo; la entrada vuelve a su costo sin la
    ' distribución (1500 - 300) y se borran la distribución y su movimiento de costo 99.
    <Fact>
    Public Sub FolioDeDistribucionSeVeYSeRevierte()
        AbreEmpresaDemo()
        SiembraDistribucion(1)
        Dim avisos As New List(Of String)
        Using t As Timer = ContestaSi(avisos), t2 As Timer = CierraAvisos(avisos), frm As New FrmCos11
            frm.Show()
            frm.txtFolio.Text = "9740"
            Llama(frm, "llenar_Prorrateo")
            Dim grid As DataGridView = frm.dgvProrrateo
            Assert.Equal(3, grid.Rows.Count)
            Assert.Equal("SV9742", grid.Rows(0).Cells(0).Value)
            Assert.Equal("OP9740", grid.Rows(1).Cells(0).Value)
            Assert.Equal("PT9740", grid.Rows(1).Cells(1).Value)
            Assert.Equal(300D, CDec(grid.Rows(1).Cells(9).Value))
            frm.tsbGuardar.PerformClick()
            Assert.Equal(0, grid.Rows.Count)
        End Using
        Assert.Equal(2, avisos.Count)
        Assert.Equal("La transación se realizo de forma exitosa", avisos(1))
        Assert.Equal(1200.0, CDbl(Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO = 9740")(0)(0)))
        Assert.Equal(0, Sql("SELECT 1 FROM tblDistribucion WHERE folio = 9740").Rows.Count)
        Assert.Equal(0, Sql("SELECT 1 FROM tblmovcostos WHERE ordprod = 'OP9740'").Rows.Count)
        BorraDistribucion()
    End Sub

    ' Regla (FrmCos11): la orden OP9740 tiene dos entradas del producto (1500 y 800, la segunda en
    ' un documento sin imprimir); al eliminar el folio cada una pierde los 300 distribuidos (1200 y
    ' 500) y el documento sin imprimir sigue sin imprimir.
    <Fact>
    Public Sub FolioConDosEntradasRevierteCadaUna()
        AbreEmpresaDemo()
        SiembraDistribucion(1)
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = 9741")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO = 9741")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CESTADOCONTABLE, CIMPRESO) VALUES (9741, 32, 9741, 1, 0)")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CCOSTOCAPTURADO, CTEXTOEXTRA1) VALUES (9741, 9741, 32, 9740, 4, 800, 'OP9740')")
        Dim avisos As New List(Of String)
        Using t As Timer = ContestaSi(avisos), t2 As Timer = CierraAvisos(avisos), frm As New FrmCos11
            frm.Show()
            frm.txtFolio.Text = "9740"
            Llama(frm, "llenar_Prorrateo")
            frm.tsbGuardar.PerformClick()
        End Using
        Assert.Equal("La transación se realizo de forma exitosa", avisos.Last())
        Assert.Equal({1200D, 500D}, Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO IN (9740, 9741) ORDER BY CIDMOVIMIENTO").AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
        Assert.Equal({1, 0}, Sql("SELECT CIMPRESO FROM admDocumentos WHERE CIDDOCUMENTO IN (9740, 9741) ORDER BY CIDDOCUMENTO").AsEnumerable().Select(Function(r) CInt(r(0))).ToArray())
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = 9741")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO = 9741")
        BorraDistribucion()
    End Sub

    ' Regla: si la entrada de la orden ya está contabilizada, el folio no se revierte.
    <Fact>
    Public Sub FolioContabilizadoNoSeRevierte()
        AbreEmpresaDemo()
        SiembraDistribucion(2)
        Dim avisos As New List(Of String)
        Using t As Timer = ContestaSi(avisos), t2 As Timer = CierraAvisos(avisos), frm As New FrmCos11
            frm.Show()
            frm.txtFolio.Text = "9740"
            Llama(frm, "llenar_Prorrateo")
            frm.tsbGuardar.PerformClick()
        End Using
        Assert.StartsWith("Los siguientes Folios de documentos de entrada ya se encuentran contabilizados", avisos.Last())
        Assert.Equal(1500.0, CDbl(Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO = 9740")(0)(0)))
        Assert.Equal(1, Sql("SELECT 1 FROM tblDistribucion WHERE folio = 9740").Rows.Count)
        BorraDistribucion()
    End Sub

    ' Elige en un combo ligado el renglón cuya columna vale el texto dado.
    Private Shared Sub Elige(cmb As ComboBox, columna As String, valor As String)
        For i As Integer = 0 To cmb.Items.Count - 1
            If CType(cmb.Items(i), DataRowView)(columna).ToString.Trim = valor Then cmb.SelectedIndex = i : Exit Sub
        Next
        Throw New Exception("No está " & valor & " en " & cmb.Name)
    End Sub

    ' Regla (frmRptCopper, Generar): órdenes, procesos y productos sembrados (claves 9743/9744)
    ' llenan los combos; un rango de procesos sin órdenes avisa que no hay resultado.
    <Fact>
    Public Sub CierrePorRecosteoSinResultadoAvisa()
        AbreEmpresaDemo()
        SiembraProducto(9743, "PT9743", "CABLE COBRE")
        Sql("DELETE FROM planea_produccion WHERE orden = 9743")
        Sql("DELETE FROM procesos WHERE id_pross IN (9743, 9744)")
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9743, 'P9743', 'TREFILADO 9743'), (9744, 'P9744', 'CABLEADO 9744')")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, orden, folio, tipodoc, proceso, maquina, producir, cnombrep01) VALUES ('0', 'O9743', 9743, 9743, 'A', 'OP', 'P9743', 'MAQ-9743', 25, 'CABLE COBRE')")
        Dim ident As String = Sql("SELECT ident FROM planea_produccion WHERE orden = 9743")(0)(0).ToString
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New frmRptCopper
            frm.Show()
            Dim limite As Date = Now.AddSeconds(20)
            Do While frm.cmbProdIni.DataSource Is Nothing AndAlso Now < limite
                Application.DoEvents()
            Loop
            Elige(frm.cmbOpInicio, "ident", ident)
            Elige(frm.cmbOpFin, "ident", ident)
            Elige(frm.cmbProcesoIni, "id_pross", "9744")
            Elige(frm.cmbProcesoFin, "id_pross", "9744")
            Elige(frm.cmbProdIni, "cidprodu01", "9743")
            Elige(frm.cmbProdFin, "cidprodu01", "9743")
            frm.tsbNuevo.PerformClick()
            Assert.Equal("La combinacion de los filtros no arrojo ningún resultado", frm.LblInfo.Text)
        End Using
        Assert.Empty(avisos)
        Sql("DELETE FROM planea_produccion WHERE orden = 9743")
        Sql("DELETE FROM procesos WHERE id_pross IN (9743, 9744)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = 9743")
    End Sub

    ' Trabajo (FrmCos14): F3 del gasto G9760 trae su asignación guardada (centro CC9760 al 100%);
    ' Eliminar borra todas las asignaciones del gasto.
    <Fact>
    Public Sub AsignacionDeGastoSeConsultaYSeElimina()
        AbreEmpresaDemo()
        BorraAsignacion()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9760, 'C9760', 'PROCESO 9760')")
        Sql("INSERT INTO tblgextras (codgtoext, nomgtoext, tipogasto, tipo) VALUES ('G9760', 'LUZ 9760', 'GIF', 'F')")
        Sql("INSERT INTO tblConcepGastosPrinovio (codconcep, nomconcep, idproceso, tipo, tipogasto, estado) VALUES ('CC9760', 'CENTRO 9760', 9760, 1, 0, 0)")
        Sql("INSERT INTO tblAsignaGto (idcentro, idgasto, porcentaje) SELECT c.idconcepto, g.idgtoext, 100 FROM tblConcepGastosPrinovio c, tblgextras g WHERE c.codconcep = 'CC9760' AND g.codgtoext = 'G9760'")
        Dim avisos As New List(Of String)
        Using t As Timer = EligeEnBusqueda("G9760", avisos), t2 As Timer = ContestaSi(avisos), t3 As Timer = CierraAvisos(avisos), frm As New FrmCos14
            frm.Show()
            frm.bttnCodigo.PerformClick()
            Assert.Equal("LUZ 9760", frm.txtNombreP.Text.Trim)
            Dim fila As DataGridViewRow = frm.DgvGastos.Rows(0)
            Assert.Equal("CC9760", fila.Cells(0).Value)
            Assert.Equal("PROCESO 9760", fila.Cells(2).Value)
            Assert.Equal(100.0, CDbl(fila.Cells(3).Value))
            Assert.Equal(100.0, CDbl(frm.txtTotal.Text))
            frm.tstGrafico.PerformClick()
            Assert.Equal("", frm.txtCodigoP.Text)
        End Using
        Assert.Equal({"Deseas eliminar la asignación del gasto con sus centros de costos"}, avisos)
        Assert.Equal(0, Sql("SELECT 1 FROM tblAsignaGto a INNER JOIN tblgextras g ON a.idgasto = g.idgtoext WHERE g.codgtoext = 'G9760'").Rows.Count)
        BorraAsignacion()
    End Sub

    Private Shared Sub BorraAsignacion()
        Sql("DELETE FROM tblAsignaGto WHERE idgasto IN (SELECT idgtoext FROM tblgextras WHERE codgtoext IN ('G9760', 'G9761'))")
        Sql("DELETE FROM tblConcepGastosPrinovio WHERE codconcep IN ('CC9760', 'CC9761')")
        Sql("DELETE FROM tblgextras WHERE codgtoext IN ('G9760', 'G9761')")
        Sql("DELETE FROM procesos WHERE id_pross IN (9760, 9761, 9762)")
    End Sub

    ' Trabajo (FrmCos14): F3 del gasto G9761, F3 del centro CC9761 en el grid (renglón del centro y
    ' de sus dos procesos), porcentajes y Guardar. Con 60 % el reparto se rechaza; Supr quita el proceso
    ' del 30 % y el total sigue en los 60 del centro; con 100 % y el otro proceso a 100 queda su renglón
    ' en tblAsignaGto, y la pantalla lo vuelve a leer con un total de 100.
    <Fact>
    Public Sub AsignacionDeGastoSeGuarda()
        AbreEmpresaDemo()
        BorraAsignacion()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9761, 'C9761', 'PROCESO 9761'), (9762, 'C9762', 'PROCESO 9762')")
        Sql("INSERT INTO tblgextras (codgtoext, nomgtoext, tipogasto, tipo) VALUES ('G9761', 'RENTA 9761', 'GIF', 'F')")
        Sql("INSERT INTO tblConcepGastosPrinovio (codconcep, nomconcep, idproceso, tipo, tipogasto, estado) VALUES ('CC9761', 'CENTRO 9761', 9761, 1, 0, 0), ('CC9761', 'CENTRO 9761', 9762, 1, 0, 0)")
        Dim avisos As New List(Of String)
        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos14
            frm.Show()
            Using b As Timer = EligeEnBusqueda("G9761", avisos)
                frm.bttnCodigo.PerformClick()
            End Using
            Dim grid As DataGridView = frm.DgvGastos
            grid.CurrentCell = grid.Item(0, 0)
            Using b As Timer = EligeEnBusqueda("CC9761", avisos)
                Llama(frm, "btnGrid_Click", frm.btnGrid, EventArgs.Empty)
            End Using
            Assert.Equal({"PROCESO 9761", "PROCESO 9762"}, {1, 2}.Select(Function(f) Trim(CStr(grid.Item(0, f).Value)).TrimStart("»"c, " "c)).OrderBy(Function(n) n).ToArray())
            For Each fila_valor In {({0, "60"}), ({1, "70"}), ({2, "30"})}
                grid.CurrentCell = grid.Item(3, CInt(fila_valor(0)))
                grid.CurrentCell.Value = fila_valor(1)
                Llama(frm, "DgvGastos_CellEndEdit", grid, New DataGridViewCellEventArgs(3, CInt(fila_valor(0))))
            Next
            Assert.Equal("100", frm.txtTotalCc.Text)
            frm.tstAnalizar.PerformClick()
            grid.CurrentCell = grid.Item(1, 2)
            Using s As Timer = ContestaSi(avisos)
                Llama(frm, "DgvGastos_KeyUp", grid, New KeyEventArgs(Keys.Delete))
            End Using
            Assert.Equal(60.0, CDbl(frm.txtTotal.Text))
            For Each fila As Integer In {0, 1}
                grid.CurrentCell = grid.Item(3, fila)
                grid.CurrentCell.Value = "100"
                Llama(frm, "DgvGastos_CellEndEdit", grid, New DataGridViewCellEventArgs(3, fila))
            Next
            frm.tstAnalizar.PerformClick()
            Assert.Equal("CC9761", grid.Item(0, 0).Value)
            Assert.Equal(100.0, CDbl(frm.txtTotal.Text))
        End Using
        Assert.Equal({"La distribución del porcentaje de los centros de costos debe de ser 100%", "¿Deseas eliminar el registro seleccionado?", "La transacción se realizo de forma correcta"}, avisos)
        Dim dt As DataTable = Sql("SELECT a.porcentaje FROM tblAsignaGto a INNER JOIN tblgextras g ON a.idgasto = g.idgtoext INNER JOIN tblConcepGastosPrinovio c ON a.idcentro = c.idconcepto WHERE g.codgtoext = 'G9761' AND c.codconcep = 'CC9761'")
        Assert.Equal({100D}, dt.AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
        BorraAsignacion()
    End Sub

    ' Trabajo (FrmCos12): la captura de costos iniciales lista MP9750 bajo su valor de clasificación
    ' 9751 (Sec. 1) y PT86210 bajo el 86201 (Sec. 2, antes por código); Aceptar guarda 4 y 3 como costos
    ' de marzo de 2030. Cálculo promedia la existencia inicial de MP9750 (10 a 4) con la compra del mes
    ' (30 a 8): 280 / 40 = 7; después, PT86210 toma lo que su orden 86211 sacó de MP9750 (10 a 7) sobre
    ' lo que entró (5): 70 / 5 = 14, en tblcostoclasif.costoper3, aunque los productos estén también en 2029.
    <Fact>
    Public Sub CostoMensualPorClasificacionPromediaCompras()
        AbreEmpresaDemo()
        BorraCostoClasif()
        SiembraProducto(9750, "MP9750", "MATERIA CLASIFICADA")
        Sql("UPDATE admProductos SET CIDVALORCLASIFICACION4 = 9751 WHERE CIDPRODUCTO = 9750")
        Sql("INSERT INTO admClasificacionesValores (CIDVALORCLASIFICACION, CIDCLASIFICACION, CCODIGOVALORCLASIFICACION, CVALORCLASIFICACION) VALUES (9751, 28, 'CL9751', 'CLASIF 9751')")
        Sql("UPDATE tblconfiguraciontk SET valor=3, descrip='nivel' WHERE ident=71 AND ctipodoc=102")
        Sql("UPDATE tblconfiguraciontk SET valor=99, descrip='1-9751-2_2-86201-2_' WHERE ident=72 AND ctipodoc=102")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CPRECIOCAPTURADO, CAFECTAEXISTENCIA, CAFECTADOINVENTARIO, CFECHA) VALUES (9750, 9750, 34, 9750, 10, 5, 1, 1, @p0), (9751, 9751, 19, 9750, 30, 8, 1, 1, @p1)", New Date(2030, 2, 15), New Date(2030, 3, 10))
        SiembraProducto(86210, "PT86210", "TERMINADO 86B")
        Sql("UPDATE admProductos SET CIDVALORCLASIFICACION4 = 86201 WHERE CIDPRODUCTO = 86210")
        Sql("INSERT INTO admClasificacionesValores (CIDVALORCLASIFICACION, CIDCLASIFICACION, CCODIGOVALORCLASIFICACION, CVALORCLASIFICACION) VALUES (86201, 28, 'CL86201', 'TERMINADOS 86B')")
        Sql("INSERT INTO estruc_producto (padre, codigo, idprodu01) VALUES ('0', 'PT86210', 86210), ('PT86210', 'MP9750', 9750)")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, ent_prod, salida_act) VALUES (86211, '', 'OP', '', '0', 'PT86210', 86210, 5, 0), (86211, '', 'OP', '', 'PT86210', 'MP9750', 9750, 0, 10)")
        Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', 86211, '', '20/03/2030', 'OP')")
        Dim avisos As New List(Of String)
        Dim cultura As Globalization.CultureInfo = Globalization.CultureInfo.DefaultThreadCurrentCulture
        ' El cálculo corre en el BackgroundWorker: su hilo también lleva la cultura del programa.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            EnCulturaMx(Sub()
                            Using t As Timer = CierraAvisos(avisos), frm As New FrmCos12
                                frm.Show()
                                Assert.Equal("CL9751", frm.dgvValorClasif.Item(1, 1).Value)
                                frm.nudAnio.Value = 2030
                                frm.cmbMes.SelectedIndex = 2
                                Assert.Equal("PT86210", frm.dgvMp.Item(1, 1).Value)
                                frm.dgvMp.Item(2, 1).Value = "3"
                                Assert.Equal("MP9750", frm.dgvMp.Item(1, 3).Value)
                                frm.dgvMp.Item(2, 3).Value = "4"
                                frm.tsbAceptarSerieDev.PerformClick()
                                Assert.Equal("Costos iniciales guardados", frm.LblInfo.Text)
                                ' Como los deja Dist. de Gastos de enero (generaPeriodo): los productos también en 2029, sin costo.
                                Sql("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod) SELECT idproducto, idvalorcla, 2029 FROM tblcostoclasif WHERE idproducto IN (9750, 86210)")
                                frm.ToolStripButton1.PerformClick()
                                Espera(Function() frm.tsMenu.Enabled AndAlso Not frm.bgwProgress.IsBusy)
                                Assert.Equal("El cálculo del costo del mes terminó", frm.LblInfo.Text)
                            End Using
                        End Sub)
        Finally
            Globalization.CultureInfo.DefaultThreadCurrentCulture = cultura
        End Try
        Assert.Empty(avisos)
        Assert.Equal({7D, 14D}, Sql("SELECT costoper3 FROM tblcostoclasif WHERE idproducto IN (9750, 86210) AND anioperiod = 2030 ORDER BY idproducto").Rows.Cast(Of DataRow).Select(Function(f) CDec(f(0))).ToArray())
        BorraCostoClasif()
    End Sub

    ' Trabajo (FrmCos12): con costos ya capturados (un renglón de otro producto), la captura de
    ' productos nuevos lista MP9750 bajo CL9751 con su id (9750) en la columna 0, no su código;
    ' Aceptar guarda su costo 4 de marzo de 2030 con ese id.
    <Fact>
    Public Sub CapturaDeProductosNuevosGuardaElCostoConSuId()
        AbreEmpresaDemo()
        BorraCostoClasif()
        SiembraProducto(9750, "MP9750", "MATERIA CLASIFICADA")
        Sql("UPDATE admProductos SET CIDVALORCLASIFICACION4 = 9751 WHERE CIDPRODUCTO = 9750")
        Sql("INSERT INTO admClasificacionesValores (CIDVALORCLASIFICACION, CIDCLASIFICACION, CCODIGOVALORCLASIFICACION, CVALORCLASIFICACION) VALUES (9751, 28, 'CL9751', 'CLASIF 9751')")
        Sql("UPDATE tblconfiguraciontk SET valor=3, descrip='nivel' WHERE ident=71 AND ctipodoc=102")
        Sql("UPDATE tblconfiguraciontk SET valor=99, descrip='MP-9751-2_' WHERE ident=72 AND ctipodoc=102")
        Sql("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod) VALUES (9749, 9751, 2029)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                            Using t As Timer = CierraAvisos(avisos), frm As New FrmCos12
                                frm.Show()
                                frm.nudAnio.Value = 2030
                                frm.cmbMes.SelectedIndex = 2
                                Assert.Equal("MP9750", frm.dgvMp.Item(1, 1).Value)
                                Assert.Equal("9750", frm.dgvMp.Item(0, 1).Value)
                                frm.dgvMp.Item(2, 1).Value = "4"
                                frm.tsbAceptarSerieDev.PerformClick()
                                Assert.Equal("Costos iniciales guardados", frm.LblInfo.Text)
                            End Using
                        End Sub)
            Assert.Empty(avisos)
            Assert.Equal({4D}, Sql("SELECT costoper3 FROM tblcostoclasif WHERE idproducto = 9750 AND idvalorcla = 9751 AND anioperiod = 2030").Rows.Cast(Of DataRow).Select(Function(f) CDec(f(0))).ToArray())
        Finally
            Sql("DELETE FROM tblcostoclasif WHERE idproducto = 9749")
            BorraCostoClasif()
        End Try
    End Sub

    ' Trabajo (FrmCos12, Dist. de Gastos): el servicio 9752 con factor lista su código y su id en
    ' las columnas que Aceptar lee; sin cantidad a prorratear, Aceptar la pide.
    <Fact>
    Public Sub DistribucionDeGastosListaElServicioYPideSuCantidad()
        AbreEmpresaDemo()
        BorraCostoClasif()
        Sql("DELETE FROM tblfactorServ WHERE idservicio = 9752")
        SiembraProducto(9752, "SV9752", "SERVICIO 9752")
        Sql("INSERT INTO tblfactorServ (idservicio, idprodu01, factor) VALUES (9752, 9750, 1)")
        Sql("UPDATE tblconfiguraciontk SET valor=3, descrip='nivel' WHERE ident=71 AND ctipodoc=102")
        Sql("UPDATE tblconfiguraciontk SET valor=99, descrip='MP-9751-2_' WHERE ident=72 AND ctipodoc=102")
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos12
                            frm.Show()
                            frm.tsbGenerar.PerformClick()
                            Dim fila As DataGridViewRow = frm.dgvServicios.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "SV9752")
                            Assert.Equal("9752", CStr(fila.Cells(3).Value))
                            frm.ToolStripButton2.PerformClick()
                        End Using
                    End Sub)
        Assert.Contains("Favor de introducir la cantida a prorratear al servicio:SERVICIO 9752", avisos)
        Sql("DELETE FROM tblfactorServ WHERE idservicio = 9752")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = 9752")
        BorraCostoClasif()
    End Sub

    ' Trabajo (FrmCos12, Dist. de Gastos): con la clasificación CL9751 marcada, Aceptar reparte los
    ' 500 del servicio SV9755 por factores 2 y 3 (0.4 y 0.6: 200 y 300) y los 100 del SV9756 por
    ' factores 1 y 1 (50 y 50); cada renglón queda en tblDistribucion con su servicio y el costo
    ' unitario de su orden (100 / 10 y 50 / 5: 10), aunque los productos estén también en 2029.
    ' Cancelar cierra el panel y devuelve el menú.
    <Fact>
    Public Sub DistribucionDeGastosRepartePorFactorYGuarda()
        AbreEmpresaDemo()
        BorraDistribucionPorFactor()
        SiembraProducto(9753, "PT9753", "TERMINADO 9753")
        SiembraProducto(9754, "MP9754", "MATERIA 9754")
        SiembraProducto(9755, "SV9755", "SERVICIO 9755")
        SiembraProducto(9756, "SV9756", "SERVICIO 9756")
        SiembraProducto(9757, "PT9757", "TERMINADO 9757")
        SiembraProducto(9758, "MP9758", "MATERIA 9758")
        Sql("INSERT INTO admClasificacionesValores (CIDVALORCLASIFICACION, CIDCLASIFICACION, CCODIGOVALORCLASIFICACION, CVALORCLASIFICACION) VALUES (9751, 28, 'CL9751', 'CLASIF 9751')")
        Sql("UPDATE tblconfiguraciontk SET valor=3, descrip='nivel' WHERE ident=71 AND ctipodoc=102")
        Sql("UPDATE tblconfiguraciontk SET valor=99, descrip='MP-9751-2_' WHERE ident=72 AND ctipodoc=102")
        Sql("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod, costoper3) VALUES (9753, 9751, 2030, 0), (9757, 9751, 2030, 0), (9754, 0, 2030, 5), (9758, 0, 2030, 5)")
        ' Como los deja Dist. de Gastos de enero (generaPeriodo): los productos también en 2029, sin costo.
        Sql("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod) SELECT idproducto, idvalorcla, 2029 FROM tblcostoclasif WHERE idproducto BETWEEN 9753 AND 9758")
        Sql("INSERT INTO estruc_producto (padre, codigo, idprodu01) VALUES ('0', 'PT9753', 9753), ('PT9753', 'MP9754', 9754), ('0', 'PT9757', 9757), ('PT9757', 'MP9758', 9758)")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, ent_prod, salida_act) VALUES " &
            "(9753, '', 'OP', '', '0', 'PT9753', 9753, 10, 0), (9753, '', 'OP', '', 'PT9753', 'MP9754', 9754, 0, 20), (9757, '', 'OP', '', '0', 'PT9757', 9757, 5, 0), (9757, '', 'OP', '', 'PT9757', 'MP9758', 9758, 0, 10)")
        Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', 9753, '', '10/03/2030', 'OP'), ('OP', 9757, '', '12/03/2030', 'OP')")
        Sql("INSERT INTO tblfactorServ (idservicio, idprodu01, factor) VALUES (9755, 9753, 2), (9755, 9757, 3), (9756, 9753, 1), (9756, 9757, 1)")
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos12
                            frm.Show()
                            frm.nudAnio.Value = 2030
                            frm.cmbMes.SelectedIndex = 2
                            frm.tsbGenerar.PerformClick()
                            For Each fila As DataGridViewRow In frm.dgvServicios.Rows
                                Dim sCodigo As String = CStr(fila.Cells(0).Value)
                                fila.Cells(4).Value = If(sCodigo = "SV9755" OrElse sCodigo = "SV9756", "1", "0")
                                fila.Cells(5).Value = If(sCodigo = "SV9755", "500", "100")
                            Next
                            frm.ToolStripButton4.PerformClick()
                            frm.chkLisClasif.SetItemChecked(frm.chkLisClasif.Items.IndexOf("CL9751"), True)
                            frm.ToolStripButton4.PerformClick()
                            frm.ToolStripButton2.PerformClick()
                            frm.ToolStripButton3.PerformClick()
                            Assert.False(frm.pnlDistri.Visible)
                            Assert.True(frm.tsMenu.Enabled)
                        End Using
                    End Sub)
        Assert.Equal({"El proceso terminó de forma satisfactoria"}, avisos)
        Dim dt As DataTable = Sql("SELECT idprodu01, idservic, resultad, composic, costoord FROM tblDistribucion WHERE Ordenpro = 'CL9751' AND folio = 0 ORDER BY idservic, idprodu01")
        Assert.Equal({"9753 9755 0.4 200 10", "9757 9755 0.6 300 10", "9753 9756 0.5 50 10", "9757 9756 0.5 50 10"},
                     dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CDec(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture)))).ToArray())
        BorraDistribucionPorFactor()
    End Sub

    ' Trabajo (FrmCos12, Consultar): la distribución guardada (folio 0) de diciembre de 2031 se lista
    ' en el grid; un mes sin distribución lo dice en la línea de mensajes.
    <Fact>
    Public Sub ConsultarListaLaDistribucionGuardadaDelMes()
        AbreEmpresaDemo()
        BorraDistribucionPorFactor()
        Sql("INSERT INTO tblDistribucion (folio, fecha, Ordenpro, idprodu01, idservic, cantidad, costouni, costoord, factor, resultad, composic, distribu, costonue) VALUES " &
            "(0, @p0, 'CL9751', 9753, 9755, 2, 10, 10, 20, 0.4, 200, 10, 20), (0, @p1, 'CL9751', 9757, 9755, 3, 5, 10, 15, 0.6, 300, 10, 60)", New Date(2031, 12, 31), New Date(2031, 12, 31))
        Dim avisos As New List(Of String)
        EnCulturaMx(Sub()
                        Using t As Timer = CierraAvisos(avisos), frm As New FrmCos12
                            frm.Show()
                            frm.nudAnio.Value = 2031
                            frm.cmbMes.SelectedIndex = 11
                            frm.ToolStripButton5.PerformClick()
                            Assert.Equal(2, frm.dgvProrrateo.Rows.Count)
                            Assert.Equal("CL9751", CStr(frm.dgvProrrateo.Item(0, 0).Value))
                            ' Los dos renglones comparten idservic (el ORDER BY de la consulta): el de 300 se busca por su producto.
                            Assert.Equal(300D, CDec(frm.dgvProrrateo.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = 9757).Cells(9).Value))
                            frm.cmbMes.SelectedIndex = 10
                            frm.ToolStripButton5.PerformClick()
                            Assert.Equal(0, frm.dgvProrrateo.Rows.Count)
                            Assert.Equal("No hay distribución guardada para el mes", frm.LblInfo.Text)
                        End Using
                    End Sub)
        BorraDistribucionPorFactor()
    End Sub

    Private Shared Sub BorraDistribucionPorFactor()
        Sql("DELETE FROM tblDistribucion WHERE Ordenpro = 'CL9751'")
        Sql("DELETE FROM tblfactorServ WHERE idservicio IN (9755, 9756)")
        Sql("DELETE FROM transacciodocto WHERE concep = 'OP' AND folio IN (9753, 9757)")
        Sql("DELETE FROM planea_produccion WHERE orden IN (9753, 9757)")
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9753, 9754, 9757, 9758)")
        Sql("DELETE FROM tblcostoclasif WHERE idproducto IN (9753, 9754, 9757, 9758)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO BETWEEN 9753 AND 9758")
        BorraCostoClasif()
    End Sub

    Private Shared Sub BorraCostoClasif()
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9750, 9751)")
        Sql("DELETE FROM tblcostoclasif WHERE idproducto IN (9750, 86210)")
        Sql("DELETE FROM transacciodocto WHERE concep = 'OP' AND folio = 86211")
        Sql("DELETE FROM planea_produccion WHERE orden = 86211")
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (86210, 9750)")
        Sql("DELETE FROM admClasificacionesValores WHERE CIDVALORCLASIFICACION = 86201")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = 86210")
        Sql("UPDATE tblconfiguraciontk SET valor=0, descrip='' WHERE ident IN (71, 72) AND ctipodoc = 102")
        Sql("DELETE FROM admClasificacionesValores WHERE CIDVALORCLASIFICACION = 9751")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = 9750")
    End Sub

    ' Cierre de orden de producción por recosteo (frmCos09; no se arma aquí, runtime de protección): la carga,
    ' sobre una instancia sin diseño, lista en Folio inicial todas las órdenes abiertas, la última también,
    ' y propone la primera.
    <Fact>
    Public Sub CierrePorRecosteoListaTodasLasOrdenesAbiertas()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden IN (99761, 99762)")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, orden, folio, seriedoc, tipodoc, seccion, bcierrecos) VALUES ('0', 'O99761', 1, 99761, 'A01', '', 'OP', 1, 0), ('0', 'O99762', 1, 99762, 'B01', 'Z', 'OP', 1, 0)")
        Try
            Dim frm As frmCos09 = SinDiseno(Of frmCos09)()
            Asigna(frm, "iCLSdevuelveDts", New CLSdevuelveDts)
            frm.cmbFolioInicio = New ComboBox
            frm.cmbFolioFin = New ComboBox
            frm.lsbFuente = New ListBox
            frm.lsbDestino = New ListBox
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "llenarFiltros")
            End Using
            Assert.Empty(avisos)
            Dim folios As List(Of String) = frm.cmbFolioInicio.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            Assert.Contains("99761A01->OP", folios)
            Assert.Contains("99762B01->OP_Z", folios)
            Assert.Equal(folios(0), frm.cmbFolioInicio.Text)
            Assert.Equal(folios.Count, frm.lsbFuente.Items.Count)
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden IN (99761, 99762)")
        End Try
    End Sub

    ' Dist. de servicios (FrmCos10; no se arma aquí, runtime de protección): Guardar del folio 9790 sobre una instancia
    ' sin diseño, con la rejilla como la deja Aceptar: el encabezado del flete SV9791, la orden 9790D01->OP del
    ' producto (10 piezas a 20, le tocan 50) y el renglón de cierre. Da los avisos de Guardar.
    Private Shared Function GuardaDistribucion(codigo As String) As List(Of String)
        BorraDistribucion9790()
        SiembraProducto(9790, codigo, "TUBO 9790")
        SiembraProducto(9791, "SV9791", "FLETE 9791")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE, CFOLIO, CESTADOCONTABLE, CIMPRESO) VALUES (9790, 32, 9790, 1, 1)")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CUNIDADES, CCOSTOCAPTURADO, CTEXTOEXTRA1) VALUES (9790, 9790, 32, 9790, 10, 20, '9790D01->OP')")
        Dim frm As FrmCos10 = SinDiseno(Of FrmCos10)()
        Asigna(frm, "iCLSdevuelveDts", New CLSdevuelveDts)
        Asigna(frm, "iClsManttoTablas", New ClsManttoTablas)
        Asigna(frm, "iclsFuncionesSDK", New ClsFuncionesSDK)
        Asigna(frm, "lstDistribucion", New List(Of FrmCos10.estDistribucion))
        frm.txtFolio = New TextBox With {.Text = "9790"}
        frm.dtpFecha = New DateTimePicker With {.Value = New Date(2030, 1, 15)}
        frm.pgbProceso = New ProgressBar
        frm.pnlProceso = New Panel
        frm.dgvProrrateo = New DataGridView With {.AllowUserToAddRows = False}
        For Each nombre As String In {"cMP01", "cMP02", "cMP03", "cCostoTotal", "cMP04", "cMP05", "cMP06", "cIdMovi", "idDocumento", "cFolio"}
            Dim columna As New DataGridViewTextBoxColumn With {.Name = nombre}
            GetType(FrmCos10).GetProperty(nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).SetValue(frm, columna)
            frm.dgvProrrateo.Columns.Add(columna)
        Next
        frm.dgvProrrateo.Rows.Add("SV9791", "FLETE 9791")
        frm.dgvProrrateo.Rows.Add("9790D01->OP", codigo, "1", "2.00", "10.00", "20.00", "1.00", "10.00", "1.00", "50.00")
        frm.dgvProrrateo.Rows.Add("", "", "1.00", Nothing, Nothing, Nothing, Nothing, "10.00", "1.00", "50.00")
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "tsbGuardar_Click", Nothing, EventArgs.Empty)
        End Using
        Return avisos
    End Function

    Private Shared Sub BorraDistribucion9790()
        Sql("DELETE FROM tblmovcostos WHERE idmovim = 9790")
        Sql("DELETE FROM tblDistribucion WHERE folio = 9790")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = 9790")
        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO = 9790")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9790, 9791)")
    End Sub

    ' Regla (FrmCos10, Guardar): la entrada de la orden sube a 25 y el folio queda en tblDistribucion con el
    ' id de su servicio, que da el código del renglón de encabezado.
    <Fact>
    Public Sub DistribucionDeServiciosGuardaElFolioConSuServicio()
        AbreEmpresaDemo()
        Try
            Assert.Equal({"El proceso termino de forma exitosa"}, GuardaDistribucion("PT9790"))
            Assert.Equal(25D, CDec(Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO = 9790")(0)(0)))
            Assert.Equal("9790D01->OP|9790|9791", String.Join("|", Sql("SELECT Ordenpro, CAST(idprodu01 AS int), CAST(idservic AS int) FROM tblDistribucion WHERE folio = 9790")(0).ItemArray.Select(Function(v) CStr(v).Trim)))
        Finally
            BorraDistribucion9790()
        End Try
    End Sub

    ' Regla (FrmCos10, Guardar): un código con apóstrofo (TUBO 1/2') se guarda igual que cualquier otro.
    <Fact>
    Public Sub DistribucionDeServiciosConApostrofoEnElCodigo()
        AbreEmpresaDemo()
        Try
            Assert.Equal({"El proceso termino de forma exitosa"}, GuardaDistribucion("TUBO 1/2'"))
            Assert.Equal(25D, CDec(Sql("SELECT CCOSTOCAPTURADO FROM admMovimientos WHERE CIDMOVIMIENTO = 9790")(0)(0)))
            Assert.Equal(1, Sql("SELECT 1 FROM tblmovcostos WHERE idmovim = 9790 AND ordprod = '9790D01->OP'").Rows.Count)
        Finally
            BorraDistribucion9790()
        End Try
    End Sub

End Class
