Imports System.Reflection
Imports Xunit

' El programa tiene una sola conexión compartida (OdbConnection.SQLConnection): las pruebas que usan
' la base no pueden correr a la vez.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Inicio por la ruta SQL contra el SQL Server suplente (stubs/sqlserver, start.sh): acceso del
' usuario sembrado y apertura de la empresa sembrada con las clases del programa, y las reglas en
' que descansa (ruta de datos por tipo de sistema, texto SQL de DevuelveDTS).
Public Class InicioTests

    ' La instancia por omisión (My.Forms) de la ventana principal, la que usa el programa.
    Private Shared ReadOnly Property Principal As FrmPrincipal
        Get
            Return Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal
        End Get
    End Property

    Private Shared Sub ServidorSuplente()
        OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
        OdbConnection.sInstancia = InstanciaSuplente()
        OdbConnection.sUsuario = "sa"
        OdbConnection.sPassword = "x"
        OdbConnection.sBaseDatos = "CompacWAdmin"
    End Sub

    <Fact>
    Public Sub AccedeYAbreLaEmpresaSembrada()
        ServidorSuplente()
        Dim acceso As New FrmAcceso
        Assert.False(acceso.ValidaClave("no-es-clave"))
        Assert.True(acceso.ValidaClave("admin"))
        Assert.Equal(1, Principal.Usuario)
        Assert.Equal("1", Principal.Susuario)

        Dim empresas As New FrmGen001_Empresas
        empresas.Show()   ' Load: lista las empresas de la base general
        Dim grd As DataGridView = CType(empresas.Controls("GrdEmpresas"), DataGridView)
        Assert.Equal("EMPRESA DEMO SA DE CV", grd.Rows(0).Cells("Cnombree01").Value.ToString.Trim)
        GetType(FrmGen001_Empresas).GetMethod("SeleccionaEmpresa", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(empresas, Nothing)

        Assert.Equal("adEmpresaDemo", Principal.PRutaEmpresa)
        Assert.Equal(2, OdbConnection.iIdEmpresa)
        Dim tablas As New ClsGeneraTablas
        Assert.True(tablas.existeTabla("tblaccesostks", "adEmpresaDemo"))
        Assert.True(tablas.existeTabla("planea_produccion", "adEmpresaDemo"))

        ' Al abrir la empresa, verifica_datos da al usuario 1 las opciones del menú (tblActualiza);
        ' el menú sigue a tblaccesostks: sin la fila de una opción, queda deshabilitada.
        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        Dim mantto As New ClsManttoTablas
        Principal.ConfiguraPermisos()
        Assert.True(Principal.tsmPrincipal.Items.Item("M10000").Enabled)
        mantto.operacion("DELETE FROM tblaccesostks WHERE iduser=1 AND idacceso='M10000'")
        Try
            Principal.ConfiguraPermisos()
            Assert.False(Principal.tsmPrincipal.Items.Item("M10000").Enabled)
            Assert.True(Principal.tsmPrincipal.Items.Item("M90000").Enabled)
        Finally
            mantto.operacion("INSERT INTO tblaccesostks (iduser,idacceso,operacion,edoitem) VALUES (1,'M10000',0,1)")
        End Try
    End Sub

    ' En AdminPAQ el inicio pasa por la licencia (Librerias.SL): sin AdminPAQ instalado avisa, la rechaza
    ' (Application.Exit) y el programa termina sin otro aviso ni error, sin llegar al acceso.
    <Fact>
    Public Sub ElInicioEnAdminPaqTerminaEnSilencioSiLaLicenciaRechaza()
        Dim tipos As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        Dim habia As Microsoft.Win32.RegistryKey = tipos.OpenSubKey(".xlns\xl360sys")
        Dim tipo As Object = habia?.GetValue("tipoSys")
        ' La ventana nueva agrega su aviso de errores (ThreadException); al final queda el de antes.
        Dim avisoDeErrores As FieldInfo = GetType(Application).GetField("ThreadException", BindingFlags.Static Or BindingFlags.NonPublic)
        Dim antes As Object = avisoDeErrores.GetValue(Nothing)
        tipos.CreateSubKey(".xlns\xl360sys").SetValue("tipoSys", "AdminPAQ")
        ' Application.Exit cierra toda forma abierta: las que otras pruebas dejaron ocultas se desechan antes.
        Using CierraAvisos(New List(Of String))
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                f.Dispose()
            Next
        End Using
        Dim avisos As New List(Of String)
        Dim frm As New FrmPrincipal
        Try
            Using CierraAvisos(avisos)
                frm.Show()
                Pausa(0.5)
            End Using
            Assert.Equal({"No se encuentra instalado AdminPaq"}, avisos.ToArray())
            Assert.True(frm.IsDisposed)
        Finally
            avisoDeErrores.SetValue(Nothing, antes)
            If habia Is Nothing Then
                tipos.DeleteSubKeyTree(".xlns\xl360sys", False)
            ElseIf tipo Is Nothing Then
                tipos.CreateSubKey(".xlns\xl360sys").DeleteValue("tipoSys", False)
            Else
                tipos.CreateSubKey(".xlns\xl360sys").SetValue("tipoSys", tipo)
            End If
            OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
        End Try
    End Sub

    ' Primer inicio, Seleccionar sistema de gestión (FrmGen18): Aceptar sin elegir no escribe nada (el siguiente
    ' inicio la vuelve a mostrar) y el programa termina (la ventana principal se cierra); elegir LORLEREL i
    ' COMERCIAL y Aceptar la guarda aunque la llave ya exista.
    <Fact>
    Public Sub SistemaDeGestionSeGuardaSoloSiSeElige()
        Dim tipos As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        Dim tipo As Object = tipos.OpenSubKey(".xlns\xl360sys")?.GetValue("tipoSys")
        tipos.DeleteSubKeyTree(".xlns\xl360sys", False)
        Dim avisoDeErrores As FieldInfo = GetType(Application).GetField("ThreadException", BindingFlags.Static Or BindingFlags.NonPublic)
        Dim antes As Object = avisoDeErrores.GetValue(Nothing)
        Try
            OdbConnection.sTipoSistema = Nothing   ' como al arrancar
            Dim inicio As New FrmPrincipal
            Using acepta As New Timer With {.Interval = 300}
                AddHandler acepta.Tick, Sub()
                                            Dim dialogo As FrmGen18 = Application.OpenForms.OfType(Of FrmGen18)().FirstOrDefault(Function(f) f.Visible)
                                            If dialogo Is Nothing Then Exit Sub
                                            acepta.Stop()
                                            Llama(dialogo, "lblBoton_Click", dialogo, EventArgs.Empty)
                                        End Sub
                acepta.Start()
                inicio.Show()
                Pausa(0.5)
            End Using
            Assert.True(inicio.IsDisposed)
            Assert.Null(tipos.OpenSubKey(".xlns\xl360sys"))
            tipos.CreateSubKey(".xlns\xl360sys").SetValue("tipoSys", "AdminPAQ")
            Dim frm As New FrmGen18
            Llama(frm, "lblComer_Click", frm, EventArgs.Empty)
            Llama(frm, "lblBoton_Click", frm, EventArgs.Empty)
            Assert.Equal("LORLEREL I COMERCIAL", tipos.OpenSubKey(".xlns\xl360sys").GetValue("tipoSys"))
        Finally
            avisoDeErrores.SetValue(Nothing, antes)
            tipos.DeleteSubKeyTree(".xlns\xl360sys", False)
            If tipo IsNot Nothing Then tipos.CreateSubKey(".xlns\xl360sys").SetValue("tipoSys", tipo)
            OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
        End Try
    End Sub

    ' Utilerías › Abrir empresa lista las empresas de la base general; Salir deja la empresa abierta
    ' conectada y el menú con los permisos del usuario en ella.
    <Fact>
    Public Sub AbrirEmpresaYSalirDejaLaEmpresaAbiertaConSuMenu()
        AbreEmpresaDemo()
        OdbConnection.sBaseDatos = "CompacWAdmin"   ' la base general, como la deja el inicio
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmGen001_Empresas)("M85006", avisos,
                Sub(frm)
                    Dim grd As DataGridView = CType(Campo(frm, "GrdEmpresas"), DataGridView)
                    Assert.Contains("EMPRESA DEMO SA DE CV", grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Cnombree01").Value.ToString.Trim))
                    Llama(frm, "Salir_Click", frm, EventArgs.Empty)
                End Sub)
        Finally
            OdbConnection.sBaseDatos = "adEmpresaDemo"
        End Try
        Assert.Empty(avisos)
        Assert.Contains("Initial Catalog=adEmpresaDemo", OdbConnection.SQLConnection.ConnectionString)
        Assert.True(Principal.tsmPrincipal.Items.Item("M85000").Enabled)
    End Sub

    ' Una empresa nueva recibe de tblActualiza la configuración por omisión que leen las pantallas
    ' (lo que FrmGen08 guarda tal como abre), incluidas las tres filas de correo que FrmCng01 lee por posición.
    <Fact>
    Public Sub UnaEmpresaNuevaTraeLaConfiguracionPorOmision()
        ComoEmpresaNueva(Sub()
                             Sql("DELETE FROM tblconfiguraciontk WHERE (ident=44 AND ctipodoc=102) OR (ident=24 AND ctipodoc=110)")
                             Sql("DELETE FROM tblconceptostk WHERE ident=1 AND ctipodoc=5000")
                         End Sub,
                         Sub()
                             Dim dts As New CLSdevuelveDts
                             Assert.False(CBool(dts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim))
                             Assert.NotEqual(0, CInt(dts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=110 and ident=24", "I")))
                             Assert.Equal(3, Sql("SELECT clave FROM tblconceptostk WHERE ident=1 AND ctipodoc=5000").Rows.Count)
                         End Sub)
    End Sub

    ' La empresa demo como nueva: versión 0, sin las filas que borra; verifica_datos aplica tblActualiza y
    ' revisa lo comprueba. Al final la versión vuelve a la de antes.
    Private Shared Sub ComoEmpresaNueva(borra As Action, revisa As Action)
        AbreEmpresaDemo()
        Dim version As Object = Sql("SELECT valor FROM tblconfiguraciontk WHERE ctipodoc=666").Rows(0)(0)
        Sql("UPDATE tblconfiguraciontk SET valor=0 WHERE ctipodoc=666")
        borra()
        Try
            Call New ClsGeneraTablas().verifica_datos("General")
            revisa()
        Finally
            Sql("UPDATE tblconfiguraciontk SET valor=@p0 WHERE ctipodoc=666", version)
        End Try
    End Sub

    ' Una empresa nueva recibe de tblActualiza los catálogos que ninguna pantalla de aquí escribe: los
    ' estados de unidades y operaciones (tipo 30), los de seguimiento (tipo 10) y los tipos de cupón de
    ' tblEtiqueta; y su creación de tablas deja la tabla tkscaract_valor que Saldo Cero vacía.
    <Fact>
    Public Sub UnaEmpresaNuevaTraeLosCatalogosQueNingunaPantallaEscribe()
        ComoEmpresaNueva(Sub()
                             Sql("DELETE FROM tblconceptostk WHERE (ident=1 AND ctipodoc=30) OR (ident=16 AND ctipodoc=10)")
                             Sql("DELETE FROM tblEtiqueta WHERE id=2")
                         End Sub,
                         Sub()
                             Assert.Equal("ACTIVO", Sql("SELECT descrip FROM tblconceptostk WHERE ident=1 AND ctipodoc=30").Rows(0)(0).ToString.Trim)
                             Assert.Equal("Tesoreria", Sql("SELECT depto FROM tblconceptostk WHERE ctipodoc=10 AND clave=@p0", "LIBERADO CRÉDITO").Rows(0)(0).ToString.Trim)
                             Assert.Equal("Cupón improductivo", Sql("SELECT descrip FROM tblEtiqueta WHERE id=2 AND tipo=2").Rows(0)(0).ToString.Trim)
                             Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM tkscaract_valor").Rows(0)(0)))
                         End Sub)
    End Sub

    ' Mensaje muestra el texto también con los tipos fuera de 0 a 3 que le pasan sus llamadores (4, 48, 64, 109…).
    <Fact>
    Public Sub MensajeMuestraElTextoDeCualquierTipo()
        Dim lbl As New Label, pic As New PictureBox
        Call New CLSLlenaControl().Mensaje(lbl, pic, "Seleccione un usuario", 109)
        Assert.Equal("Seleccione un usuario", lbl.Text)
        Assert.NotNull(pic.Image)
    End Sub

    ' Una pantalla que no puede abrirse aquí (FrmPln02, runtime de protección) avisa su error y el
    ' programa sigue con la ventana principal habilitada; también se avisa un error que no atrapa un manejador.
    <Fact>
    Public Sub ElMenuSigueSiUnaPantallaFallaAlAbrir()
        AbreEmpresaDemo()
        Principal.ConfiguraPermisos()
        Dim avisos As New List(Of String)
        Dim opcion As ToolStripMenuItem = Principal.tsmPrincipal.Items.OfType(Of ToolStripMenuItem)().
            SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripMenuItem)()).First(Function(i) CStr(i.Tag) = "FrmPln02")
        Using CierraAvisos(avisos)
            opcion.PerformClick()
        End Using
        Assert.Single(avisos)
        Assert.True(Principal.Enabled)
        ' Un error que un manejador de pantalla no atrapa (WinForms lo pasa a ThreadException) se avisa con su texto.
        Using CierraAvisos(avisos)
            Application.OnThreadException(New InvalidOperationException("falla en un manejador"))
            Espera(Function() avisos.Count = 2)
        End Using
        Assert.Equal("falla en un manejador", avisos(1))
    End Sub

    <Fact>
    Public Sub LaRutaDeDatosSaleDelTipoDeSistema()
        OdbConnection.CreaConnection("adEmpresaDemo", "LORLEREL I COMERCIAL")
        Assert.Contains("Initial Catalog=adEmpresaDemo", OdbConnection.SQLConnection.ConnectionString)
        Assert.Equal("adEmpresaDemo", OdbConnection.ruta)

        OdbConnection.sTipoSistema = "AdminPAQ"
        Assert.Equal(".T.", Funciones_Globales.ValorFoxPro(True))
        OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
        Assert.Equal("1", Funciones_Globales.ValorFoxPro(True))
        Assert.Equal("0", Funciones_Globales.ValorFoxPro(False))
    End Sub

    <Fact>
    Public Sub DevuelveDTSEnviaSelectEnLaRutaSQL()
        ServidorSuplente()
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Dim dts As New CLSdevuelveDts
        ' Sin el SELECT (estatus distinto de 1) el servidor rechaza el texto y DevuelveDTS lanza la excepción.
        Assert.Equal("admin", dts.DevuelveDTS("clave", "tbl00001tk", "WHERE iduser=1").Tables(0).Rows(0)(0).ToString.Trim)
        Assert.Equal(1, dts.DevuelveDTS("top 1 *", "tbl00001tk", "", 2).Tables(0).Rows.Count)
        Assert.Equal("NULL", dts.DevuelveValor("clave", "tbl00001tk", "WHERE iduser=-1", "S"))
    End Sub

    ' Al abrir una empresa de AdminPAQ (FrmGen001_Empresas) GeneraTablasAdminPAQ escribe las tablas que faltan
    ' en la carpeta de datos: la bitácora que ya está ahí conserva sus registros.
    <Fact>
    Public Sub AbrirEmpresaAdminPaqConservaLaBitacora()
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "datosAdminPaq")
        IO.Directory.CreateDirectory(carpeta)
        Try
            IO.File.WriteAllText(carpeta & "\tblbitacora.dbf", "registro del 14/05/2026")
            Call New ClsGeneraTablas().GeneraTablasAdminPAQ(carpeta)
            Assert.Equal("registro del 14/05/2026", IO.File.ReadAllText(carpeta & "\tblbitacora.dbf"))
        Finally
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub
End Class
