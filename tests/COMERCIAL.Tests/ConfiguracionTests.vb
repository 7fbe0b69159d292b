Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Configuración: permisos por usuario (FrmCng00 → tblaccesostks), el menú habilitado por esos
' permisos (CLSConfiguraControl.configuraMenu) y la autorización de procesos (FrmCng01 →
' tbl00001tk.autoproces), contra la empresa demo del SQL Server sustituto (stubs/sqlserver).
Public Class ConfiguracionTests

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

    ' Permisos (FrmCng00) desde el menú: la búsqueda F3 elige un usuario sin permisos (quedan marcadas Ayuda y Salir),
    ' se abre otra vez y se cierra con Esc; Guardar deja sus opciones en tblaccesostks de la empresa, sin aviso.
    <Fact>
    Public Sub PermisosTrasCerrarLaBusquedaSinElegirSeGuardanEnLaEmpresa()
        AbreEmpresaDemo()
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Sql("DELETE FROM tbl00001tk WHERE iduser = 9613")
        Sql("SET IDENTITY_INSERT tbl00001tk ON" & vbCrLf & "INSERT INTO tbl00001tk(iduser, paterno, materno, nombre, clave, acceso, seguridad, autoproces) VALUES (9613, 'PRUEBA', '', 'PERMISOS', 'prm9613', 1, 0, 0)" & vbCrLf & "SET IDENTITY_INSERT tbl00001tk OFF")
        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmCng00)("M80004", avisos,
                Sub(frm)
                    Using EligeEnBusqueda("9613", avisos)
                        Llama(frm, "cmdF3Clientes_Click", frm.cmdF3Clientes, EventArgs.Empty)
                    End Using
                    Using esc As New Timer With {.Interval = 200}
                        AddHandler esc.Tick, Sub()
                                                 Dim f = Application.OpenForms.OfType(Of FrmGen002_Busquedas)().FirstOrDefault()
                                                 If f IsNot Nothing AndAlso f.Visible Then esc.Stop() : Llama(f, "FrmGen002_Busquedas_KeyDown", f, New KeyEventArgs(Keys.Escape))
                                             End Sub
                        esc.Start()
                        Llama(frm, "cmdF3Clientes_Click", frm.cmdF3Clientes, EventArgs.Empty)
                    End Using
                    Llama(frm, "tstGuardar_Click", frm.tstGuardar, EventArgs.Empty)
                End Sub)
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
            Assert.Equal(New String() {"M90000", "M90001", "M90002", "M90003", "M99000"}, Accesos(9613))
            Assert.Empty(avisos)
        Finally
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
            Sql("DELETE FROM tblaccesostks WHERE iduser = 9613")
            OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
            Sql("DELETE FROM tbl00001tk WHERE iduser = 9613")
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        End Try
    End Sub

    <Fact>
    Public Sub ConfiguraMenuHabilitaSoloLasOpcionesPermitidas()
        AbreEmpresaDemo()
        Using frm As New FrmCng00
            Asigna(frm, "IDuser", 8)
            Llama(frm, "GuardaPermisos", "M80000,M80002", 0)
        End Using
        Dim menu As MenuStrip = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal
        Dim todos = menu.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripItem).Concat({g})).ToList()
        ' El menú es de la ventana principal que comparten las pruebas: al final queda como estaba.
        Dim antes As List(Of Boolean) = todos.Select(Function(i) i.Enabled).ToList()
        Try
            Call New CLSConfiguraControl().configuraMenu(menu, 8)
            Dim item = Function(nombre As String) todos.First(Function(i) i.Name = nombre)
            Assert.True(item("M80000").Enabled)
            Assert.True(item("M80002").Enabled)
            Assert.False(item("M80004").Enabled)
            Assert.False(item("M10000").Enabled)
        Finally
            For k As Integer = 0 To todos.Count - 1
                todos(k).Enabled = antes(k)
            Next
        End Try
    End Sub

    ' Control de Procesos (FrmCng01) desde el menú termina de cargar (sólo con su pestaña; las rejillas de correos
    ' que quita no se tocan); las casillas marcadas con clic a un usuario y luego a otro, sin otro clic tras la
    ' última y con un solo Guardar, se guardan como la suma de los valores de cada uno (autoproces) y se ven
    ' marcadas al volver a elegirlo tras la recarga; cada proceso queda
    ' controlado (validar) mientras algún usuario lo tenga, y un segundo Guardar no lo cambia. Al cerrar,
    ' con Control de Procesos de valor 2, que la suma del usuario (5122) lleva, su opción M41003 queda habilitada.
    <Fact>
    Public Sub AutorizarProcesosEnFrmCng01GuardaLaSumaYSeVenAlVolverAlUsuario()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblconfiguraciontk WHERE ctipodoc = 110 AND ident IN (91, 92, 93)")
        Dim validar As DataTable = Sql("SELECT ident, validar FROM tblconfiguraciontk WHERE ctipodoc = 110")
        Dim correo As DataTable = Sql("SELECT ident, clave, descrip, depto, ctipodoc, valida FROM tblconceptostk WHERE ctipodoc IN (5000, 5003)")
        Dim valor24 As Object = Sql("SELECT valor FROM tblconfiguraciontk WHERE ctipodoc = 110 AND ident = 24")(0)(0)
        Sql("UPDATE tblconfiguraciontk SET valor = 2 WHERE ctipodoc = 110 AND ident = 24")
        Sql("INSERT INTO tblconfiguraciontk(ident, valor, descrip, validar, ctipodoc) VALUES (91, 1024, 'PRUEBA A', 0, 110), (92, 2048, 'PRUEBA B', 1, 110), (93, 4096, 'PRUEBA C', 1, 110)")
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Sql("DELETE FROM tbl00001tk WHERE iduser IN (9611, 9612)")
        Sql("SET IDENTITY_INSERT tbl00001tk ON" & vbCrLf & "INSERT INTO tbl00001tk(iduser, paterno, materno, nombre, clave, acceso, seguridad, autoproces) VALUES (9611, 'PRUEBA', '', 'PROCESOS', 'prc9611', 1, 0, 0), (9612, 'OTRO', '', 'PROCESOS', 'prc9612', 1, 0, 0)" & vbCrLf & "SET IDENTITY_INSERT tbl00001tk OFF")
        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        Dim avisos As New List(Of String)
        Dim marcas As New List(Of Object)
        Dim validarTrasGuardar As New List(Of String)
        Dim estado = Function() String.Join(",", Sql("SELECT ident, validar FROM tblconfiguraciontk WHERE ctipodoc = 110 AND ident IN (91, 92, 93) ORDER BY ident").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & If(CBool(r(1)), 1, 0)))
        Try
            EnLaOpcion(Of FrmCng01)("M80001", avisos,
                Sub(frm)
                    Dim cargado = Sub() Espera(Function() CByte(Campo(frm, "datCargados")) = 1)
                    Dim usuario = Sub(id As Integer) frm.dgvAutorUsuarios.CurrentCell = frm.dgvAutorUsuarios.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("iduser").Value) = id).Cells("DataGridViewTextBoxColumn2")
                    Dim proceso = Function(ident As Integer) frm.dgvAutorProcesos.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("cIdent").Value) = ident)
                    Dim marca = Sub(ident As Integer)   ' el clic en la casilla: la celda se vuelve actual y cambia su marca
                                    frm.dgvAutorProcesos.CurrentCell = proceso(ident).Cells("autoproces")
                                    Llama(frm.dgvAutorProcesos, "OnCellContentClick", New DataGridViewCellEventArgs(frm.dgvAutorProcesos.CurrentCell.ColumnIndex, frm.dgvAutorProcesos.CurrentCell.RowIndex))
                                End Sub
                    cargado()
                    Assert.Equal("Proceso Terminado... Puede continuar", CType(Campo(frm, "lblMensajes"), Label).Text)
                    usuario(9611)
                    marca(91) : marca(93) : marca(24)
                    usuario(9612)
                    marca(91)
                    Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                    cargado()
                    validarTrasGuardar.Add(estado())
                    usuario(1)
                    usuario(9611)
                    marcas.AddRange({91, 92, 93}.Select(Function(ident) proceso(ident).Cells("autoproces").Value))
                    Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                    cargado()
                    validarTrasGuardar.Add(estado())
                    Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.Usuario = 9611
                End Sub)
            Assert.True(Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.M41003.Enabled)
            OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
            Assert.Equal({1024 + 4096 + 2, 1024}, Sql("SELECT autoproces FROM tbl00001tk WHERE iduser IN (9611, 9612) ORDER BY iduser").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
            ' Valores Boolean: con texto ("True") la casilla se pinta sin marca.
            Assert.Equal(New Object() {True, False, True}, marcas.ToArray())
            Assert.Equal({"91:1,92:0,93:1", "91:1,92:0,93:1"}, validarTrasGuardar.ToArray())
            Assert.Empty(avisos)
        Finally
            Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.Usuario = 1
            OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
            Sql("DELETE FROM tbl00001tk WHERE iduser IN (9611, 9612)")
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
            Sql("UPDATE tblconfiguraciontk SET valor = @p0 WHERE ctipodoc = 110 AND ident = 24", valor24)
            Sql("DELETE FROM tblconfiguraciontk WHERE ctipodoc = 110 AND ident IN (91, 92, 93)")
            For Each r As DataRow In validar.Rows
                Sql("UPDATE tblconfiguraciontk SET validar = @p0 WHERE ctipodoc = 110 AND ident = @p1", r("validar"), r("ident"))
            Next
            Sql("DELETE FROM tblconceptostk WHERE ctipodoc IN (5000, 5003)")
            For Each r As DataRow In correo.Rows
                Sql("INSERT INTO tblconceptostk(ident, clave, descrip, depto, ctipodoc, valida) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", r.ItemArray)
            Next
        End Try
    End Sub

    ' Control de Procesos (FrmCng01), Guardar: el asunto, el cuerpo y la firma del aviso de la operación 9613, puestos
    ' en su renglón como lo hacen sus cajas, se guardan tal cual aunque lleven apóstrofo.
    <Fact>
    Public Sub MensajeConApostrofoEnFrmCng01SeGuardaTalCual()
        AbreEmpresaDemo()
        Dim correo As DataTable = Sql("SELECT ident, clave, descrip, depto, ctipodoc, valida FROM tblconceptostk WHERE ctipodoc IN (5000, 5003)")
        Sql("DELETE FROM tbl00003tk WHERE operacion = 9613")
        Sql("DELETE FROM tbl00002tk WHERE operacion = 9613")
        Sql("INSERT INTO tbl00002tk (operacion, subopera, descrip, para_to, para_cc, para_bcc) VALUES (9613, 1, 'PRUEBA 9613', '', '', '')")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of FrmCng01)("M80001", avisos,
                Sub(frm)
                    Espera(Function() CByte(Campo(frm, "datCargados")) = 1)
                    Dim fila As DataRow = CType(Campo(frm, "dttMensajes"), DataTable).Rows.Cast(Of DataRow).Single(Function(r) CInt(r("operacion")) = 9613)
                    fila("asunto") = "Pedido de O'Brien"
                    fila("cuerpo") = "Su tubo de 1/2' salió"
                    fila("firma") = "Atte. D'Angelo"
                    Assert.Equal("Atte. D'Angelo", Llama(frm, "PreparaCadenaMemo", "Atte. D'Angelo", CByte(2)))   ' la firma como la muestra un subestado escogido
                    Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                    Espera(Function() CByte(Campo(frm, "datCargados")) = 1)
                End Sub)
            Assert.Empty(avisos)
            Dim msn As DataTable = Sql("SELECT asunto, cuerpo, firma FROM tbl00003tk WHERE operacion = 9613 AND subopera = 1")
            Assert.Equal({"Pedido de O'Brien", "Su tubo de 1/2' salió", "Atte. D'Angelo"}, msn.Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CStr(v)).ToArray())
        Finally
            Sql("DELETE FROM tbl00003tk WHERE operacion = 9613")
            Sql("DELETE FROM tbl00002tk WHERE operacion = 9613")
            Sql("DELETE FROM tblconceptostk WHERE ctipodoc IN (5000, 5003)")
            For Each r As DataRow In correo.Rows
                Sql("INSERT INTO tblconceptostk(ident, clave, descrip, depto, ctipodoc, valida) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", r.ItemArray)
            Next
        End Try
    End Sub

    ' Usuarios (FrmGen07) desde el menú: Guardar recién abierta no cambia a ningún usuario; Nuevo, datos,
    ' el puerto tecla a tecla y SSL, Guardar: el usuario queda en tbl00001tk de CompacWAdmin con su puerto
    ' de tres cifras y SSL.
    <Fact>
    Public Sub UsuarioNuevoDeFrmGen07SeGuardaEnTbl00001tk()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        Dim dt As DataTable = Nothing
        EnLaOpcion(Of FrmGen07)("M80002", avisos,
            Sub(frm)
                Sql("DELETE FROM tbl00001tk WHERE clave = @p0", "USRT")
                Dim usuarios = Function() Sql("SELECT * FROM tbl00001tk ORDER BY iduser").Rows.Cast(Of DataRow).Select(Function(f) String.Join("|", f.ItemArray)).ToArray
                Dim antes = usuarios()
                Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                Assert.Equal(antes, usuarios())
                Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
                CType(Campo(frm, "txtClave"), TextBox).Text = "USRT"
                CType(Campo(frm, "txtNombre"), TextBox).Text = "ANA"
                CType(Campo(frm, "txtPaterno"), TextBox).Text = "PEREZ"
                CType(Campo(frm, "txtCorreo"), TextBox).Text = "ana@ejemplo.mx"
                Dim puerto As TextBox = CType(Campo(frm, "txtPuerto"), TextBox)
                puerto.Text = ""
                For Each c As Char In "587"
                    Dim tecla As New KeyPressEventArgs(c)
                    Llama(frm, "txtPuerto_KeyPress", puerto, tecla)
                    If Not tecla.Handled Then puerto.AppendText(tecla.KeyChar)
                Next
                CType(Campo(frm, "chkSSL"), CheckBox).Checked = True
                Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
                dt = Sql("SELECT nombre, paterno, email, puerto, seguridad FROM tbl00001tk WHERE clave = @p0", "USRT")
                Sql("DELETE FROM tbl00001tk WHERE clave = @p0", "USRT")
            End Sub)
        Assert.Empty(avisos)
        Assert.Equal("ANA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal("PEREZ", dt.Rows(0)("paterno").ToString.Trim)
        Assert.Equal("ana@ejemplo.mx", dt.Rows(0)("email").ToString.Trim)
        Assert.Equal(587, CInt(dt.Rows(0)("puerto")))
        Assert.True(CBool(dt.Rows(0)("seguridad")))
    End Sub

    ' FrmGen07: un clic en el renglón del usuario llena sus datos; Guardar rechaza la clave de otro usuario,
    ' guarda los cambios con una libre, y Eliminar (Sí) lo borra.
    <Fact>
    Public Sub UsuarioDeFrmGen07SeEditaYSeElimina()
        AbreEmpresaDemo()
        OdbConnection.CreaConnection("CompacWAdmin", OdbConnection.sTipoSistema)
        Sql("DELETE FROM tbl00001tk WHERE clave IN (@p0, @p1, @p2)", "USRD", "USRE", "USRF")
        ' Con iduser propio: en la ruta SQL la forma no deja borrar al usuario 3. ANA tiene la clave USRF.
        Sql("SET IDENTITY_INSERT tbl00001tk ON" & vbCrLf & "INSERT INTO tbl00001tk(iduser, paterno, materno, nombre, clave, acceso, seguridad, email) VALUES (9601, 'RUIZ', '', 'LUIS', @p0, 1, 1, 'l@x.mx'), (9602, 'PAZ', '', 'ANA', @p1, 1, 0, '')" & vbCrLf & "SET IDENTITY_INSERT tbl00001tk OFF", "USRD", "USRF")
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim frm As New FrmGen07
        Try
            Llama(frm, "FrmGen07_Load", frm, EventArgs.Empty)
            Dim grid = CType(Campo(frm, "dgvUsuarios"), DataGridView)
            Dim renglon = Function(clave As String) grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("cClave2").Value).Trim = clave).Cells(0)
            grid.CurrentCell = renglon("USRD")
            Llama(frm, "dgvUsuarios_Click", frm, EventArgs.Empty)
            Assert.Equal("LUIS", CType(Campo(frm, "txtNombre"), TextBox).Text)
            Assert.True(CType(Campo(frm, "chkSSL"), CheckBox).Checked)
            CType(Campo(frm, "txtMaterno"), TextBox).Text = "SOTO"
            CType(Campo(frm, "txtClave"), TextBox).Text = "USRF"   ' la de ANA: no se guarda
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            Assert.Equal(1, Sql("SELECT iduser FROM tbl00001tk WHERE clave = @p0", "USRF").Rows.Count)
            CType(Campo(frm, "txtClave"), TextBox).Text = "USRE"   ' libre: se guarda
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
            Assert.Equal("SOTO", Sql("SELECT materno FROM tbl00001tk WHERE clave = @p0", "USRE").Rows(0)(0).ToString.Trim)
            Assert.True(CBool(Sql("SELECT seguridad FROM tbl00001tk WHERE clave = @p0", "USRE").Rows(0)(0)))
            grid.CurrentCell = renglon("USRE")
            Llama(frm, "dgvUsuarios_Click", frm, EventArgs.Empty)
            Dim si = Comun.ContestaSi(avisos)
            Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
            si.Stop()
            Assert.Equal(0, Sql("SELECT clave FROM tbl00001tk WHERE clave = @p0", "USRE").Rows.Count)
            Assert.Equal({"La clave que desea cambiar ya se encuentra dada de alta, favor de poner otra clave", "¿Deseas eliminar el registro seleccionado?"}, avisos.ToArray())
        Finally
            t.Stop()
            frm.Hide()
            Sql("DELETE FROM tbl00001tk WHERE clave IN (@p0, @p1, @p2)", "USRD", "USRE", "USRF")
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        End Try
    End Sub

    ' FrmGen08 no se arma en Mono: una instancia sin diseño con sus ayudantes de datos.
    Private Shared Function Gen08SinDiseno() As FrmGen08
        Dim frm As FrmGen08 = SinDiseno(Of FrmGen08)()
        Asigna(frm, "ICLSDevuelveDts", New CLSdevuelveDts)
        Asigna(frm, "ICLSManttoTablas", New ClsManttoTablas)
        Return frm
    End Function

    ' Configuración general (FrmGen08; no se arma en Mono: instancia sin diseño con lo que lee Guardar de
    ' ventas): un concepto de ventas (V) y uno de tesorería (T) con el mismo ident; la descripción del de
    ' ventas cambia en la rejilla y se guarda: el de tesorería queda como estaba.
    <Fact>
    Public Sub ConceptoDeVentasEditadoEnFrmGen08NoCambiaElDeTesoreria()
        AbreEmpresaDemo()
        Sql("DELETE FROM tblconceptostk WHERE ident = 9581 AND ctipodoc = 40")
        Sql("INSERT INTO tblconceptostk(ident, clave, descrip, depto, ctipodoc, valida) VALUES (9581, 'V', 'MOTIVO 9581', 'Ventas', 40, 0), (9581, 'T', 'CAJA 9581', 'Tesoreria', 40, 0)")
        Dim config As DataTable = Sql("SELECT ident, ctipodoc, valor, validar FROM tblconfiguraciontk WHERE ident IN (12, 16, 18)")
        Try
            Dim frm As FrmGen08 = Gen08SinDiseno()
            Dim ventas As DataTable = Sql("SELECT descrip, ident, depto FROM tblconceptostk WHERE clave = 'V' AND ctipodoc = 40")
            ventas.Rows.Cast(Of DataRow).Single(Function(r) CInt(r("ident")) = 9581)("descrip") = "MOTIVO NUEVO"
            Asigna(frm, "dtCatVentas", ventas)
            Asigna(frm, "dtCatVCierreP", ventas.Clone())
            For Each casilla In {"chkOrdenCompra", "chkValStock", "rdbAdmin"}
                frm.GetType().GetProperty(casilla, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(frm, If(casilla = "rdbAdmin", New RadioButton, New CheckBox))
            Next
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "GuardarCatVentas")
            End Using
            Assert.Empty(avisos)
            Assert.Equal({"T:CAJA 9581", "V:MOTIVO NUEVO"}, Sql("SELECT clave, descrip FROM tblconceptostk WHERE ident = 9581 AND ctipodoc = 40 ORDER BY clave").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim & ":" & CStr(r(1)).Trim).ToArray())
        Finally
            Sql("DELETE FROM tblconceptostk WHERE ident = 9581 AND ctipodoc = 40")
            For Each r As DataRow In config.Rows
                Sql("UPDATE tblconfiguraciontk SET valor = @p0, validar = @p1 WHERE ident = @p2 AND ctipodoc = @p3", r("valor"), r("validar"), r("ident"), r("ctipodoc"))
            Next
        End Try
    End Sub

    ' FrmGen08: el primer concepto de tesorería (ninguno con clave T) se agrega en la rejilla y se guarda con ident 1.
    <Fact>
    Public Sub PrimerConceptoDeTesoreriaEnFrmGen08SeGuarda()
        AbreEmpresaDemo()
        Dim antes As DataTable = Sql("SELECT ident, clave, descrip, depto, ctipodoc, valida FROM tblconceptostk WHERE clave = 'T' AND ctipodoc = 40")
        Sql("DELETE FROM tblconceptostk WHERE clave = 'T' AND ctipodoc = 40")
        Try
            Dim frm As FrmGen08 = Gen08SinDiseno()
            Dim tesoreria As DataTable = Sql("SELECT descrip, ident, depto FROM tblconceptostk WHERE clave = 'T' AND ctipodoc = 40")
            tesoreria.Rows.Add("BANCO 9582")
            Asigna(frm, "dtCatTesoreria", tesoreria)
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "GuardarCatTesoreria")
            End Using
            Assert.Empty(avisos)
            Assert.Equal({"1:BANCO 9582"}, Sql("SELECT ident, descrip FROM tblconceptostk WHERE clave = 'T' AND ctipodoc = 40").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CStr(r(1)).Trim).ToArray())
        Finally
            Sql("DELETE FROM tblconceptostk WHERE clave = 'T' AND ctipodoc = 40")
            For Each r As DataRow In antes.Rows
                Sql("INSERT INTO tblconceptostk(ident, clave, descrip, depto, ctipodoc, valida) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", r.ItemArray)
            Next
        End Try
    End Sub

    ' Accesos directos (MenuPrinovio: Modificar, pasar opciones, ▼, Guardar en tksmenu) y los botones
    ' tst1…tst8 de la ventana principal que ClsAEM arma con ellos.
    <Fact>
    Public Sub AccesosDirectosGuardadosEnMenuPrinovioAparecenEnLaVentanaPrincipal()
        AbreEmpresaDemo()
        ' El catálogo de accesos (tksmenu) lo llena verifica_datos desde tblActualiza, como al abrir la empresa.
        Call New ClsGeneraTablas().verifica_datos("General")
        Dim principal = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal
        principal.Usuario = 9901
        Sql("DELETE FROM tblaccesostks WHERE iduser = @p0", 9901)
        Sql("INSERT INTO tblaccesostks(iduser, idacceso, operacion, edoitem) VALUES (@p0, 'M80006', 0, 1)", 9901)
        Sql("INSERT INTO tblaccesostks(iduser, idacceso, operacion, edoitem) VALUES (@p0, 'M80004', 0, 0)", 9901)
        Sql("UPDATE tksmenu SET edom = 0, idc = 0")
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim frm As New MenuPrinovio
        Try
            frm.Show()
            Llama(frm, "tstModificar_Click", frm, EventArgs.Empty)
            Dim dispo = CType(Campo(frm, "dgv_dispo"), DataGridView)
            Dim usados = CType(Campo(frm, "dgv_usados"), DataGridView)
            For Each id In {"30", "31"}
                dispo.CurrentCell = dispo.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value).Trim = id).Cells(1)
                Llama(frm, "pbagr_Click", frm, EventArgs.Empty)
            Next
            usados.CurrentCell = usados.Rows(0).Cells(0)
            Llama(frm, "Button2_Click", frm, EventArgs.Empty)
            Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
            ' Guardado, las flechas de orden se apagan con las listas.
            Assert.Equal({False, False}, {CType(Campo(frm, "Button1"), Button).Enabled, CType(Campo(frm, "Button2"), Button).Enabled})
            Dim dt As DataTable = Sql("SELECT idmenu, idc FROM tksmenu WHERE edom = 1 ORDER BY idc")
            Assert.Equal({"30:1", "31:2"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
            Dim aem As New ClsAEM With {.StrRutaDatos = principal.PRutaEmpresa}
            aem.AgregaIconosBotones(principal.tst1, principal.tst2, principal.tst3, principal.tst4, principal.tst5, principal.tst6, principal.tst7, principal.tst8, principal.bole)
            aem.BIconos(principal.bole, principal.tst1, principal.tst2, principal.tst3, principal.tst4, principal.tst5, principal.tst6, principal.tst7, principal.tst8)
            aem.HabilitaBoton(principal.tst1, principal.tst2, principal.tst3, principal.tst4, principal.tst5, principal.tst6, principal.tst7, principal.tst8, 9901, principal.bole)
            Assert.Equal("Dias no laborales", principal.tst1.Text)
            Assert.Equal("Permisos", principal.tst2.Text)
            Assert.Equal({"True", "True", "False"}, {principal.bole(0, 0), principal.bole(1, 0), principal.bole(2, 0)})
            Assert.True(principal.tst1.Enabled)
            Assert.False(principal.tst2.Enabled)
            Assert.Empty(avisos)
        Finally
            t.Stop()
            frm.Hide()
            Sql("UPDATE tksmenu SET edom = 0, idc = 0")
            Sql("DELETE FROM tblaccesostks WHERE iduser = @p0", 9901)
        End Try
    End Sub

    ' La barra tiene ocho botones: con ocho accesos elegidos, MenuPrinovio no deja pasar un noveno.
    <Fact>
    Public Sub MenuPrinovioNoAceptaMasDeOchoAccesos()
        AbreEmpresaDemo()
        Call New ClsGeneraTablas().verifica_datos("General")
        Sql("UPDATE tksmenu SET edom = 1, idc = idmenu WHERE idmenu <= 8")
        Dim frm As New MenuPrinovio
        Try
            frm.Show()
            Llama(frm, "tstModificar_Click", frm, EventArgs.Empty)
            Dim dispo = CType(Campo(frm, "dgv_dispo"), DataGridView)
            dispo.CurrentCell = dispo.Rows(0).Cells(1)
            Llama(frm, "pbagr_Click", frm, EventArgs.Empty)
            Assert.Equal(8, CType(Campo(frm, "dgv_usados"), DataGridView).Rows.Count)
            Assert.Equal("Solo debe seleccionar 8 accesos directos", CType(Campo(frm, "lblMensajes"), Label).Text)
        Finally
            frm.Hide()
            Sql("UPDATE tksmenu SET edom = 0, idc = 0")
        End Try
    End Sub

    ' Contesta "Sí" a la pregunta modal (MessageBox YesNo) que muestre la forma.
    Private Shared Function ContestaSi() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       f.DialogResult = DialogResult.Yes
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub EsperaCarga(frm As Form)
        Dim limite = Date.Now.AddSeconds(20)
        Do
            Application.DoEvents()
        Loop Until (CByte(Campo(frm, "datCargados")) = 2 AndAlso Not CType(Campo(frm, "BackgroundWorker1"), ComponentModel.BackgroundWorker).IsBusy) OrElse Date.Now > limite
    End Sub

    ' Dos máquinas (MQ9901 con su grupo en el turno 9901 de dos ciclos, MQ9902) y dos conceptos de día no laboral.
    Private Shared Sub SiembraMaquinas()
        BorraMaquinas()
        Sql("INSERT INTO tblconceptostk(ident, descrip, ctipodoc) VALUES (9901, 'PARO 9901', 80), (9902, 'MANTTO 9902', 80)")
        Sql("INSERT INTO tblturnos(idturno, nombregrup, turnodiari) VALUES (9901, 'TURNO 9901', 2)")
        Sql("INSERT INTO maquinas(clave, nombre, estado) VALUES (@p0, 'PRENSA 9901', 0), (@p1, 'TORNO 9902', 0)", "MQ9901", "MQ9902")
        Sql("INSERT INTO grupos(idturno, proceso, maquina) VALUES (9901, '', @p0)", "MQ9901")
    End Sub

    Private Shared Sub BorraMaquinas()
        Sql("DELETE FROM dias_no_laborales WHERE maquina = @p0", "MQ9901")
        Sql("DELETE FROM grupos WHERE maquina = @p0", "MQ9901")
        Sql("DELETE FROM maquinas WHERE clave IN (@p0, @p1)", "MQ9901", "MQ9902")
        Sql("DELETE FROM tblturnos WHERE idturno = 9901")
        Sql("DELETE FROM tblconceptostk WHERE ctipodoc = 80 AND ident IN (9901, 9902)")
    End Sub

    ' Búsqueda F3 (FrmGen002_Busquedas por CLSConfiguraControl.BuscaF3) desde la tecla F3 de la clave de
    ' máquina en FrmRh01: se escribe para filtrar y Enter devuelve clave y nombre a la forma.
    <Fact>
    Public Sub BusquedaF3FiltraAlEscribirYEnterDevuelveLaMaquina()
        AbreEmpresaDemo()
        SiembraMaquinas()
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim filtrados As Integer = -1
        Dim busca As New Timer With {.Interval = 200}
        AddHandler busca.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of FrmGen002_Busquedas).FirstOrDefault()
                                   If f Is Nothing OrElse Not f.Visible OrElse f.ContieneDat.Rows.Count = 0 Then Return
                                   busca.Stop()
                                   f.BuscaDat.Text = "PRENSA 99"
                                   filtrados = f.ContieneDat.Rows.Count
                                   Llama(f, "BuscaDat_KeyDown", f.BuscaDat, New KeyEventArgs(Keys.Enter))
                               End Sub
        Dim frm As New FrmRh01
        Try
            frm.Show()
            EsperaCarga(frm)
            busca.Start()
            Llama(frm, "txtCodigoM_KeyDown", frm, New KeyEventArgs(Keys.F3))
            Assert.Equal(1, filtrados)
            Assert.Equal("MQ9901", CType(Campo(frm, "txtCodigoM"), TextBox).Text)
            Assert.Equal("PRENSA 9901", CType(Campo(frm, "txtNombreM"), TextBox).Text)
            Assert.Equal(2, CType(Campo(frm, "cmbTurnos"), ComboBox).Items.Count)
            Assert.Empty(avisos)
        Finally
            busca.Stop()
            t.Stop()
            CType(Campo(frm, "txtCodigoM"), TextBox).Text = ""
            frm.Hide()
            BorraMaquinas()
        End Try
    End Sub

    ' FrmRh01: una clave de máquina escrita (no la F3) se busca al dejar la caja: trae nombre y ciclos.
    <Fact>
    Public Sub ClaveDeMaquinaEscritaEnFrmRh01TraeNombreYCiclos()
        AbreEmpresaDemo()
        SiembraMaquinas()
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim frm As New FrmRh01
        Try
            EnCulturaMx(Sub()
                frm.Show()
                EsperaCarga(frm)
                Llama(frm, "txtCodigoM_KeyDown", frm, New KeyEventArgs(Keys.M))
                CType(Campo(frm, "txtCodigoM"), TextBox).Text = "MQ9901"
                Llama(frm, "txtCodigoM_LostFocus", frm, EventArgs.Empty)
                Assert.Equal("PRENSA 9901", CType(Campo(frm, "txtNombreM"), TextBox).Text)
                Assert.Equal(2, CType(Campo(frm, "cmbTurnos"), ComboBox).Items.Count)
                Assert.Empty(avisos)
            End Sub)
        Finally
            t.Stop()
            CType(Campo(frm, "txtCodigoM"), TextBox).Text = ""
            frm.Hide()
            BorraMaquinas()
        End Try
    End Sub

    ' Elige en el combo de conceptos de FrmRh01 el del ident dado, como el usuario.
    Private Shared Sub EligeConcepto(frm As FrmRh01, ident As Integer)
        Dim conceptos = CType(Campo(frm, "cmbConcepto"), ComboBox)
        conceptos.SelectedIndex = Enumerable.Range(0, conceptos.Items.Count).First(Function(k) CInt(CType(conceptos.Items(k), DataRowView)("ident")) = ident)
    End Sub

    ' Días no laborales (FrmRh01) desde el menú: Nuevo, máquina, ciclo y fecha, Guardar (dos veces: uno queda); Eliminar ese renglón;
    ' luego DESCANSO GENERAL (concepto 1): un día para cada ciclo de cada turno, el primero incluido.
    <Fact>
    Public Sub DiaNoLaboralDeFrmRh01SeGuardaYSeElimina()
        AbreEmpresaDemo()
        SiembraMaquinas()
        Dim general As Boolean = Sql("SELECT ident FROM tblconceptostk WHERE ident = 1 AND ctipodoc = 80").Rows.Count = 0
        ' Un turno sin número de ciclos (lo deja otra prueba) detiene la carga de ciclos: mientras tanto cuenta con 0.
        Dim sinCiclos As Object() = Sql("SELECT idturno FROM tblturnos WHERE turnodiari IS NULL").Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray()
        Sql("UPDATE tblturnos SET turnodiari = 0 WHERE turnodiari IS NULL")
        If general Then Sql("INSERT INTO tblconceptostk(ident, descrip, ctipodoc) VALUES (1, 'DESCANSO GENERAL', 80)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub() EnLaOpcion(Of FrmRh01)("M80006", avisos,
                Sub(frm)
                    EsperaCarga(frm)
                    Dim guarda = Sub()
                                     Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                                     EligeConcepto(frm, 9902)
                                     CType(Campo(frm, "txtCodigoM"), TextBox).Text = "MQ9901"
                                     Llama(frm, "txtCodigoM_LostFocus", frm, EventArgs.Empty)
                                     CType(Campo(frm, "cmbTurnos"), ComboBox).SelectedIndex = 1
                                     CType(Campo(frm, "dtpDiaNoLaboral"), DateTimePicker).Value = New Date(2031, 3, 3)
                                     Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                                     EsperaCarga(frm)
                                 End Sub
                    guarda()
                    guarda()   ' el mismo día, máquina y ciclo otra vez: "El registro ya existe"
                    Dim dt As DataTable = Sql("SELECT fecha, turno, concepto, idtblconce, idtblturno FROM dias_no_laborales WHERE maquina = @p0", "MQ9901")
                    Assert.Equal(1, dt.Rows.Count)
                    Assert.Equal(New Date(2031, 3, 3), CDate(dt.Rows(0)("fecha")))
                    Assert.Equal({2, 9902, 9901}, {CInt(dt.Rows(0)("turno")), CInt(dt.Rows(0)("idtblconce")), CInt(dt.Rows(0)("idtblturno"))})
                    Assert.Equal("MANTTO 9902", dt.Rows(0)("concepto").ToString)
                    Dim dias = CType(Campo(frm, "dgvDiasNoLab"), DataGridView)
                    dias.CurrentCell = dias.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("nmaquina").Value).Trim = "MQ9901").Cells("nfecha")
                    Dim si = Comun.ContestaSi(avisos)
                    Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
                    si.Stop()
                    EsperaCarga(frm)
                    Assert.Equal(0, Sql("SELECT fecha FROM dias_no_laborales WHERE maquina = @p0", "MQ9901").Rows.Count)
                    ' Tras recargar, el combo puede quedar en el concepto 1 sin sus ciclos: se elige otro y luego ése.
                    EligeConcepto(frm, 9901)
                    EligeConcepto(frm, 1)
                    CType(Campo(frm, "dtpDiaNoLaboral"), DateTimePicker).Value = New Date(2031, 3, 4)
                    Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                    EsperaCarga(frm)
                End Sub))
            Assert.Equal({"¿Desea eliminar este día no laboral?"}, avisos.ToArray())
            ' Cada ciclo de cada turno (el 9901 tiene dos), turno:ciclo.
            Dim ciclos = Sql("SELECT idturno, turnodiari FROM tblturnos ORDER BY idturno").Rows.Cast(Of DataRow).SelectMany(Function(r) Enumerable.Range(1, CInt(r(1))).Select(Function(c) CInt(r(0)) & ":" & c))
            Assert.Contains("9901:1", ciclos)
            Assert.Equal(ciclos.ToArray(), Sql("SELECT idtblturno, turno FROM dias_no_laborales WHERE idtblconce = 1 AND fecha = '20310304' ORDER BY idtblturno, turno").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
        Finally
            Sql("DELETE FROM dias_no_laborales WHERE idtblconce = 1 AND fecha = '20310304'")
            If general Then Sql("DELETE FROM tblconceptostk WHERE ident = 1 AND ctipodoc = 80")
            For Each id In sinCiclos
                Sql("UPDATE tblturnos SET turnodiari = NULL WHERE idturno = @p0", id)
            Next
            BorraMaquinas()
        End Try
    End Sub

    ' FrmRh01 con una clave de máquina con apóstrofo (MQ'9903) y un concepto con apóstrofo: la clave escrita trae nombre
    ' y ciclos, Guardar dos veces deja un día, y Eliminar lo quita.
    <Fact>
    Public Sub DiaNoLaboralDeMaquinaConApostrofoSeGuardaYSeElimina()
        AbreEmpresaDemo()
        SiembraMaquinas()
        Sql("INSERT INTO tblconceptostk(ident, descrip, ctipodoc) VALUES (9903, 'PARO D''OBRA', 80)")
        Sql("INSERT INTO maquinas(clave, nombre, estado) VALUES (@p0, 'PRENSA O''HARA', 0)", "MQ'9903")
        Sql("INSERT INTO grupos(idturno, proceso, maquina) VALUES (9901, '', @p0)", "MQ'9903")
        Dim avisos As New List(Of String)
        Dim dt As DataTable = Nothing
        Try
            EnCulturaMx(Sub() EnLaOpcion(Of FrmRh01)("M80006", avisos,
                Sub(frm)
                    EsperaCarga(frm)
                    For vez As Integer = 1 To 2   ' la segunda: "El registro ya existe"
                        Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                        EligeConcepto(frm, 9903)
                        CType(Campo(frm, "txtCodigoM"), TextBox).Text = "MQ'9903"
                        Llama(frm, "txtCodigoM_LostFocus", frm, EventArgs.Empty)
                        Assert.Equal("PRENSA O'HARA", CType(Campo(frm, "txtNombreM"), TextBox).Text)
                        CType(Campo(frm, "cmbTurnos"), ComboBox).SelectedIndex = 1
                        CType(Campo(frm, "dtpDiaNoLaboral"), DateTimePicker).Value = New Date(2031, 3, 5)
                        Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                        EsperaCarga(frm)
                    Next
                    dt = Sql("SELECT turno, concepto FROM dias_no_laborales WHERE maquina = @p0", "MQ'9903")
                    Dim dias = CType(Campo(frm, "dgvDiasNoLab"), DataGridView)
                    dias.CurrentCell = dias.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("nmaquina").Value).Trim = "MQ'9903").Cells("nfecha")
                    Dim si = Comun.ContestaSi(avisos)
                    Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
                    si.Stop()
                    EsperaCarga(frm)
                End Sub))
            Assert.Equal({"¿Desea eliminar este día no laboral?"}, avisos.ToArray())
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal({"2", "PARO D'OBRA"}, {dt.Rows(0)("turno").ToString, dt.Rows(0)("concepto").ToString})
            Assert.Equal(0, Sql("SELECT fecha FROM dias_no_laborales WHERE maquina = @p0", "MQ'9903").Rows.Count)
        Finally
            Sql("DELETE FROM dias_no_laborales WHERE maquina = @p0", "MQ'9903")
            Sql("DELETE FROM grupos WHERE maquina = @p0", "MQ'9903")
            Sql("DELETE FROM maquinas WHERE clave = @p0", "MQ'9903")
            Sql("DELETE FROM tblconceptostk WHERE ctipodoc = 80 AND ident = 9903")
            BorraMaquinas()
        End Try
    End Sub

    ' Saldo cero (FrmGen23) desde el menú: con una clave equivocada o sin "Sí" a la confirmación no borra nada; con la
    ' clave del usuario y "Sí" vacía las tablas de la empresa abierta y lo avisa. Corre sobre una empresa propia
    ' (adSaldoCero, con las tablas que el programa crea al abrirla) para no vaciar la empresa demo de las demás pruebas.
    <Fact>
    Public Sub SaldoCeroVaciaLaEmpresaAbiertaSoloConLaClaveYLaConfirmacion()
        AbreEmpresaDemo()
        SiembraMaquinas()
        Sql("INSERT INTO dias_no_laborales(fecha, turno, concepto, maquina, idtblconce, idtblturno) VALUES ('20310303', 1, 'PARO 9901', @p0, 9901, 9901)", "MQ9901")
        Dim principal = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal
        Sql("CREATE DATABASE adSaldoCero")
        Call New ClsGeneraTablas().GeneraTablaComercial("adSaldoCero")
        principal.PRutaEmpresa = "adSaldoCero"
        OdbConnection.CreaConnection("adSaldoCero", OdbConnection.sTipoSistema)
        Sql("INSERT INTO dias_no_laborales(fecha, turno, concepto, maquina, idtblconce, idtblturno) VALUES ('20310304', 1, 'DESCANSO GENERAL', 'N/A', 1, 1), ('20310304', 2, 'DESCANSO GENERAL', 'N/A', 1, 1)")
        Sql("INSERT INTO tkscaract_valor(cidmodel01, cidprodu01, valorcarac) VALUES (1, 1, 'ROJO')")
        Dim filas = Function() Sql("SELECT fecha FROM dias_no_laborales").Rows.Count + Sql("SELECT valorcarac FROM tkscaract_valor").Rows.Count
        Dim avisos As New List(Of String)
        Dim mensajes As New List(Of String)
        Try
            EnLaOpcion(Of FrmGen23)("M85001", avisos,
                Sub(frm)
                    frm.mskAcceso.Text = "otra"
                    Llama(frm, "btnConcepto_Click", frm, EventArgs.Empty)
                    mensajes.Add(frm.LblInfo.Text & ":" & filas())
                    frm.mskAcceso.Text = "admin"
                    Llama(frm, "btnConcepto_Click", frm, EventArgs.Empty)
                    mensajes.Add(filas().ToString)
                    Dim si = Comun.ContestaSi(avisos)
                    Llama(frm, "btnConcepto_Click", frm, EventArgs.Empty)
                    si.Stop()
                    mensajes.Add(frm.LblInfo.Text & ":" & filas())
                End Sub)
            Assert.Equal({"Contraseña incorrecta:3", "3", "Se han eliminado los registros:0"}, mensajes.ToArray())
            Assert.Equal({"Estás a punto de eliminar datos ¿Deseas continuar?", "Estás a punto de eliminar datos ¿Deseas continuar?"}, avisos.ToArray())
        Finally
            principal.PRutaEmpresa = "adEmpresaDemo"
            OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        End Try
        Assert.Equal(1, Sql("SELECT turno FROM dias_no_laborales WHERE maquina = @p0", "MQ9901").Rows.Count)
        BorraMaquinas()
    End Sub

    ' Validación de movimientos (FrmUti01, por orden): el rango 9701..9703X01 (lote de agrupación X)
    ' escogido con las búsquedas F3 (la de Desde, vuelta a abrir después de escoger Hasta, aún ofrece
    ' 9701); las etapas MA-3 de órdenes sin entradas de producción se borran; quedan la orden cerrada
    ' por costeo (9702, bcierrecos 1) y la de fuera del rango (9704).
    <Fact>
    Public Sub ValidacionDeMovimientosDeFrmUti01RecorreElRangoDeOrdenes()
        AbreEmpresaDemo()
        Dim borra = Sub() Sql("DELETE FROM planea_produccion WHERE orden IN (9701, 9702, 9703, 9704)")
        borra()
        For Each orden In {9701, 9702, 9703, 9704}
            Sql("INSERT INTO planea_produccion(padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, bcierrecos, bactiva, ent_prod, salida_act, proceso, cantidad_u) " &
                "VALUES ('0', @p0, 1, 1, @p1, @p3, 'OP', '', @p4, 0, 0, 0, '', 1), (@p0, @p2, 1, 3, @p1, @p3, 'OP', '', @p4, 0, 0, 0, 'MA-3', 1)", "C" & orden, orden, "M" & orden, If(orden = 9703, "X01", ""), If(orden = 9702, 1, 0))
        Next
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim frm As New FrmUti01
        Try
            frm.Show()
            CType(Campo(frm, "txtOrdInicio"), TextBox).Text = ""   ' la carga propone la primera y la última orden
            CType(Campo(frm, "txtOrdFin"), TextBox).Text = ""
            For Each paso In {({"9701", "btnInicio_Click"}), ({"9703", "btnFin_Click"}), ({"9701", "btnInicio_Click"})}
                Using EligeEnBusqueda(paso(0), avisos)
                    Llama(frm, paso(1), frm, EventArgs.Empty)
                End Using
            Next
            Assert.Equal({"9701->OP", "9703X01->OP"}, {CType(Campo(frm, "txtOrdInicio"), TextBox).Text, CType(Campo(frm, "txtOrdFin"), TextBox).Text})
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            Pausa(0.5)
            Assert.Equal({"9702", "9704"}, Sql("SELECT orden FROM planea_produccion WHERE proceso = 'MA-3' AND orden IN (9701, 9702, 9703, 9704) ORDER BY orden").Rows.Cast(Of DataRow).Select(Function(r) CStr(CInt(r(0)))).ToArray())
            Assert.Equal({"El proceso terminó de forma satisfactoria"}, avisos.ToArray())
        Finally
            t.Stop()
            frm.Hide()
            borra()
        End Try
    End Sub

    ' Ventanas de ayuda: Acerca de (FrmGen12, FrmGen16, FrmGen17) y Novedades (FrmGen30, que lee version.txt
    ' junto al programa).
    <Fact>
    Public Sub AcercaDeYNovedadesAbrenConLaVersion()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        Dim t = CierraAvisos(avisos)
        Dim version As String = IO.Path.Combine(Application.StartupPath, "version.txt")
        IO.File.WriteAllLines(version, {"si", "ver 6.0.4 prueba", "* Nuevo reporte de saldos", " - Corrige la fecha del pedido"})
        Try
            Using frm12 As New FrmGen12, frm16 As New FrmGen16, frm17 As New FrmGen17, frm30 As New FrmGen30
                frm12.Show()
                frm16.Show()
                frm17.Show()
                frm30.Show()
                Assert.False(String.IsNullOrEmpty(frm12.lblVersion.Text))
                Assert.Equal(OdbConnection.sVersion, frm16.lblVersion.Text)
                Assert.Equal(OdbConnection.sVersion, frm17.lblVersion.Text)
                Assert.True(frm30.chkVisializa.Checked)
                Assert.Equal("* Nuevo reporte de saldos", frm30.lbl01.Text)
                Assert.Contains(" - Corrige la fecha del pedido", frm30.txtNovedades.Text)
                ' Quitar "mostrar al inicio" reescribe version.txt con sus líneas (antes perdía las dos primeras).
                frm30.chkVisializa.Checked = False
                Llama(frm30, "chkVisializa_Click", frm30, EventArgs.Empty)
                Assert.Equal({"no", "ver 6.0.4 prueba", "* Nuevo reporte de saldos"}, IO.File.ReadAllLines(version).Take(3).ToArray())
            End Using
        Finally
            t.Stop()
            IO.File.Delete(version)
        End Try
        Assert.Empty(avisos)
    End Sub

    ' Un reporte RDLC (FrmReportes02) mostrado por CLSdevuelveDts.activaReporte con su tabla y el logo.
    <Fact>
    Public Sub ActivaReporteMuestraElRdlcConSusDatos()
        AbreEmpresaDemo()
        OdbConnection.bErrorRep = 0
        Dim filas = Sql("SELECT idmenu, nombrem FROM tksmenu WHERE idmenu < @p0", 4).AsEnumerable()
        Using frm As New FrmReportes02("RptPrueba.rdlc", "DtsReportes_dttReportes", filas)
            Call New CLSdevuelveDts().activaReporte(frm)
            Dim reporte = frm.ReportViewer3.LocalReport
            Assert.False(CBool(OdbConnection.bErrorRep))
            Assert.True(frm.Visible)
            Assert.EndsWith("ReportesPRINOVIO\RptPrueba.rdlc", reporte.ReportPath)
            Assert.Equal({"DtsReportes_dttReportes", "DtsReportes_dttImagen"}, reporte.DataSources.Select(Function(d) d.Name).ToArray())
            Assert.Same(filas, reporte.DataSources(0).Value)
            Assert.False(reporte.ListRenderingExtensions().First(Function(x) x.Name = "Excel").Visible)
        End Using
    End Sub

End Class
