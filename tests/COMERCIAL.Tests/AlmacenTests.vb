Imports System.Reflection
Imports Xunit

' Almacén (issue 9): reglas de las formas de distribución de inventario.
Public Class AlmacenTests
    ' FrmAlm07 habilita sus partes por el menú ya ajustado a los permisos del usuario: una opción
    ' deshabilitada niega el acceso (1), una habilitada o ausente lo deja (0).
    <Fact>
    Public Sub AccesoFrmSigueAlMenuDelUsuario()
        Dim principal = COMERCIAL.My.MyProject.Forms.FrmPrincipal
        Dim opcion As ToolStripMenuItem = Nothing
        For Each grupo As ToolStripMenuItem In principal.tsmPrincipal.Items
            For Each item As ToolStripItem In grupo.DropDownItems
                If item.Name = "M40010" Then opcion = CType(item, ToolStripMenuItem)
            Next
        Next
        Dim frm As New COMERCIAL.FrmAlm07
        Dim acceso = GetType(COMERCIAL.FrmAlm07).GetMethod("gFun_AccesoFrm", BindingFlags.Instance Or BindingFlags.NonPublic)
        opcion.Enabled = False
        Assert.Equal(1, acceso.Invoke(frm, New Object() {opcion.Text}))
        opcion.Enabled = True
        Assert.Equal(0, acceso.Invoke(frm, New Object() {opcion.Text}))
        Assert.Equal(0, acceso.Invoke(frm, New Object() {"Distribución de Rendimientos"}))
    End Sub

    ' FrmGen01: el lote se crea con las unidades capturadas y una segunda carga las reemplaza.
    <Fact>
    Public Sub CargaDeInventarioPorLoteCreaYActualizaElLote()
        AbreEmpresaDemo()
        COMERCIAL.ClsFuncionesTK.ConsultaParametros("DELETE FROM acumuladolotestk WHERE lote = @p0", "LT-GEN01")
        Using frm As New COMERCIAL.FrmGen01
            frm.Show()
            frm.txtCodigo.Text = "MP001"
            frm.cmbAlmacen.SelectedIndex = 1
            frm.txtLote.Text = "LT-GEN01"
            frm.txtCantidad.Text = "25"
            Assert.True(frm.Guardar())
            frm.txtCantidad.Text = "30"
            Assert.True(frm.Guardar())
            frm.txtCodigo.Text = "NOEXISTE"
            Assert.False(frm.Guardar())
            Assert.Equal("No existe el producto", frm.LblInfo.Text)
        End Using
        Dim dt = COMERCIAL.ClsFuncionesTK.ConsultaParametros("SELECT Cidprodu01, Cunidades, Cidalmacen FROM acumuladolotestk WHERE lote = @p0", "LT-GEN01")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(2D, CDec(dt.Rows(0)(0)))
        Assert.Equal(30D, CDec(dt.Rows(0)(1)))
        Assert.Equal(2D, CDec(dt.Rows(0)(2)))
    End Sub

    ' FrmAlm06: su InitializeComponent arma los grids y su Load llena los almacenes de la materia prima.
    <Fact>
    Public Sub DistribucionSalidasAbreConLosAlmacenesDeLaEmpresa()
        AbreEmpresaDemo()
        Using frm As New COMERCIAL.FrmAlm06
            frm.Show()
            Assert.Equal(2, frm.cAlmacen.Items.Count)
            Assert.Equal(13, frm.DgvEntradas.Columns.Count)
            Assert.Equal("Salida", OdbConnection.tipoMovimiento)
        End Using
    End Sub
End Class
