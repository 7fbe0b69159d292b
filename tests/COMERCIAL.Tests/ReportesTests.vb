Imports Xunit

' Reportes: hoja de producto / etiquetas (FrmGen11), bitácora de producción (FrmGen09) y los datos
' del visualizador gráfico (FrmGen29). Folios 9550–9599.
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


    ' Trabajo: Etiquetas de un renglón del pedido (FrmVts08 pasa código y cantidad), Imprimir: la
    ' etiqueta sale en libro y PDF bajo C:\ReportesProduccion (aquí, relativo a la carpeta actual).
    <Fact>
    Public Sub EtiquetaDelRenglonSaleEnLibroYPdf()
        AbreEmpresaDemo()
        Dim nombre As String = "Etiqueta" & Now.Day & "-" & Now.Month & "-" & Now.Year
        Dim avisos As New List(Of String)
        LibroDelReporte("rpt9550", "*" & nombre,
            Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New FrmGen11
                    frm.TxtProd.Text = "PT001"
                    frm.txtCant.Text = "12.00"
                    frm.Show()
                    Assert.Equal("PRODUCTO TERMINADO UNO", frm.txtNomProd.Text)
                    Llama(frm, "tsbImprimir_Click", frm, EventArgs.Empty)
                    Assert.Empty(avisos)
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
            Dim frm As FrmGen29 = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(FrmGen29)), FrmGen29)
            GC.SuppressFinalize(frm)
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
End Class
