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
End Class
