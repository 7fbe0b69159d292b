Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Destajo, cupones y etiquetas: calendario de semanas (FrmGen24), actividades
' (FrmGen20), asignación de cupones (FrmGen22) y diseño de etiqueta (FrmEti01), contra la empresa
' demo del SQL Server suplente.
Public Class DestajoTests

    ' Generar Semanas y Guardar (el aviso de Guardar es un MessageBox: se llama escribeSql, lo que
    ' hace Guardar al aceptarlo).
    <Fact>
    Public Sub CalendarioDeSemanasSeGeneraYSeGuarda()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblcalendario WHERE anio=@p0", 2031)
        Dim frm As New FrmGen24
        frm.Show()
        CType(Campo(frm, "dtInicio"), DateTimePicker).Value = New Date(2031, 1, 1)
        CType(Campo(frm, "dtfinal"), DateTimePicker).Value = New Date(2031, 12, 31)
        ' Al abrir, la semana empieza en lunes (cierra en domingo) y Generar ya se puede usar.
        Assert.Equal("Lunes", CType(Campo(frm, "cmbDiaSem"), ComboBox).Text)
        Assert.True(CType(Campo(frm, "btnGenerar"), Button).Enabled)
        Llama(frm, "btnGenerar_Click", frm, EventArgs.Empty)
        Dim semanas As DataGridView = CType(Campo(frm, "dgvSemanas"), DataGridView)
        Assert.Equal(New Date(2031, 1, 5), CDate(semanas.Rows(0).Cells(2).Value))
        Assert.Equal(New Date(2031, 1, 6), CDate(semanas.Rows(1).Cells(1).Value))
        EnCulturaMx(Sub() Llama(frm, "escribeSql"))   ' fechas dd/MM del programa
        Try
            Dim dt As DataTable = Sql("SELECT numsemana, diaini, diafin FROM tblcalendario WHERE anio=@p0 ORDER BY diaini", 2031)
            Assert.Equal(semanas.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(0).Value IsNot Nothing), dt.Rows.Count)
            Assert.Equal(1, CInt(dt.Rows(1)("numsemana")))
            Assert.Equal(New Date(2031, 1, 12), CDate(dt.Rows(1)("diafin")))
        Finally
            Sql("DELETE FROM tblcalendario WHERE anio=@p0", 2031)
        End Try
    End Sub

    <Fact>
    Public Sub ActividadImproductivaSeGuardaSinMinutosNiProceso()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblactividades WHERE codactiv=@p0", "ACT913")
        Dim frm As New FrmGen20
        frm.Show()
        Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
        CType(Campo(frm, "txtCodActiv"), TextBox).Text = "ACT913"
        CType(Campo(frm, "txtNomActiv"), TextBox).Text = "Limpieza de molde"
        CType(Campo(frm, "txtCosto"), TextBox).Text = "12.5"
        CType(Campo(frm, "txtMinutos"), TextBox).Text = "30"
        CType(Campo(frm, "rbImproductivo"), RadioButton).Checked = True
        Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
        Try
            Dim dt As DataTable = Sql("SELECT nomactiv, costactiv, minactiv, tipo_act FROM tblactividades WHERE codactiv=@p0", "ACT913")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(12.5, CDbl(dt.Rows(0)("costactiv")))
            Assert.Equal(0.0, CDbl(dt.Rows(0)("minactiv")))
            Assert.Equal(4, CInt(dt.Rows(0)("tipo_act")))
        Finally
            Sql("DELETE FROM tblactividades WHERE codactiv=@p0", "ACT913")
        End Try
    End Sub

    ' Importar un libro (renglones 27 y 29 del formato): ACT922, guardada y no en el primer renglón de
    ' la rejilla, se actualiza; ACT923, nueva, se agrega (antes se "actualizaba" sin existir y no quedaba).
    <Fact>
    Public Sub ImportarActividadesActualizaLaGuardadaYAgregaLaNueva()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblactividades WHERE codactiv IN ('ACT921', 'ACT922', 'ACT923')")
        Sql("INSERT INTO tblactividades (codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES ('ACT921', 'BARRIDO', 1, 0, 4, 0), ('ACT922', 'LAVADO', 2, 0, 4, 0)")
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "actividades922.xlsx")
        Using libro As New ClosedXML.Excel.XLWorkbook()
            Dim hoja = libro.AddWorksheet("Hoja1")
            hoja.Cell(27, 1).Value = "ACT922" : hoja.Cell(27, 2).Value = "LAVADO DE MOLDE" : hoja.Cell(27, 3).Value = 3.5 : hoja.Cell(27, 4).Value = 0 : hoja.Cell(27, 5).Value = "I"
            hoja.Cell(29, 1).Value = "ACT923" : hoja.Cell(29, 2).Value = "SECADO" : hoja.Cell(29, 3).Value = 4.25 : hoja.Cell(29, 4).Value = 0 : hoja.Cell(29, 5).Value = "E"
            libro.SaveAs(archivo)
        End Using
        Dim frm As New FrmGen20
        Dim avisos As New List(Of String)
        Try
            frm.Show()
            Using abre As Timer = EligeArchivo(archivo), c As Timer = CierraAvisos(avisos)
                Llama(frm, "tsbImport_Click", frm, EventArgs.Empty)
            End Using
            Dim dt As DataTable = Sql("SELECT codactiv, nomactiv, costactiv, tipo_act FROM tblactividades WHERE codactiv IN ('ACT922', 'ACT923') ORDER BY codactiv")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal({"ACT922 LAVADO DE MOLDE 3.5 4", "ACT923 SECADO 4.25 5"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim & " " & r(1).ToString.Trim & " " & CDec(r(2)).ToString("0.##", Globalization.CultureInfo.InvariantCulture) & " " & CInt(r(3))).ToArray())
        Finally
            frm.Hide()
            Sql("DELETE FROM tblactividades WHERE codactiv IN ('ACT921', 'ACT922', 'ACT923')")
            IO.File.Delete(archivo)
        End Try
    End Sub

    ' Minutos de comida (661) y de jornada (663) del día, de la configuración de destajos, donde faltan;
    ' devuelve los tipos agregados (con el ident dado) para BorraMinutosDelDia.
    Private Shared Function SiembraMinutosDelDia(ident As Integer) As List(Of Integer)
        Dim dia As String = {"DOMINGO", "LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO"}(CInt(Now.DayOfWeek))
        Dim agregados As New List(Of Integer)
        For Each tipo As Integer In {661, 663}
            If Sql("SELECT valor FROM tblconfiguraciontk WHERE ctipodoc=@p0 AND descrip=@p1", tipo, dia).Rows.Count = 0 Then
                Sql("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (@p3,@p0,@p1,0,@p2)", If(tipo = 661, 60, 480), dia, tipo, ident)
                agregados.Add(tipo)
            End If
        Next
        Return agregados
    End Function

    Private Shared Sub BorraMinutosDelDia(ident As Integer, agregados As List(Of Integer))
        For Each tipo As Integer In agregados
            Sql("DELETE FROM tblconfiguraciontk WHERE ident=@p1 AND ctipodoc=@p0", tipo, ident)
        Next
    End Sub

    ' Minutos de comida (661) y de jornada (663) del día, de la configuración de destajos, mientras
    ' abre la forma.
    Private Shared Function AbreAsignacion() As FrmGen22
        Dim agregados As List(Of Integer) = SiembraMinutosDelDia(9130)
        Dim frm As New FrmGen22
        Try
            frm.Show()
        Finally
            BorraMinutosDelDia(9130, agregados)
        End Try
        Return frm
    End Function

    ' FrmGen22 no tenía InitializeComponent: se abre con su diseño, sus ayudantes y el folio que
    ' sigue al último capturado.
    <Fact>
    Public Sub AsignacionDeCuponesAbreConElFolioSiguiente()
        AbreEmpresaDemo()
        Dim ultimo As String = New CLSdevuelveDts().DevuelveValor("max(folio) folio", "tblcapturaoper", "", "S").Trim
        Using frm As FrmGen22 = AbreAsignacion()   ' cerrada al final: la opción del menú abre otra
            Dim esperado As Integer = If(ultimo = "NULL" OrElse ultimo = "", 1, CInt(ultimo) + 1)
            Assert.Equal(esperado.ToString, CType(Campo(frm, "txtFolio"), TextBox).Text)
            Dim asignacion As DataGridView = CType(Campo(frm, "dgvAsignacion"), DataGridView)
            Assert.Equal(20, asignacion.Columns.Count)
            Assert.Equal(12, asignacion.Columns("cFechaLab").Index)
            Assert.Equal(11, CType(Campo(frm, "lblDst1"), List(Of Label)).Count)
            Dim jornada As Double = CDbl(CType(Campo(frm, "txtMinJornadas"), TextBox).Text) - CDbl(CType(Campo(frm, "txtMinComida"), TextBox).Text)
            Assert.Equal(jornada, CDbl(CType(Campo(frm, "txtTotalJor"), TextBox).Text))
        End Using
    End Sub

    ' Los minutos de jornada guardados con el botón (Button3) son los del día de la fecha laboral: al
    ' volver a ese día se leen, y los de los otros días quedan (antes iban con otra descripción, o a todos los días).
    <Fact>
    Public Sub MinutosDeJornadaGuardadosSonLosDelDiaDeLaFecha()
        AbreEmpresaDemo()
        Dim guardados As DataTable = Sql("SELECT ident, valor, descrip, validar FROM tblconfiguraciontk WHERE ctipodoc = 663")
        Dim manana As Date = Today.AddDays(1)
        Dim dia As String = {"DOMINGO", "LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO"}(CInt(manana.DayOfWeek))
        Sql("DELETE FROM tblconfiguraciontk WHERE ctipodoc = 663 AND descrip = @p0", dia)
        Dim avisos As New List(Of String), agregados As List(Of Integer) = SiembraMinutosDelDia(9132)
        Dim decimales As Integer = OdbConnection.iDecimalesUnidades
        OdbConnection.iDecimalesUnidades = 1   ' el de la empresa demo, como al abrirla
        Try
            Using c As Timer = CierraAvisos(avisos), frm As FrmGen22 = AbreAsignacion()
                Dim hoy As String = CType(Campo(frm, "txtMinJornadas"), TextBox).Text
                Dim fecha As DateTimePicker = CType(Campo(frm, "dtpFechaLab"), DateTimePicker)
                fecha.Value = manana
                CType(Campo(frm, "txtMinJornadas"), TextBox).Text = "450"
                Llama(frm, "Button3_Click", frm, EventArgs.Empty)
                fecha.Value = Today
                Assert.Equal(hoy, CType(Campo(frm, "txtMinJornadas"), TextBox).Text)
                fecha.Value = manana
                Assert.Equal(450.0, CDbl(CType(Campo(frm, "txtMinJornadas"), TextBox).Text))
                ' Un día sin minutos, con 0 decimales: 0 (antes "" y "Conversion from string """).
                Sql("DELETE FROM tblconfiguraciontk WHERE ctipodoc = 663 AND descrip = @p0", dia)
                OdbConnection.iDecimalesUnidades = 0
                fecha.Value = Today
                fecha.Value = manana
                Assert.Equal("0", CType(Campo(frm, "txtMinJornadas"), TextBox).Text)
            End Using
        Finally
            OdbConnection.iDecimalesUnidades = decimales
            BorraMinutosDelDia(9132, agregados)
            Sql("DELETE FROM tblconfiguraciontk WHERE ctipodoc = 663")
            For Each r As DataRow In guardados.Rows
                Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (@p0, @p1, @p2, @p3, 663)", r("ident"), r("valor"), r("descrip"), r("validar"))
            Next
        End Try
    End Sub

    ' El F3 del operario (btnProducto) llena el operario, no el capturista.
    <Fact>
    Public Sub AsignacionDeCuponesEligeAlOperario()
        AbreEmpresaDemo()
        Sql("DELETE FROM tbloperarios WHERE idoperario = 9231")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper, idproces) VALUES (9231, 'OP9231', 'OPERARIO 9231', 0)")
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As FrmGen22 = AbreAsignacion()
                Using EligeEnBusqueda("OP9231", avisos)
                    Llama(frm, "btnProducto_Click", frm, EventArgs.Empty)
                End Using
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                Assert.Equal("OP9231", CType(Campo(frm, "txtCodOper"), TextBox).Text)
                Assert.Equal("OPERARIO 9231", CType(Campo(frm, "txtNomOper"), TextBox).Text)
                Assert.Equal("", CType(Campo(frm, "txtOpeCap"), TextBox).Text)
            End Using
        Finally
            Sql("DELETE FROM tbloperarios WHERE idoperario = 9231")
        End Try
    End Sub

    ' Asignación de cupones desde el menú: con el operario escogido, cada código de barras tecleado
    ' (Enter) agrega su cupón, los minutos suman piezas por minutos de la actividad, un código que no
    ' existe no se agrega, y Grabar deja los dos cupones en tblcapturaoper a nombre del operario, con
    ' los minutos de la actividad (minu_act, que leen Nómina diaria y Eficiencias; antes 0), y otra vez
    ' los actualiza por su ident (antes: ident vacío o el código de barras); el F3
    ' del folio la vuelve a listar con cada valor bajo su encabezado, y con otros minutos de jornada
    ' y un cupón más Grabar actualiza los dos guardados (por su ident) e inserta sólo el nuevo. Con el
    ' folio 92419 capturando también 924101 y 924102, un clic en Fecha mov. abre el calendario con su
    ' fecha (en Producto, nada; antes un error de conversión), Ctrl+C y Supr en la rejilla (su KeyDown, con Sí)
    ' cancelan la captura de 924102 y borran la de 924101 sólo en este folio, los totales quedan de los
    ' otros dos, y cambiar la Hora fin los recalcula sin aviso (antes leían otras columnas: errores,
    ' nada cancelado ni borrado, piezas en 0). Un cupón improductivo del producto "C.I." suma 1 x su
    ' min_ci y Grabar lo guarda junto al productivo (antes: "Conversion from string "AI9242"…", sin renglón).
    <Fact>
    Public Sub AsignacionDeCuponesGrabaLosCuponesEscaneados()
        AbreEmpresaDemo()
        BorraCuponesEscaneados()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9241, 'P9241', 'PROCESO 9241')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES (9241, 'A9241', 'CORTE 9241', 2.5, 12, 1, 9241), (9242, 'AI9242', 'LIMPIEZA 9242', 1, 0, 2, 9241)")
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9243, 'C.I.', 'COSTO INDIRECTO 9243')")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper, idproces) VALUES (9241, 'OP9241', 'OPERARIO 9241', 9241)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, idprodu01, seccion, cantidad, producir, orden, folio, cnombrep01, cancel_vir, bcierrecos, seriedoc, tipodoc) VALUES (9241, '0', 'MP001', 2, 1, 20, 20, 9241, 'A01', 'MATERIA PRIMA UNO', 0, 0, '', 'OP')")
        Sql("INSERT INTO transacciodocto (folio, concep, serie, muestra) VALUES (9241, 'OP', '', 0)")
        Sql("INSERT INTO tblCupones (Id, Id_docto, Id_prod, Id_act, Num_bulto, Num_piezas, Total_bult, Total_prod, Cod_barra, Fecha_crea, Id_user, Impreso, Estatus, Tipo_cupon, Id_ConImp, Min_CI, Id_proceso) " &
            "VALUES (9241, 9241, 2, 9241, 1, 10, 2, 15.5, '924101', @p0, 1, 0, 1, 1, 0, 0, 9241), (9242, 9241, 2, 9241, 2, 5.5, 2, 15.5, '924102', @p0, 1, 0, 1, 1, 0, 0, 9241), (85301, 9241, 2, 9241, 3, 2, 3, 17.5, '853011', @p0, 1, 0, 1, 1, 0, 0, 9241), (9243, 9241, 9243, 9242, 1, 0, 1, 0, '924103', @p0, 1, 0, 1, 2, 0, 17, 9241)", Today)
        Dim etiqueta As Boolean = Sql("SELECT Id FROM tblEtiqueta WHERE Tipo = 1").Rows.Count = 0
        If etiqueta Then Sql("INSERT INTO tblEtiqueta (Id, Tipo, Descrip, Abrevia, Ancho, Alto) VALUES (9241, 1, 'CUPON PRODUCTIVO 9241', 'CP', 110, 51)")
        Dim agregados As List(Of Integer) = SiembraMinutosDelDia(9241)
        Dim avisos As New List(Of String), decimales As Integer = OdbConnection.iDecimalesUnidades
        Try
            EnCulturaMx(
                Sub()
                    EnLaOpcion(Of FrmGen22)("M70002", avisos,
                        Sub(frm)
                            Using EligeEnBusqueda("OP9241", avisos)
                                Llama(frm, "btnProducto_Click", frm, EventArgs.Empty)
                            End Using
                            Dim codigo As TextBox = CType(Campo(frm, "txtCodPrin"), TextBox)
                            For Each cupon As String In {"924101", "924102", "924199"}
                                codigo.Text = cupon
                                Llama(frm, "txtCodPrin_KeyPress", codigo, New KeyPressEventArgs(ChrW(13)))
                            Next
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            Assert.Equal("El código que intenta introducir no existe!!!", CType(Campo(frm, "LblInfo"), Label).Text)
                            Assert.Equal(2, CType(Campo(frm, "dgvAsignacion"), DataGridView).Rows.Count)
                            Assert.Equal(186.0, CDbl(CType(Campo(frm, "txtTotalMin"), TextBox).Text))   ' (10 + 5.5) x 12
                            Dim comida As String = CType(Campo(frm, "txtMinComida"), TextBox).Text
                            Llama(frm, "tsbGrabar_Click", frm, EventArgs.Empty)
                            Llama(frm, "tsbGrabar_Click", frm, EventArgs.Empty)   ' otra vez: actualiza los guardados
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            ' El F3 del folio vuelve a abrir la captura (antes: cod_barra ambigua).
                            Using EligeEnBusqueda(CType(Campo(frm, "txtFolio"), TextBox).Text, avisos)
                                Llama(frm, "Button1_Click", frm, EventArgs.Empty)
                            End Using
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            Dim filas = CType(Campo(frm, "dgvAsignacion"), DataGridView).Rows.Cast(Of DataGridViewRow).OrderBy(Function(r) CStr(r.Cells("cCodigo").Value))
                            Assert.Equal({"924101", "924102"}, filas.Select(Function(r) CStr(r.Cells("cCodigo").Value).Trim).ToArray())
                            Assert.Equal({"MP001", "CORTE 9241", "1", "1"}, {"cIdProd", "cActividad", "cIdAsig", "cEstatus"}.Select(Function(c) CStr(filas.First.Cells(c).Value).Trim).ToArray())
                            Assert.Equal(186.0, CDbl(CType(Campo(frm, "txtTotalMin"), TextBox).Text))
                            Assert.Equal(comida, CType(Campo(frm, "txtMinComida"), TextBox).Text)
                            CType(Campo(frm, "txtMinJornadas"), TextBox).Text = "525.5"
                            codigo.Text = "853011"
                            Llama(frm, "txtCodPrin_KeyPress", codigo, New KeyPressEventArgs(ChrW(13)))
                            Llama(frm, "tsbGrabar_Click", frm, EventArgs.Empty)
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            Dim dt As DataTable = Sql("SELECT cupones, idoperador, cost_act, minu_act, jornamin FROM tblcapturaoper WHERE cupones IN (9241, 9242, 85301) ORDER BY cupones")
                            Assert.Equal({9241, 9242, 85301}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("cupones"))).ToArray())
                            Assert.Equal(9241, CInt(dt.Rows(2)("idoperador")))
                            Assert.Equal(2.5, CDbl(dt.Rows(1)("cost_act")))
                            Assert.Equal({12.0, 12.0, 12.0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("minu_act"))).ToArray())
                            Assert.Equal({525.5, 525.5, 525.5}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("jornamin"))).ToArray())
                            OdbConnection.iDecimalesUnidades = 1   ' el de la empresa demo (tblconfiguraciontk 26/120), como al abrirla
                            Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, cupones, cancela) VALUES (92411, 92419, 9241, 9241, 0), (92412, 92419, 9241, 9242, 0)")
                            Dim rejilla As DataGridView = CType(Campo(frm, "dgvAsignacion"), DataGridView)
                            For Each columna In {2, 11}   ' un clic en Producto no hace nada; en Fecha mov. abre el calendario
                                rejilla.CurrentCell = rejilla(columna, 0)
                                Llama(frm, "dgvAsignacion_CellClick", rejilla, New DataGridViewCellEventArgs(columna, 0))
                            Next
                            Assert.Equal(CDate(rejilla(11, 0).Value), CType(Campo(frm, "dtpFechaProd"), DateTimePicker).Value.Date)
                            For Each tecla As Keys In {Keys.Control Or Keys.C, Keys.Delete}
                                rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).Trim = If(tecla = Keys.Delete, "924101", "924102")).Cells(0)
                                Using ContestaSi(avisos)
                                    Llama(frm, "dgvAsignacion_KeyDown", rejilla, New KeyEventArgs(tecla))
                                End Using
                            Next
                            Assert.Equal(90.0, CDbl(CType(Campo(frm, "txtTotalMin"), TextBox).Text))   ' (5.5 + 2) x 12
                            Dim capturas = Function(folio As Decimal) Sql("SELECT cupones, cancela FROM tblcapturaoper WHERE folio = @p0 ORDER BY cupones", folio).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & If(CBool(r(1)), " cancelada", "")).ToArray()
                            Assert.Equal({"9242 cancelada", "85301"}, capturas(CDec(CType(Campo(frm, "txtFolio"), TextBox).Text)))
                            Assert.Equal({"9241", "9242"}, capturas(92419))
                            CType(Campo(frm, "nudHoraF"), NumericUpDown).Value = 9   ' 1:00 a 9:00
                            Assert.Equal(7.5, CDbl(CType(Campo(frm, "txtTotPza"), TextBox).Text))
                            Assert.Equal(90 / CDbl(CType(Campo(frm, "txtTotalJor"), TextBox).Text) * 100, CDbl(CType(Campo(frm, "txtPorcenProd"), TextBox).Text), 1)
                            Assert.Equal({"Desea Cancelar el registro seleccionado", "El registro se canceló de forma exitosa", "Deseas Eliminar el registro seleccionado"}, avisos)
                            avisos.Clear()
                            codigo.Text = "924103"   ' el cupón C.I.: 1 x min_ci 17
                            Llama(frm, "txtCodPrin_KeyPress", codigo, New KeyPressEventArgs(ChrW(13)))
                            Llama(frm, "tsbGrabar_Click", frm, EventArgs.Empty)
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            Assert.Equal({"C.I.", "17"}, {2, 10}.Select(Function(c) CStr(rejilla(c, rejilla.Rows.Count - 1).Value).Trim).ToArray())
                            Assert.Equal(107.0, CDbl(CType(Campo(frm, "txtTotalMin"), TextBox).Text))   ' 90 + 17
                            Assert.Equal({"9242 cancelada", "9243", "85301"}, capturas(CDec(CType(Campo(frm, "txtFolio"), TextBox).Text)))
                            Assert.Equal(17.0, CDbl(Sql("SELECT minu_act FROM tblcapturaoper WHERE cupones = 9243").Rows(0)(0)))
                            ' Nuevo y el F3 del folio lo vuelven a abrir con los totales de la captura, los guardados
                            ' (antes el C.I. contaba 0 x 17: 90 min y 7.5 piezas).
                            Dim totales As Func(Of Double()) = Function() {"txtTotalMin", "txtPorcenProd", "txtTotPza"}.Select(Function(c) CDbl(CType(Campo(frm, c), TextBox).Text)).ToArray()
                            Dim guardado As DataRow = Sql("SELECT porceprod, totalpza FROM tblcapturaoper WHERE cupones = 9243").Rows(0)
                            Assert.Equal({107.0, CDbl(guardado("porceprod")), 8.5}, totales())
                            Assert.Equal(8.5, CDbl(guardado("totalpza")))
                            Dim folioGrabado As String = CType(Campo(frm, "txtFolio"), TextBox).Text
                            Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
                            Using EligeEnBusqueda(folioGrabado, avisos)
                                Llama(frm, "Button1_Click", frm, EventArgs.Empty)
                            End Using
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                            Assert.Equal(3, rejilla.Rows.Count)
                            Assert.Equal({107.0, CDbl(guardado("porceprod")), CDbl(guardado("totalpza"))}, totales())
                        End Sub)
                End Sub)
        Finally
            BorraCuponesEscaneados()
            If etiqueta Then Sql("DELETE FROM tblEtiqueta WHERE Id = 9241")
            BorraMinutosDelDia(9241, agregados)
            OdbConnection.iDecimalesUnidades = decimales
        End Try
    End Sub

    Private Shared Sub BorraCuponesEscaneados()
        Sql("DELETE FROM tblcapturaoper WHERE cupones IN (9241, 9242, 9243, 85301)")
        Sql("DELETE FROM tblCupones WHERE Id IN (9241, 9242, 9243, 85301)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = 9243")
        Sql("DELETE FROM transacciodocto WHERE folio = 9241 AND concep = 'OP'")
        Sql("DELETE FROM planea_produccion WHERE ident = 9241")
        Sql("DELETE FROM tbloperarios WHERE idoperario = 9241")
        Sql("DELETE FROM tblactividades WHERE idactivid IN (9241, 9242)")
        Sql("DELETE FROM procesos WHERE id_pross = 9241")
    End Sub

    ' Cerrar semana lista las semanas del año ("Semana N") y elige la que corre; Cerrar con la clave
    ' del usuario (admin: AutorizaProceso da 0, autorizado) marca las capturas de la semana idmolde 2 y
    ' la semana 'F' (antes: "Contraseña incorrecta"); Abrir semana y Abrir las vuelven a 1 y 'T';
    ' Cerrar por folio, con el Sí, cierra sólo ese folio.
    <Fact>
    Public Sub AsignacionDeCuponesCierraYAbreLaSemanaYElFolio()
        AbreEmpresaDemo()
        BorraCierre()
        Sql("INSERT INTO tblcalendario (id, numsemana, diaini, diafin, anio, estado) VALUES (85101, 51, @p0, @p1, @p2, 'T')", Today.AddDays(-1), Today.AddDays(5), Now.Year)
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idmolde, cupones, fecha, fechatra, horacap) VALUES (85101, 85101, 85101, 1, 85101, @p0, @p0, '10:00'), (85102, 85102, 85101, 1, 85102, @p0, @p0, '10:05')", Today)
        Dim moldes As Func(Of Integer()) = Function() Sql("SELECT idmolde FROM tblcapturaoper WHERE ident IN (85101, 85102) ORDER BY ident").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
        Dim estado As Func(Of String) = Function() CStr(Sql("SELECT estado FROM tblcalendario WHERE id = 85101").Rows(0)(0)).Trim
        Dim avisos As New List(Of String)
        Dim agregados As List(Of Integer) = SiembraMinutosDelDia(85101)
        Try
            EnCulturaMx(
                Sub()
                    EnLaOpcion(Of FrmGen22)("M70002", avisos,
                        Sub(frm)
                            Dim clave As TextBox = CType(Campo(frm, "txtPwd"), TextBox)
                            Llama(frm, "ToolStripButton12_Click", frm, EventArgs.Empty)
                            Assert.True(CType(Campo(frm, "pnlCerrar"), Panel).Visible, String.Join(" | ", avisos))
                            Assert.Equal(85101, CInt(CType(Campo(frm, "cmbSemanas"), ComboBox).SelectedValue))
                            Assert.Equal("Semana 51", CType(Campo(frm, "cmbSemanas"), ComboBox).Text)
                            CType(Campo(frm, "rdbSemana"), RadioButton).Checked = True
                            clave.Text = "admin"
                            Llama(frm, "ToolStripButton13_Click", frm, EventArgs.Empty)
                            Assert.True(avisos.Count = 0, String.Join(" | ", avisos) & CType(Campo(frm, "LblInfo"), Label).Text)
                            Assert.Equal({2, 2}, moldes())
                            Assert.Equal("F", estado())
                            ' Con la semana de hoy cerrada, la fecha laboral avisa y vuelve a hoy sin repetir el aviso sin
                            ' fin (antes, Now con su hora volvía a cambiarla; a los 3 avisos la prueba abre la semana).
                            Using reabre As New Timer With {.Interval = 200}
                                AddHandler reabre.Tick, Sub() If avisos.Count > 2 Then Sql("UPDATE tblcalendario SET estado='T' WHERE id = 85101")
                                reabre.Start()
                                CType(Campo(frm, "dtpFechaLab"), DateTimePicker).Value = Now
                            End Using
                            Assert.Equal(2, avisos.Count)
                            Llama(frm, "ToolStripButton15_Click", frm, EventArgs.Empty)
                            clave.Text = "admin"
                            Llama(frm, "ToolStripButton14_Click", frm, EventArgs.Empty)
                            Assert.Equal({1, 1}, moldes())
                            Assert.Equal("T", estado())
                            Llama(frm, "ToolStripButton12_Click", frm, EventArgs.Empty)
                            CType(Campo(frm, "rdbFolio"), RadioButton).Checked = True
                            CType(Campo(frm, "txtFolCerr"), TextBox).Text = "85101"
                            clave.Text = "admin"
                            Using ContestaSi(avisos)
                                Llama(frm, "ToolStripButton13_Click", frm, EventArgs.Empty)
                            End Using
                            Assert.Equal({2, 1}, moldes())
                            Assert.False(CType(Campo(frm, "pnlCerrar"), Panel).Visible)
                        End Sub)
                End Sub)
        Finally
            BorraCierre()
            BorraMinutosDelDia(85101, agregados)
        End Try
    End Sub

    ' En la forma recién abierta, Abrir semana lista las semanas (antes, vacía: Abrir daba "Incorrect
    ' syntax near …"); la semana cerrada elegida y Abrir con la clave la vuelven 'T' y sus capturas 1.
    <Fact>
    Public Sub AsignacionDeCuponesAbreLaSemanaEnLaFormaRecienAbierta()
        AbreEmpresaDemo()
        BorraCierre()
        Sql("INSERT INTO tblcalendario (id, numsemana, diaini, diafin, anio, estado) VALUES (85111, 50, @p0, @p1, @p2, 'F')", Today.AddDays(-14), Today.AddDays(-8), Now.Year)
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idmolde, cupones, fecha, fechatra, horacap) VALUES (85111, 85111, 85111, 2, 85111, @p0, @p0, '10:00')", Today.AddDays(-10))
        Dim avisos As New List(Of String)
        Dim agregados As List(Of Integer) = SiembraMinutosDelDia(85111)
        Try
            EnCulturaMx(Sub() EnLaOpcion(Of FrmGen22)("M70002", avisos,
                Sub(frm)
                    Llama(frm, "ToolStripButton15_Click", frm, EventArgs.Empty)
                    CType(Campo(frm, "cmbSemanas"), ComboBox).SelectedValue = 85111
                    CType(Campo(frm, "rdbSemana"), RadioButton).Checked = True
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                    Llama(frm, "ToolStripButton14_Click", frm, EventArgs.Empty)
                End Sub))
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal("T", CStr(Sql("SELECT estado FROM tblcalendario WHERE id = 85111").Rows(0)(0)).Trim)
            Assert.Equal(1, CInt(Sql("SELECT idmolde FROM tblcapturaoper WHERE ident = 85111").Rows(0)(0)))
        Finally
            BorraCierre()
            BorraMinutosDelDia(85111, agregados)
        End Try
    End Sub

    Private Shared Sub BorraCierre()
        Sql("DELETE FROM tblcapturaoper WHERE ident IN (85101, 85102, 85111)")
        Sql("DELETE FROM tblcalendario WHERE id IN (85101, 85111)")
    End Sub

    ' Capturas propias: la orden 85201 (cliente C001) con los cupones 8520101-8520104 de la actividad
    ' AC85B; los tres primeros capturados a OPA85B en el folio 85201, el cuarto a OPB85B en el 85202.
    ' El ident de cada captura es el id de su cupón (85201-85204), así que el folio 85202 es también el
    ' ident de la captura del cupón 8520102. Con los minutos del día, que la forma lee al abrir.
    Private Shared Sub SiembraCapturas()
        BorraCapturas()
        SiembraMinutosDelDia(85201)
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (85201, 'P85B', 'PROCESO 85B')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES (85201, 'AC85B', 'COSTURA 85B', 3.75, 7.5, 1, 85201)")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper, idproces) VALUES (85201, 'OPA85B', 'OPERARIA A 85B', 85201), (85202, 'OPB85B', 'OPERARIA B 85B', 85201), (85203, 'OPC85B', 'OPERARIA C 85B', 85201)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, idprodu01, unidad, seccion, cantidad, producir, orden, folio, cidmovim01, cnombrep01, cancel_vir, bcierrecos, seriedoc, tipodoc) VALUES (85201, '0', 'PT001', 1, '1', 1, 30.5, 30.5, 85201, 'B85', 85201, 'PRODUCTO TERMINADO UNO', 0, 0, '', 'OP')")
        Sql("INSERT INTO transacciodocto (iddocto, folio, concep, tipomov, codcteprov, serie, muestra) VALUES (85201, 85201, 'OP', 'OrdProd', 'C001', '', 0)")
        Sql("INSERT INTO transacciomovi (idmovi, iddocto, codprod, unidades) VALUES (85201, 85201, 'PT001', 30.5)")
        For c As Integer = 1 To 4
            Sql("INSERT INTO tblCupones (Id, Id_docto, Id_prod, Id_act, Num_bulto, Num_piezas, Total_bult, Total_prod, Cod_barra, Fecha_crea, Id_user, Impreso, Estatus, Tipo_cupon, Id_ConImp, Min_CI, Id_proceso) VALUES (@p0, 85201, 1, 85201, @p1, @p2, 4, 30.5, @p3, @p4, 1, 1, 1, 1, 0, 0, 85201)",
                85200 + c, c, If(c = 4, 6.5, 8), "85201" & c.ToString("00"), New Date(2026, 12, 7))
            Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idmolde, idactivida, totalpza, fecha, cupones, cancela, cost_act, minu_act) VALUES (@p0, @p1, @p2, 1, 85201, @p3, @p4, @p0, 0, 3.75, 7.5)",
                85200 + c, If(c = 4, 85202, 85201), If(c = 4, 85202, 85201), If(c = 4, 6.5, 8), New Date(2026, 12, 7))
        Next
    End Sub

    Private Shared Sub BorraCapturas()
        Sql("DELETE FROM tblcapturaoper WHERE ident BETWEEN 85201 AND 85204")
        Sql("DELETE FROM tblCupones WHERE Id BETWEEN 85201 AND 85204")
        Sql("DELETE FROM transacciomovi WHERE idmovi = 85201")
        Sql("DELETE FROM transacciodocto WHERE iddocto = 85201")
        Sql("DELETE FROM planea_produccion WHERE ident = 85201")
        Sql("DELETE FROM tbloperarios WHERE idoperario BETWEEN 85201 AND 85203")
        Sql("DELETE FROM tblactividades WHERE idactivid = 85201")
        Sql("DELETE FROM procesos WHERE id_pross = 85201")
        Sql("DELETE FROM tblconfiguraciontk WHERE ident = 85201 AND ctipodoc IN (661, 663)")
    End Sub

    ' Reasignar desde el menú: el cupón 8520104 (folio 85202, OPB85B) escaneado para OPC85B y Aceptar con
    ' la clave admin lo pasa a OPC85B; la captura de ident 85202 (cupón 8520102 del folio 85201) se queda
    ' con OPA85B (antes se actualizaba por el folio del renglón, no por el ident de la captura).
    <Fact>
    Public Sub ReasignarPasaElCuponEscogidoAlOtroOperario()
        AbreEmpresaDemo()
        SiembraCapturas()
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmGen22)("M70002", avisos,
                Sub(frm)
                    Llama(frm, "ToolStripButton8_Click", frm, EventArgs.Empty)
                    Using EligeEnBusqueda("OPC85B", avisos)
                        Llama(frm, "Button4_Click", frm, EventArgs.Empty)
                    End Using
                    Dim cupon As TextBox = CType(Campo(frm, "txtCuponCap"), TextBox)
                    cupon.Text = "8520104"
                    Llama(frm, "txtCuponCap_KeyPress", cupon, New KeyPressEventArgs(ChrW(13)))
                    Assert.Equal(1, CType(Campo(frm, "dgvAsigna"), DataGridView).Rows.Count)
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                    Llama(frm, "ToolStripButton7_Click", frm, EventArgs.Empty)
                End Sub)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim dt As DataTable = Sql("SELECT ident, idoperador FROM tblcapturaoper WHERE ident BETWEEN 85201 AND 85204 ORDER BY ident")
            Assert.Equal({85201, 85201, 85201, 85203}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("idoperador"))).ToArray())
        Finally
            BorraCapturas()
        End Try
    End Sub

    ' Imprimir desde el menú: con la plantilla de etiqueta 1 (producto, bulto, piezas, código y su barra,
    ' orden, actividad, fecha), el folio 85201 dibuja una imagen con las etiquetas de sus tres cupones y
    ' el reporte la recibe con la unidad y el producto de la orden (antes: "Index was out of range" al
    ' copiar 15 etiquetas de listas de 11; el reporte pedía tablas que el DataSet no tiene).
    <Fact>
    Public Sub ImprimirDaLasEtiquetasDeLosCuponesDelFolio()
        AbreEmpresaDemo()
        SiembraCapturas()
        Dim plantilla As DataTable = Sql("SELECT col1, col2, col3, col4, col5, col6, col7, col8 FROM tblEtiqueta WHERE Id = 1")
        Sql("UPDATE tblEtiqueta SET col1='Codigo del producto', col2='Bultos', col3='Piezas', col4='Codigo de barras', col5='', col6='Orden de produccion', col7='Nombre actividad', col8='Fecha' WHERE Id = 1")
        Dim avisos As New List(Of String)
        Dim reporte As FrmReportes02 = Nothing
        Dim dibujadas As New List(Of String)
        Try
            EnCulturaMx(
                Sub()
                    EnLaOpcion(Of FrmGen22)("M70002", avisos,
                        Sub(frm)
                            CType(Campo(frm, "txtFolio"), TextBox).Text = "85201"
                            ' Lo que tienen las etiquetas de las tres casillas cuando la forma dibuja el panel en la imagen.
                            AddHandler CType(Campo(frm, "pnlEtiContent"), Panel).Paint,
                                Sub() dibujadas.AddRange({"lblDst1", "lblDst2", "lblDst3"}.Select(Function(n) String.Join(" ", CType(Campo(frm, n), List(Of Label)).Take(4).Select(Function(l) l.Text))))
                            Llama(frm, "ToolStripButton3_Click_1", frm, EventArgs.Empty)
                            reporte = Application.OpenForms.OfType(Of FrmReportes02)().FirstOrDefault()
                        End Sub)
                End Sub)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal({"PT001 Bulto: 1 PZAS : 8.0000 8520101", "PT001 Bulto: 2 PZAS : 8.0000 8520102", "PT001 Bulto: 3 PZAS : 8.0000 8520103"}, dibujadas.OrderBy(Function(t) t).ToArray())
            Assert.NotNull(reporte)
            Dim fuentes = reporte.ReportViewer3.LocalReport.DataSources
            Dim datos = CType(fuentes.First(Function(d) d.Name = "DtsReportes_dttReportes").Value, IEnumerable).Cast(Of DataRow).ToArray()
            Assert.Equal({"PIEZA", "PRODUCTO TERMINADO UNO"}, {CStr(datos(0)("Col1")), CStr(datos(0)("Col2"))})
            Dim imagenes = CType(fuentes.First(Function(d) d.Name = "DtsReportes_dttImagen").Value, IEnumerable).Cast(Of DataRow).ToArray()
            Assert.Equal(1, imagenes.Length)
        Finally
            If reporte IsNot Nothing Then reporte.Close()
            Sql("UPDATE tblEtiqueta SET col1=@p0, col2=@p1, col3=@p2, col4=@p3, col5=@p4, col6=@p5, col7=@p6, col8=@p7 WHERE Id = 1", plantilla.Rows(0).ItemArray)
            BorraCapturas()
        End Try
    End Sub

    ' Cupón productivo (FrmIng22) desde el menú: abre con el tipo del primer cupón de tblEtiqueta; F3
    ' no ofrece la orden liberada (seguimiento 21) y sí la que está en producción (22 en adelante); la
    ' elección llena producto y total, las piezas por bulto dan los bultos, Guardar con otra contraseña
    ' no crea cupones y con la del usuario crea uno por bulto y actividad y los lista sin avisos;
    ' la duración que Imprimir junta es del mismo tipo en los tres tipos de cupón. Improductivo (2) y
    ' extraordinario (3) muestran el panel que su Guardar lee, con su actividad (Improductiva 4,
    ' Extraordinaria 5) en la búsqueda, y se guardan: uno improductivo y uno extraordinario por bulto.
    ' Total bultos, el código y nombre del producto y Filtrar quedan a la vista dentro de su grupo.
    ' Con los códigos 9 y 10 en otra orden, los códigos de los tres tipos siguen sin repetir ninguno.
    <Fact>
    Public Sub CuponProductivoEligeLaOrdenYPideLaContrasena()
        AbreEmpresaDemo()
        BorraOrdenDeCupones()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9321, 'P9321', 'PROCESO 9321')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES (9321, 'A9321', 'CORTE 9321', 2.5, 15, 1, 9321), (9322, 'A9322', 'COSTURA 9322', 3, 20, 1, 9321), (9323, 'A9323', 'LIMPIEZA 9323', 1, 0, 4, 0), (9324, 'A9324', 'REPASO 9324', 2, 10, 5, 0)")
        Sql("INSERT INTO tblasignacion (idasig, idactivida, secuencia, costo, idprodu01) VALUES (9321, 9321, 1, 2.5, 2), (9322, 9322, 2, 3, 2)")
        Dim estados As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc=10 AND ident IN (21, 22)").Rows.Count = 0
        If estados Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, depto, ctipodoc, valida) VALUES (21, 'L', 'LIBERADA', '', 10, 0), (22, 'E', 'EN PRODUCCION', '', 10, 0)")
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (9321, 21, 'OP', '', 1)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, idprodu01, seccion, cantidad, producir, orden, folio, cnombrep01, cancel_vir, bcierrecos, seriedoc, tipodoc) " &
            "VALUES (9321, '0', 'MP001', 2, 1, 25, 25, 9321, 'A01', 'MATERIA PRIMA UNO', 0, 0, '', 'OP')")
        If Sql("SELECT Id FROM tblEtiqueta WHERE Tipo = 1").Rows.Count = 0 Then Sql("INSERT INTO tblEtiqueta (Id, Tipo, Descrip, Abrevia, Ancho, Alto) VALUES (9321, 1, 'CUPON PRODUCTIVO 9321', 'CP', 110, 51)")
        Sql("INSERT INTO tblCupones (Id, Id_docto, Cod_barra, Estatus, Tipo_cupon) VALUES (9325, 9322, '9', 0, 1), (9326, 9322, '10', 0, 1)")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmIng22)("M70004", avisos,
                Sub(frm)
                    Assert.Equal("1", CType(Campo(frm, "lblIdTipoCupon"), Label).Text)
                    Using EligeEnBusqueda("9321A01->OP", avisos)
                        Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.StartsWith("búsqueda sin 9321A01->OP", avisos.Single())
                    avisos.Clear()
                    Sql("UPDATE seguimiento SET estado = 22 WHERE cfolio = 9321")
                    Using EligeEnBusqueda("9321A01->OP", avisos)
                        Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                    Assert.Equal("9321", CType(Campo(frm, "TxtIdDocto"), TextBox).Text)
                    Assert.Equal("MP001", CType(Campo(frm, "TxtCodigoProducto"), TextBox).Text)
                    Assert.Equal("25", CType(Campo(frm, "TxtTotalProducir"), TextBox).Text)
                    CType(Campo(frm, "TxtPzaxBulto"), TextBox).Text = "10"
                    Llama(frm, "TxtPzaxBulto_KeyUp", frm, New KeyEventArgs(Keys.D0))
                    Assert.Equal("3", CType(Campo(frm, "txtTotalBultos"), TextBox).Text)
                    For Each c As Control In {"txtTotalBultos", "Label2", "TxtCodigoProducto", "Label1", "TxtNombreProducto", "Label5", "txtFiltro", "Label3", "cmbColumnas"}.Select(Function(n) Campo(frm, n))
                        Assert.True(c.Visible AndAlso c.Parent.ClientRectangle.Contains(c.Bounds) AndAlso Not c.Parent.Controls.Cast(Of Control).TakeWhile(Function(o) o IsNot c).Any(Function(o) o.Visible AndAlso o.Bounds.IntersectsWith(c.Bounds)), c.Name & " tapado o fuera de su grupo")
                    Next
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "otra"
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Assert.Equal("Proporcione la contraseña correcta", CType(Campo(frm, "LblInfo"), Label).Text.Trim)
                    Assert.Equal(0, Sql("SELECT id FROM tblcupones WHERE id_docto = 9321").Rows.Count)
                    ' Con la contraseña: un cupón por bulto (10, 10 y 5 piezas) y actividad, desde el folio de cupones de la configuración.
                    CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Pausa(0.5)
                    Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                    Assert.Equal(6, Sql("SELECT id FROM tblcupones WHERE id_docto = 9321").Rows.Count)
                    Assert.Equal(6, CType(Campo(frm, "DgvCupones"), DataGridView).Rows.Count)
                    ' Imprimir junta los productivos ("0 as duracion") con los improductivos
                    ' ("c.Min_CI as duracion"): la tabla que crea el programa da a las dos el mismo
                    ' tipo. (Imprimir no se llama aquí: escribe la tabla FoxPro del programa de
                    ' etiquetas por VFPOLEDB, y la conexión que Mono no construye tumba el proceso
                    ' al finalizarse.)
                    Dim datos As New CLSdevuelveDts()
                    Assert.Equal(datos.DevuelveDTS("0 as duracion", "tblCupones c", "where c.id_docto = 9321").Tables(0).Columns(0).DataType,
                                 datos.DevuelveDTS("c.Min_CI as duracion", "tblCupones c", "where c.id_docto = 9321").Tables(0).Columns(0).DataType)
                    For Each t As Integer In {2, 3}
                        CType(Campo(frm, "cbTipoCupon"), ComboBox).SelectedValue = CDec(t)
                        Using EligeEnBusqueda("9321A01->OP", avisos)
                            Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
                        End Using
                        CType(Campo(frm, "TxtPzaxBulto"), TextBox).Text = "10"
                        Llama(frm, "TxtPzaxBulto_KeyUp", frm, New KeyEventArgs(Keys.D0))
                        Assert.True(CType(Campo(frm, If(t = 2, "pnlCI", "pnlCE")), Panel).Visible)
                        Using EligeEnBusqueda("A932" & (t + 1), avisos)
                            Llama(frm, If(t = 2, "btnActividad_Click", "btnActExt_Click"), frm, EventArgs.Empty)
                        End Using
                        For Each dato As String In If(t = 2, {"txtCodProceso P9321", "txtIdProceso 9321", "txtCodTiempoImp T1", "txtIdTiempoImp 1", "txtNoCupones 1", "txtMinutosImp 12"}, {"txtCodigoProcesoCE P9321", "txtIdProcesoCE 9321"})
                            CType(Campo(frm, dato.Split(" "c)(0)), TextBox).Text = dato.Split(" "c)(1)
                        Next
                        CType(Campo(frm, "txtPwd"), TextBox).Text = "admin"
                        Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Next
                    Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                    Assert.Equal({"1 6", "2 1", "3 3"}, Sql("SELECT tipo_cupon, COUNT(*) FROM tblcupones WHERE id_docto = 9321 GROUP BY tipo_cupon ORDER BY tipo_cupon").AsEnumerable().Select(Function(r) CInt(r(0)) & " " & CInt(r(1))).ToArray())
                    Assert.Equal(0, Sql("SELECT cod_barra FROM tblcupones WHERE id_docto IN (9321, 9322) GROUP BY cod_barra HAVING COUNT(*) > 1").Rows.Count)
                    ' Cancelar la orden con Filtrar ocultando un cupón (de otro proceso) deja en la bitácora los diez.
                    Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9322, 'P9322', 'PROCESO 9322')")
                    Sql("UPDATE tblcupones SET id_proceso = 9322 WHERE id = (SELECT MAX(id) FROM tblcupones WHERE id_docto = 9321)")
                    Llama(frm, "llenar_grid")
                    CType(Campo(frm, "txtFiltro"), TextBox).Text = "PROCESO 9321"
                    Assert.Equal(9, CType(Campo(frm, "DgvCupones"), DataGridView).Rows.Count)
                    Using ContestaSi(avisos)
                        Llama(frm, "tsbCancelar_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.Equal({"Deseas cancelar la Orden de Produccion"}, avisos.ToArray)
                    Assert.Equal(10, CInt(Sql("SELECT COUNT(*) FROM tblBitacora_Cupones WHERE id_doc = 9321 AND concepto = 'CANCELACIÓN DE CUPÓN'").Rows(0)(0)))
                End Sub)
        Finally
            BorraOrdenDeCupones()
            If estados Then Sql("DELETE FROM tblconceptostk WHERE ctipodoc = 10 AND ident IN (21, 22)")
        End Try
    End Sub

    Private Shared Sub BorraOrdenDeCupones()
        Sql("DELETE FROM tblcupones WHERE id_docto IN (9321, 9322)")
        Sql("DELETE FROM tblBitacora_Cupones WHERE id_doc = 9321")
        Sql("DELETE FROM planea_produccion WHERE ident = 9321")
        Sql("DELETE FROM seguimiento WHERE cfolio = 9321")
        Sql("DELETE FROM tblasignacion WHERE idasig IN (9321, 9322)")
        Sql("DELETE FROM tblactividades WHERE idactivid IN (9321, 9322, 9323, 9324)")
        Sql("DELETE FROM procesos WHERE id_pross IN (9321, 9322)")
        Sql("DELETE FROM tblEtiqueta WHERE Id = 9321")
    End Sub

    ' La celda del clic en la rejilla de la etiqueta es la que Supr borra (FrmEti01_KeyDown lee
    ' lblCoordenada y lblControl).
    <Fact>
    Public Sub ClicEnLaEtiquetaDaColumnaYRenglonDeLaCelda()
        AbreEmpresaDemo()
        Using frm As New FrmEti01   ' cerrada al final: la opción del menú abre otra
            frm.Show()
            Dim tlp As TableLayoutPanel = CType(Campo(frm, "tlpPie"), TableLayoutPanel)
            Dim anchos() As Integer = tlp.GetColumnWidths()
            Dim altos() As Integer = tlp.GetRowHeights()
            Dim dato As New Label With {.Text = "Producto"}
            tlp.Controls.Add(dato, 1, 0)
            Llama(frm, "ObtieneCoordenada", tlp, New MouseEventArgs(MouseButtons.Left, 1, anchos(0) + 2, 2, 0))
            Assert.Equal("1,0", CType(Campo(frm, "lblCoordenada"), Label).Text)
            Assert.Equal("tlpPie", CType(Campo(frm, "lblControl"), Label).Text)
            Assert.Equal("Producto", CType(Campo(frm, "lblSelect"), Label).Text)
            Llama(frm, "ObtieneCoordenada", tlp, New MouseEventArgs(MouseButtons.Left, 1, 2, altos(0) + 2, 0))
            Assert.Equal("0,1", CType(Campo(frm, "lblCoordenada"), Label).Text)
            Assert.Equal("", CType(Campo(frm, "lblSelect"), Label).Text)
        End Using
    End Sub


    ' Configuración de etiqueta desde el menú: el cupón productivo (Id 1) carga su diseño con el pie
    ' en la etiqueta, dos datos arrastrados de la lista caen en el encabezado y en el pie, y Guardar
    ' los deja en Col1 y Col8 con el ancho, que otro tipo de cupón no toma.
    <Fact>
    Public Sub EtiquetaDelCuponProductivoSeGuarda()
        AbreEmpresaDemo()
        Dim previas As DataTable = Sql("SELECT Id, Col1, Col8, Ancho, Alto FROM tblEtiqueta")
        If previas.Select("Id = 1").Length = 0 Then Sql("INSERT INTO tblEtiqueta (Id, Descrip, Ancho, Alto) VALUES (1, 'Cupón productivo 9840', 110, 51)")
        Sql("UPDATE tblEtiqueta SET Col1 = NULL, Col8 = NULL WHERE Id = 1")   ' las dos celdas, vacías
        Sql("INSERT INTO tblEtiqueta (Id, Descrip, Ancho, Alto) VALUES (9849, 'Cupón 9849', 77, 33)")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmEti01)("M70005", avisos,
                Sub(frm)
                    Llama(frm, "tsmProductivo_Click", frm, EventArgs.Empty)
                    Assert.Equal("1", CType(Campo(frm, "lblTipo"), Label).Text)
                    Dim pie As TableLayoutPanel = CType(Campo(frm, "tlpPie"), TableLayoutPanel)
                    Assert.Same(pie, CType(Campo(frm, "tlpBase"), TableLayoutPanel).GetControlFromPosition(0, 1))
                    ' Lo que entrega soltar un dato de la lista sobre la celda (columna, renglón) de la rejilla.
                    Dim suelta = Sub(rejilla As String, columna As Integer, renglon As Integer, dato As String)
                                     Dim tlp As TableLayoutPanel = CType(Campo(frm, rejilla), TableLayoutPanel)
                                     Dim punto As Drawing.Point = tlp.PointToScreen(New Drawing.Point(tlp.GetColumnWidths().Take(columna).Sum() + 3, tlp.GetRowHeights().Take(renglon).Sum() + 3))
                                     Llama(frm, rejilla & "_DragDrop", tlp, New DragEventArgs(New DataObject(DataFormats.Text, dato), 0, punto.X, punto.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                                 End Sub
                    suelta("tlpEncabezado", 0, 0, "Orden de producción")
                    suelta("tlpPie", 1, 0, "Piezas")
                    CType(Campo(frm, "nudAncho"), NumericUpDown).Value = 120
                    Using si As Timer = ContestaSi(avisos)
                        Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.Equal("Piezas", pie.GetControlFromPosition(1, 0).Text)   ' vuelto a cargar de lo guardado
                End Sub)
            Assert.Equal({"¿Deseas guardar los cambios relizados?"}, avisos)
            Dim dt As DataTable = Sql("SELECT Col1, Col8, Ancho FROM tblEtiqueta WHERE Id = 1")
            Assert.Equal("Orden de producción", dt.Rows(0)("Col1").ToString)
            Assert.Equal("Piezas", dt.Rows(0)("Col8").ToString)
            Assert.Equal(120, CInt(dt.Rows(0)("Ancho")))
            Assert.Equal(77, CInt(Sql("SELECT Ancho FROM tblEtiqueta WHERE Id = 9849").Rows(0)(0)))
        Finally
            Sql("DELETE FROM tblEtiqueta WHERE Id = 9849")
            If previas.Select("Id = 1").Length = 0 Then Sql("DELETE FROM tblEtiqueta WHERE Id = 1")
            For Each r As DataRow In previas.Rows
                Sql("UPDATE tblEtiqueta SET Col1=@p1, Col8=@p2, Ancho=@p3, Alto=@p4 WHERE Id=@p0", r("Id"), r("Col1"), r("Col8"), r("Ancho"), r("Alto"))
            Next
        End Try
    End Sub

    ' Nómina por operario (FrmRptDsj01 como la abre el menú): un cupón de 10 piezas a 2.5 capturado
    ' por el operario da un renglón con 10 unidades y 25 de pago, y el libro se llena sin error.
    <Fact>
    Public Sub NominaPorOperarioSumaPiezasPorCostoDeLaActividad()
        AbreEmpresaDemo()
        BorraNomina()
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper) VALUES (9841, '9841', 'Operario 9841')")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act) VALUES (9842, 'ACT9842', 'Rebabeo', 2.5, 3, 1)")
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9848, 'P9848', 'Proceso 9848')")
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre, proceso) VALUES (9843, 'M9843', 'Molde 9843', 'P9848')")
        Sql("INSERT INTO tblasignacion (idasig, idmolde, idactivida, secuencia, costo, idprodu01) VALUES (9844, 9843, 9842, 1, 2.5, 1)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, orden, folio, tipodoc, seriedoc, seccion) VALUES (9845, '0', 'C9845', 9845, 'A01', 'OP', '', 1)")
        Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon) VALUES (9846, 9845, 1, 9842, 10, 1)")
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, cupones, fecha, fechatra, horacap) VALUES (9847, 9847, 9841, 9846, @p0, @p0, '10:00')", New Date(2030, 3, 5))
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptDsj01
                frm.Show()
                ' Al abrir, incidencia no es 0 y Aceptar se niega hasta que se escoge un rango o se
                ' quita un filtro: se marca, se quita y se vuelve a marcar el de operario.
                Dim porOperario As CheckBox = CType(Campo(frm, "chkOperario"), CheckBox)
                porOperario.Checked = True : porOperario.Checked = False : porOperario.Checked = True
                CType(Campo(frm, "txtOperarioIni"), TextBox).Text = "9841"
                CType(Campo(frm, "txtOperarioIniId"), TextBox).Text = "9841"
                CType(Campo(frm, "txtOperarioFin"), TextBox).Text = "9841"
                CType(Campo(frm, "txtOperarioFinId"), TextBox).Text = "9841"
                Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                Dim grid As DataGridView = CType(Campo(frm, "DgvReporte"), DataGridView)
                Assert.Empty(avisos)
                Assert.Equal(1, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Assert.Equal("9845A01->OP", grid.Item(5, 0).Value.ToString)
                Assert.Equal(10.0, CDbl(grid.Item(6, 0).Value))
                Assert.Equal(25.0, CDbl(grid.Item(8, 0).Value))
            End Using
        Finally
            BorraNomina()
        End Try
    End Sub

    Private Shared Sub BorraNomina()
        Sql("DELETE FROM tblcapturaoper WHERE ident = 9847")
        Sql("DELETE FROM tblcupones WHERE id = 9846")
        Sql("DELETE FROM planea_produccion WHERE ident = 9845")
        Sql("DELETE FROM tblasignacion WHERE idasig = 9844")
        Sql("DELETE FROM moldes WHERE id_molde = 9843")
        Sql("DELETE FROM tblactividades WHERE idactivid = 9842")
        Sql("DELETE FROM tbloperarios WHERE idoperario = 9841")
        Sql("DELETE FROM procesos WHERE id_pross = 9848")
    End Sub

    ' Nómina diaria (FrmRptDsj03): sin filtro de operario ni de proceso Aceptar (thrReporte, lo que
    ' corre su hilo) avisa y no toca las rejillas. Con los operarios 9849 a 9850, sin capturas, da su
    ' aviso "No hay elemntos que mostrar" y un libro sin renglones de operario (antes "Object
    ' reference not set…" tras MINUTOS e IMPORTE). Con el operario 9853 (F3), sin detalle, termina
    ' sobre sus dos capturas de hoy como las dejan Cupón productivo y Asignación de cupones (con los
    ' minutos de la actividad): el resumen da sus renglones y el libro, las dos actividades y los tres
    ' renglones del operario. Con operario y proceso marcados también termina.
    <Fact>
    Public Sub NominaDiariaSinFiltroAvisaYConOperarioTermina()
        AbreEmpresaDemo()
        BorraNominaDiaria()
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9852, 'P9852', 'Costura 9852')")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper, idproces) VALUES (9853, '9853', 'Operario 9853', 9852), (9849, '9849', 'Operario 9849', 9852), (9850, '9850', 'Operario 9850', 9852)")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act, idproce) VALUES (9854, 'ACT9854', 'Corte 9854', 2.5, 3, 1, 9852), (9855, 'ACT9855', 'Pegado 9855', 1.75, 2, 1, 9852)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, orden, folio, tipodoc, seriedoc, seccion) VALUES (9856, '0', 'C9856', 9856, 'A01', 'OP', '', 1)")
        Sql("INSERT INTO transacciodocto (iddocto, folio, concep, muestra) VALUES (9857, 9856, 'OP', 0)")
        Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_bulto, num_piezas, tipo_cupon, estatus, min_ci) VALUES (9858, 9856, 1, 9854, 1, 12.5, 1, 1, 0), (9859, 9856, 1, 9855, 1, 7.25, 1, 1, 0)")
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idactivida, cupones, fecha, fechatra, horacap, cancela, cost_act, minu_act, jornamin, comidmin) VALUES (9858, 9858, 9853, 9854, 9858, @p0, @p0, '10:00', 0, 2.5, 3, 480, 60), (9859, 9858, 9853, 9855, 9859, @p0, @p0, '10:05', 0, 1.75, 2, 480, 60)", Today)
        Dim antes As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx"))
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptDsj03
                frm.Show()
                Dim resumen As DataGridView = CType(Campo(frm, "dgvReporteResumen"), DataGridView)
                resumen.Rows.Add("9851")
                Llama(frm, "thrReporte")
                Assert.Contains("No se ha selecionado ningún filtro", avisos)
                Assert.Equal("9851", resumen.Item(0, 0).Value)
                avisos.Clear()
                CType(Campo(frm, "CheckBox1"), CheckBox).Checked = True
                CType(Campo(frm, "chkDetalle"), CheckBox).Checked = False
                Using EligeEnBusqueda("9849", avisos)
                    Llama(frm, "btnOper1_Click", frm, EventArgs.Empty)
                End Using
                Using EligeEnBusqueda("9850", avisos)
                    Llama(frm, "btnOper2_Click", frm, EventArgs.Empty)
                End Using
                Llama(frm, "thrReporte")
                Assert.Equal({"No hay elemntos que mostrar"}, avisos)
                Assert.DoesNotContain(IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) Not antes.Contains(f)), Function(f) New ClosedXML.Excel.XLWorkbook(f).Worksheet(1).Search("MINUTOS").Any())
                avisos.Clear()
                Using EligeEnBusqueda("9853", avisos)
                    Llama(frm, "btnOper1_Click", frm, EventArgs.Empty)
                End Using
                Using EligeEnBusqueda("9853", avisos)
                    Llama(frm, "btnOper2_Click", frm, EventArgs.Empty)
                End Using
                Llama(frm, "thrReporte")
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                Assert.Equal({"9853", "MINUTOS", "IMPORTE", "% EFIC"}, resumen.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(CStr(r.Cells(5).Value), CStr(r.Cells(0).Value))).ToArray())
                CType(Campo(frm, "CheckBox2"), CheckBox).Checked = True
                Llama(frm, "thrReporte")
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                Assert.Equal("9853", resumen.Item(0, 0).Value)
            End Using
            ' El libro nuevo de la carpeta temporal que lleva al operario (otras corridas también escriben LibroN.xlsx ahí).
            Dim hoja = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) Not antes.Contains(f)).Select(Function(f) New ClosedXML.Excel.XLWorkbook(f)).First(Function(l) l.Worksheet(1).Search("Operario 9853").Any()).Worksheet(1)
            Assert.NotNull(hoja.Search("Corte 9854").FirstOrDefault())
            Assert.NotNull(hoja.Search("Pegado 9855").FirstOrDefault())
            Assert.Equal(3, {"MINUTOS", "IMPORTE", "% EFIC"}.Count(Function(texto) hoja.CellsUsed().Any(Function(c) c.GetString() = texto)))
        Finally
            BorraNominaDiaria()
        End Try
    End Sub

    Private Shared Sub BorraNominaDiaria()
        Sql("DELETE FROM tblcapturaoper WHERE ident IN (9858, 9859)")
        Sql("DELETE FROM tblcupones WHERE id IN (9858, 9859)")
        Sql("DELETE FROM transacciodocto WHERE iddocto = 9857")
        Sql("DELETE FROM planea_produccion WHERE ident = 9856")
        Sql("DELETE FROM tblactividades WHERE idactivid IN (9854, 9855)")
        Sql("DELETE FROM tbloperarios WHERE idoperario IN (9849, 9850, 9853)")
        Sql("DELETE FROM procesos WHERE id_pross = 9852")
    End Sub

    ' Eficiencias y pago (FrmRpDsj07) por fechas con detalle por día, desde el operario 9862 tecleado:
    ' 10 y 4 piezas de 3 minutos a 2.5 en dos folios del martes, jornadas de 480 - 60 minutos, dan 42
    ' minutos productivos de 840, 5% y 75 + 30 de pago ese martes, en el libro que deja la exportación;
    ' el operario 9860, antes del tecleado, no sale.
    <Fact>
    Public Sub EficienciaYPagoDelOperarioSalenEnElLibro()
        AbreEmpresaDemo()
        BorraEficiencias()
        Dim dia As New Date(2020, 3, 3)   ' martes
        Sql("INSERT INTO procesos (id_pross, clave, nombre) VALUES (9861, 'P9861', 'Ensamble 9861')")
        Sql("INSERT INTO tbloperarios (idoperario, codoper, nomoper, idproces) VALUES (9862, '9862', 'Operario 9862', 9861), (9860, '9860', 'Operario 9860', 9861)")
        Sql("INSERT INTO tblactividades (idactivid, codactiv, nomactiv, costactiv, minactiv, tipo_act) VALUES (9863, 'ACT9863', 'Armado', 2.5, 3, 1)")
        Sql("INSERT INTO planea_produccion (ident, padre, codigo, orden, folio, tipodoc, seriedoc, seccion) VALUES (9864, '0', 'C9864', 9864, 'A01', 'OP', '', 1)")
        Sql("INSERT INTO transacciodocto (iddocto, folio, concep, muestra) VALUES (9865, 9864, 'OP', 0)")
        Sql("INSERT INTO tblcupones (id, id_docto, id_prod, id_act, num_piezas, tipo_cupon, min_ci) VALUES (9866, 9864, 1, 9863, 10, 1, 0), (9869, 9864, 1, 9863, 4, 1, 0)")
        Sql("INSERT INTO tblcapturaoper (ident, folio, idoperador, idactivida, cupones, fecha, fechatra, horacap, cancela, cost_act, minu_act, jornamin, comidmin) VALUES (9867, 9867, 9862, 9863, 9866, @p0, @p0, '10:00', 0, 2.5, 3, 480, 60), " &
            "(9869, 9869, 9862, 9863, 9869, @p0, @p0, '11:00', 0, 2.5, 3, 480, 60), (9870, 9870, 9860, 9863, 9866, @p0, @p0, '12:00', 0, 2.5, 3, 480, 60)", dia)
        ' Sin semanas del año en curso la forma no carga los rangos.
        Dim sinSemana As Boolean = Sql("SELECT id FROM tblcalendario WHERE anio=@p0", Now.Year).Rows.Count = 0
        If sinSemana Then Sql("INSERT INTO tblcalendario (id, numsemana, diaini, diafin, anio) VALUES (9868, 1, @p0, @p1, @p2)", New Date(Now.Year, 1, 1), New Date(Now.Year, 1, 7), Now.Year)
        Sql("UPDATE tblconfiguraciontk SET valor=20 WHERE ctipodoc=662 AND ident=70")
        OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
        Dim antes As Date = Now
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRpDsj07
                frm.Show()
                CType(Campo(frm, "rdbFecha"), RadioButton).Checked = True
                CType(Campo(frm, "dtpFechaI"), DateTimePicker).Value = dia.AddDays(-1)
                CType(Campo(frm, "dtpFechaF"), DateTimePicker).Value = dia.AddDays(5)
                CType(Campo(frm, "chkFirma"), CheckBox).Checked = True
                CType(Campo(frm, "txtCodOperIni"), TextBox).Text = "9862"
                Llama(frm, "txtCodOperIni_LostFocus", frm, EventArgs.Empty)
                Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
            End Using
            Assert.Empty(avisos)
            ' La exportación guarda el libro en la carpeta temporal (LibroN.xlsx); otras pruebas también.
            Dim hoja = (From f In IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx")
                        Where IO.File.GetLastWriteTime(f) >= antes.AddSeconds(-1)
                        Select New ClosedXML.Excel.XLWorkbook(f).Worksheet(1)).Single(Function(h) h.Search("Operario 9862").Any())
            Assert.Empty(hoja.Search("Operario 9860"))
            Assert.Equal({"9862", "Operario 9862", "Ensamble 9861", "5.00%", "840", "42", "0", "105", "0", "0", "0", "0", "0", "105"}, hoja.Search("Operario 9862").Single().WorksheetRow().CellsUsed().Select(Function(x) x.GetString()).ToArray())
        Finally
            If sinSemana Then Sql("DELETE FROM tblcalendario WHERE id = 9868")
            Sql("UPDATE tblconfiguraciontk SET valor=0 WHERE ctipodoc=662 AND ident=70")
            BorraEficiencias()
        End Try
    End Sub

    Private Shared Sub BorraEficiencias()
        Sql("DELETE FROM tblcapturaoper WHERE ident IN (9867, 9869, 9870)")
        Sql("DELETE FROM tblcupones WHERE id IN (9866, 9869)")
        Sql("DELETE FROM transacciodocto WHERE iddocto = 9865")
        Sql("DELETE FROM planea_produccion WHERE ident = 9864")
        Sql("DELETE FROM tblactividades WHERE idactivid = 9863")
        Sql("DELETE FROM tbloperarios WHERE idoperario IN (9860, 9862)")
        Sql("DELETE FROM procesos WHERE id_pross = 9861")
    End Sub
End Class
