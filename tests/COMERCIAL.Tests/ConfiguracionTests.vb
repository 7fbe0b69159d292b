Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Configuración: permisos por usuario (FrmCng00 → tblaccesostks), el menú habilitado por esos
' permisos (CLSConfiguraControl.configuraMenu) y la autorización de procesos (FrmCng01 →
' tbl00001tk.autoproces), contra la empresa demo del SQL Server sustituto (stubs/sqlserver).
Public Class ConfiguracionTests

    Private Shared Sub Asigna(obj As Object, campo As String, valor As Object)
        obj.GetType().GetField(campo, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(obj, valor)
    End Sub

    Private Shared Function Accesos(idUser As Integer) As String()
        Dim dt As DataTable = New CLSdevuelveDts().DevuelveDTS("idacceso", "tblaccesostks", "WHERE iduser=" & idUser & " ORDER BY idacceso").Tables(0)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim).ToArray()
    End Function

    <Fact>
    Public Sub GuardarPermisosDeFrmCng00DejaLasOpcionesMarcadasEnTblaccesostks()
        AbreEmpresaDemo()
        Using frm As New FrmCng00
            Call New CLSConfiguraControl().Permisos(Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal, frm.TreeView1, New String() {})
            Dim permisos As TreeNode = frm.TreeView1.Nodes.Find("M80004", True)(0)
            permisos.Checked = True
            permisos.Parent.Checked = True
            frm.txtNCliente.Text = "USUARIO PRUEBA"
            Asigna(frm, "IDuser", 7)
            Llama(frm, "tstGuardar_Click", frm.tstGuardar, EventArgs.Empty)
        End Using
        Assert.Equal(New String() {"M80000", "M80004"}, Accesos(7))
    End Sub

    <Fact>
    Public Sub GuardarSinOpcionesMarcadasNoBorraLosPermisosAnteriores()
        AbreEmpresaDemo()
        Using frm As New FrmCng00
            Asigna(frm, "IDuser", 9)
            Llama(frm, "GuardaPermisos", "M85000,M85001", 0)
            Call New CLSConfiguraControl().Permisos(Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal, frm.TreeView1, New String() {})
            frm.txtNCliente.Text = "USUARIO PRUEBA"
            Llama(frm, "tstGuardar_Click", frm.tstGuardar, EventArgs.Empty)
        End Using
        Assert.Equal(New String() {"M85000", "M85001"}, Accesos(9))
    End Sub

    <Fact>
    Public Sub ConfiguraMenuHabilitaSoloLasOpcionesPermitidas()
        AbreEmpresaDemo()
        Using frm As New FrmCng00
            Asigna(frm, "IDuser", 8)
            Llama(frm, "GuardaPermisos", "M80000,M80002", 0)
        End Using
        Dim menu As MenuStrip = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal
        Call New CLSConfiguraControl().configuraMenu(menu, 8)
        Dim todos = menu.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripItem).Concat({g})).ToList()
        Dim item = Function(nombre As String) todos.First(Function(i) i.Name = nombre)
        Assert.True(item("M80000").Enabled)
        Assert.True(item("M80002").Enabled)
        Assert.False(item("M80004").Enabled)
        Assert.False(item("M10000").Enabled)
    End Sub

    <Fact>
    Public Sub AutorizarProcesosEnFrmCng01GuardaLaSumaDeLosValoresEnAutoproces()
        AbreEmpresaDemo()
        ' Un proceso autorizable (tblconfiguraciontk ctipodoc 110) con su valor.
        Dim mantto As New ClsManttoTablas
        mantto.operacion("DELETE FROM tblconfiguraciontk WHERE ctipodoc=110 AND ident=91")
        mantto.operacion("INSERT INTO tblconfiguraciontk(ident, valor, descrip, validar, ctipodoc) VALUES (91, 4, 'Proceso de prueba', 0, 110)")
        Using frm As New FrmCng01
            Asigna(frm, "rutactual", "adEmpresaDemo")
            Asigna(frm, "rutatemp", "CompacWAdmin")
            Llama(frm, "CargarUsuarios")
            Llama(frm, "CargarProcesos")
            Dim usuarios As DataTable = frm.GetType().GetField("dttAutorUsuarios", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
            Dim procesos As DataTable = frm.GetType().GetField("dttAutorProcesos", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
            frm.CreateControl()
            frm.dgvAutorUsuarios.DataSource = usuarios
            frm.dgvAutorProcesos.DataSource = procesos
            usuarios.AcceptChanges()
            Dim esperado As Integer = CInt(procesos.Rows(0)("valor"))
            procesos.Rows(0)("autoproces") = "True"
            frm.dgvAutorUsuarios.CurrentCell = frm.dgvAutorUsuarios(0, 0)
            Llama(frm, "AgregarAutorProcesos")
            Dim idUser As Integer = CInt(usuarios.Rows(0)("iduser"))
            Llama(frm, "GuardarAutorProcesUsuarios")
            OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
            Dim guardado As String = New CLSdevuelveDts().DevuelveValor("autoproces", "tbl00001tk", "WHERE iduser=" & idUser, "I")
            Call New ClsManttoTablas().operacion("UPDATE tbl00001tk SET autoproces=0 WHERE iduser=" & idUser)
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
            mantto.operacion("DELETE FROM tblconfiguraciontk WHERE ctipodoc=110 AND ident=91")
            Assert.Equal(CStr(esperado), guardado)
        End Using
    End Sub

    ' Alta de usuario (FrmGen07: Nuevo, datos, Guardar) en tbl00001tk de CompacWAdmin.
    <Fact>
    Public Sub UsuarioNuevoDeFrmGen07SeGuardaEnTbl00001tk()
        AbreEmpresaDemo()
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Sql("DELETE FROM tbl00001tk WHERE clave = @p0", "USRT")
        ' Sin Dispose: su HandleDestroyed llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmGen07
        Try
            Llama(frm, "FrmUsuarios_Load", frm, EventArgs.Empty)
            Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "txtClave"), TextBox).Text = "USRT"
            CType(Campo(frm, "txtNombre"), TextBox).Text = "ANA"
            CType(Campo(frm, "txtPaterno"), TextBox).Text = "PEREZ"
            CType(Campo(frm, "txtCorreo"), TextBox).Text = "ana@ejemplo.mx"
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            frm.Hide()
            Dim dt As DataTable = Sql("SELECT nombre, paterno, email, puerto, acceso FROM tbl00001tk WHERE clave = @p0", "USRT")
            Sql("DELETE FROM tbl00001tk WHERE clave = @p0", "USRT")
            Assert.Equal("ANA", dt.Rows(0)("nombre").ToString.Trim)
            Assert.Equal("PEREZ", dt.Rows(0)("paterno").ToString.Trim)
            Assert.Equal("ana@ejemplo.mx", dt.Rows(0)("email").ToString.Trim)
            Assert.Equal(25, CInt(dt.Rows(0)("puerto")))
        Finally
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        End Try
    End Sub

End Class
