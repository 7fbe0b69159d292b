Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Destajo, cupones y etiquetas (issue 14): calendario de semanas (FrmGen24), actividades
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
        CType(Campo(frm, "cmbDiaSem"), ComboBox).SelectedIndex = 1   ' semanas que cierran en domingo
        Llama(frm, "btnGenerar_Click", frm, EventArgs.Empty)
        Dim semanas As DataGridView = CType(Campo(frm, "dgvSemanas"), DataGridView)
        Assert.Equal(New Date(2031, 1, 5), CDate(semanas.Rows(0).Cells(2).Value))
        Assert.Equal(New Date(2031, 1, 6), CDate(semanas.Rows(1).Cells(1).Value))
        Llama(frm, "escribeSql")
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

    ' FrmGen22 no tenía InitializeComponent: se abre con su diseño, sus ayudantes y el folio que
    ' sigue al último capturado.
    <Fact>
    Public Sub AsignacionDeCuponesAbreConElFolioSiguiente()
        AbreEmpresaDemo()
        ' Minutos de comida (661) y de jornada (663) del día, de la configuración de destajos.
        Dim dia As String = {"DOMINGO", "LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO"}(CInt(Now.DayOfWeek))
        Dim agregados As New List(Of Integer)
        For Each tipo As Integer In {661, 663}
            If Sql("SELECT valor FROM tblconfiguraciontk WHERE ctipodoc=@p0 AND descrip=@p1", tipo, dia).Rows.Count = 0 Then
                Sql("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (9130,@p0,@p1,0,@p2)", If(tipo = 661, 60, 480), dia, tipo)
                agregados.Add(tipo)
            End If
        Next
        Dim ultimo As String = New CLSdevuelveDts().DevuelveValor("max(folio) folio", "tblcapturaoper", "", "S").Trim
        Dim frm As New FrmGen22
        Try
            frm.Show()
        Finally
            For Each tipo As Integer In agregados
                Sql("DELETE FROM tblconfiguraciontk WHERE ident=9130 AND ctipodoc=@p0", tipo)
            Next
        End Try
        Dim esperado As Integer = If(ultimo = "NULL" OrElse ultimo = "", 1, CInt(ultimo) + 1)
        Assert.Equal(esperado.ToString, CType(Campo(frm, "txtFolio"), TextBox).Text)
        Dim asignacion As DataGridView = CType(Campo(frm, "dgvAsignacion"), DataGridView)
        Assert.Equal(20, asignacion.Columns.Count)
        Assert.Equal(12, asignacion.Columns("cFechaLab").Index)
        Assert.Equal(11, CType(Campo(frm, "lblDst1"), List(Of Label)).Count)
        Dim jornada As Double = CDbl(CType(Campo(frm, "txtMinJornadas"), TextBox).Text) - CDbl(CType(Campo(frm, "txtMinComida"), TextBox).Text)
        Assert.Equal(jornada, CDbl(CType(Campo(frm, "txtTotalJor"), TextBox).Text))
    End Sub

    ' La celda del clic en la rejilla de la etiqueta es la que Supr borra (FrmEti01_KeyDown lee
    ' lblCoordenada y lblControl).
    <Fact>
    Public Sub ClicEnLaEtiquetaDaColumnaYRenglonDeLaCelda()
        AbreEmpresaDemo()
        Dim frm As New FrmEti01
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
    End Sub
End Class
