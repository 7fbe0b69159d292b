Imports Xunit
Imports COMERCIAL

' Costos (issue 12): costo estándar de materia prima (FrmCos02, botón del Simulador), exportación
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

End Class
