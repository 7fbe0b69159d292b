Partial Public Class FrmCng01
    ' InitializeComponent de la forma: la disposición más simple de los controles
    ' declarados en FrmCng01.Designer.vb y FrmCng01.vb. Las columnas de los grids toman el nombre
    ' del campo de la tabla que muestran (DataPropertyName), como los lee el código.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        pnlMsg = New Panel() : picMensajes = New PictureBox() : lblMensajes = New Label()
        pnlMenu = New Panel() : tstMenu = New ToolStrip()
        tstGuardar = New ToolStripButton() : tstSalir = New ToolStripButton()
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn() : DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn() : DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn() : DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        ContextMenuStrip1 = New ContextMenuStrip(components)
        NuevoToolStripMenuItem = New ToolStripMenuItem() : ToolStripSeparator6 = New ToolStripSeparator()
        PnlProceso = New Panel() : GroupBox3 = New GroupBox()
        txtClave = New TextBox() : Label3 = New Label() : txtDescrip = New TextBox() : Label13 = New Label()
        Panel17 = New Panel() : ToolStrip6 = New ToolStrip()
        tsbAceptarMovEnl = New ToolStripButton() : tsbCancelarMovEnl = New ToolStripButton()
        ToolStripSeparator2 = New ToolStripSeparator() : ToolStripButton13 = New ToolStripButton()
        TabControl1 = New TabControl() : TabPage1 = New TabPage() : tbpControlMails = New TabPage() : tbpAlmacenes = New TabPage()
        Panel5 = New Panel() : Label5 = New Label() : Panel8 = New Panel() : Label9 = New Label()
        dgvAutorUsuarios = New DataGridView() : dgvAutorProcesos = New DataGridView()
        descrip = New DataGridViewTextBoxColumn() : autoproces = New DataGridViewCheckBoxColumn() : cIdent = New DataGridViewTextBoxColumn()
        Panel7 = New Panel() : Label10 = New Label() : Panel9 = New Panel() : Label11 = New Label()
        Panel14 = New Panel() : chkEnvioAdministrador = New CheckBox() : chkVisualizaMSN = New CheckBox() : Label12 = New Label()
        Panel15 = New Panel() : txtSrvSMTP = New TextBox() : chkSrvOutlook = New CheckBox()
        dgvMensajesEdoPedidos = New DataGridView() : dgvUsuarios = New DataGridView()
        usuario = New DataGridViewTextBoxColumn() : para_to = New DataGridViewCheckBoxColumn()
        para_cc = New DataGridViewCheckBoxColumn() : para_bcc = New DataGridViewCheckBoxColumn()
        Panel1 = New Panel() : Label1 = New Label() : Panel6 = New Panel() : Label7 = New Label()
        dgvMensajes = New DataGridView() : descripmsn = New DataGridViewTextBoxColumn()
        dgvSubopera = New DataGridView()
        pnlMSN = New Panel() : Panel2 = New Panel() : Label2 = New Label() : txtAsunto = New TextBox()
        Label15 = New Label() : txtMSN = New TextBox() : Label8 = New Label() : txtFirma = New TextBox() : Label6 = New Label()
        Me.SuspendLayout()

        ' Barra de herramientas y línea de mensajes
        tstGuardar.Name = "tstGuardar" : tstGuardar.Text = "Guardar" : tstGuardar.Image = My.Resources.Resources.guardar
        tstGuardar.TextImageRelation = TextImageRelation.ImageAboveText
        tstSalir.Name = "tstSalir" : tstSalir.Text = "Salir" : tstSalir.Image = My.Resources.Resources.salir
        tstSalir.TextImageRelation = TextImageRelation.ImageAboveText
        tstMenu.Name = "tstMenu" : tstMenu.GripStyle = ToolStripGripStyle.Hidden
        tstMenu.Items.AddRange(New ToolStripItem() {tstGuardar, tstSalir})
        pnlMenu.Name = "pnlMenu" : pnlMenu.Dock = DockStyle.Top : pnlMenu.Height = 50
        pnlMenu.Controls.Add(tstMenu)
        picMensajes.Name = "picMensajes" : picMensajes.Size = New Size(20, 20) : picMensajes.Location = New Point(4, 4)
        lblMensajes.Name = "lblMensajes" : lblMensajes.AutoSize = True : lblMensajes.Location = New Point(28, 7)
        pnlMsg.Name = "pnlMsg" : pnlMsg.Dock = DockStyle.Bottom : pnlMsg.Height = 28
        pnlMsg.Controls.Add(picMensajes) : pnlMsg.Controls.Add(lblMensajes)

        ' Menú contextual de procesos (Nuevo proceso)
        NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem" : NuevoToolStripMenuItem.Text = "Nuevo"
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {NuevoToolStripMenuItem, ToolStripSeparator6})

        ' Pestaña Control de procesos: usuarios y sus procesos autorizados
        Panel5.Name = "Panel5" : Panel5.Location = New Point(6, 6) : Panel5.Size = New Size(300, 24)
        Label5.Name = "Label5" : Label5.Text = "Usuarios" : Label5.AutoSize = True : Label5.Location = New Point(4, 4)
        Panel5.Controls.Add(Label5)
        Panel8.Name = "Panel8" : Panel8.Location = New Point(316, 6) : Panel8.Size = New Size(420, 24)
        Label9.Name = "Label9" : Label9.Text = "Procesos autorizados" : Label9.AutoSize = True : Label9.Location = New Point(4, 4)
        Panel8.Controls.Add(Label9)
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2" : DataGridViewTextBoxColumn2.DataPropertyName = "usuario"
        DataGridViewTextBoxColumn2.HeaderText = "Usuario" : DataGridViewTextBoxColumn2.ReadOnly = True : DataGridViewTextBoxColumn2.Width = 250
        dgvAutorUsuarios.Name = "dgvAutorUsuarios" : dgvAutorUsuarios.Location = New Point(6, 34) : dgvAutorUsuarios.Size = New Size(300, 360)
        dgvAutorUsuarios.AllowUserToAddRows = False : dgvAutorUsuarios.AllowUserToDeleteRows = False
        dgvAutorUsuarios.SelectionMode = DataGridViewSelectionMode.FullRowSelect : dgvAutorUsuarios.MultiSelect = False
        dgvAutorUsuarios.Columns.Add(DataGridViewTextBoxColumn2)
        descrip.Name = "descrip" : descrip.DataPropertyName = "descrip" : descrip.HeaderText = "Proceso" : descrip.ReadOnly = True : descrip.Width = 300
        autoproces.Name = "autoproces" : autoproces.DataPropertyName = "autoproces" : autoproces.HeaderText = "Autorizado"
        autoproces.TrueValue = "True" : autoproces.FalseValue = "False"
        cIdent.Name = "cIdent" : cIdent.DataPropertyName = "ident" : cIdent.HeaderText = "ident" : cIdent.Visible = False
        dgvAutorProcesos.Name = "dgvAutorProcesos" : dgvAutorProcesos.Location = New Point(316, 34) : dgvAutorProcesos.Size = New Size(420, 360)
        dgvAutorProcesos.AllowUserToAddRows = False : dgvAutorProcesos.AllowUserToDeleteRows = False : dgvAutorProcesos.MultiSelect = False
        dgvAutorProcesos.ContextMenuStrip = ContextMenuStrip1
        dgvAutorProcesos.Columns.AddRange(New DataGridViewColumn() {descrip, autoproces, cIdent})
        TabPage1.Name = "TabPage1" : TabPage1.Text = "Control de procesos"
        TabPage1.Controls.AddRange(New Control() {Panel5, Panel8, dgvAutorUsuarios, dgvAutorProcesos})

        ' Pestaña de correos por estado del pedido
        Panel7.Name = "Panel7" : Panel7.Location = New Point(6, 6) : Panel7.Size = New Size(300, 24)
        Label10.Name = "Label10" : Label10.Text = "Estados del pedido" : Label10.AutoSize = True : Label10.Location = New Point(4, 4)
        Panel7.Controls.Add(Label10)
        Panel9.Name = "Panel9" : Panel9.Location = New Point(316, 6) : Panel9.Size = New Size(420, 24)
        Label11.Name = "Label11" : Label11.Text = "Destinatarios" : Label11.AutoSize = True : Label11.Location = New Point(4, 4)
        Panel9.Controls.Add(Label11)
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1" : DataGridViewTextBoxColumn1.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn1.HeaderText = "Estado" : DataGridViewTextBoxColumn1.ReadOnly = True : DataGridViewTextBoxColumn1.Width = 250
        dgvMensajesEdoPedidos.Name = "dgvMensajesEdoPedidos" : dgvMensajesEdoPedidos.Location = New Point(6, 34) : dgvMensajesEdoPedidos.Size = New Size(300, 260)
        dgvMensajesEdoPedidos.AllowUserToAddRows = False : dgvMensajesEdoPedidos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvMensajesEdoPedidos.Columns.Add(DataGridViewTextBoxColumn1)
        usuario.Name = "usuario" : usuario.DataPropertyName = "usuario" : usuario.HeaderText = "Usuario" : usuario.ReadOnly = True : usuario.Width = 220
        para_to.Name = "para_to" : para_to.DataPropertyName = "para_to" : para_to.HeaderText = "Para" : para_to.TrueValue = "true" : para_to.FalseValue = "false"
        para_cc.Name = "para_cc" : para_cc.DataPropertyName = "para_cc" : para_cc.HeaderText = "CC" : para_cc.TrueValue = "true" : para_cc.FalseValue = "false"
        para_bcc.Name = "para_bcc" : para_bcc.DataPropertyName = "para_bcc" : para_bcc.HeaderText = "CCO" : para_bcc.TrueValue = "true" : para_bcc.FalseValue = "false"
        dgvUsuarios.Name = "dgvUsuarios" : dgvUsuarios.Location = New Point(316, 34) : dgvUsuarios.Size = New Size(420, 260)
        dgvUsuarios.AllowUserToAddRows = False
        dgvUsuarios.Columns.AddRange(New DataGridViewColumn() {usuario, para_to, para_cc, para_bcc})
        Label12.Name = "Label12" : Label12.Text = "Servidor SMTP" : Label12.AutoSize = True : Label12.Location = New Point(4, 8)
        txtSrvSMTP.Name = "txtSrvSMTP" : txtSrvSMTP.Location = New Point(100, 4) : txtSrvSMTP.Size = New Size(200, 20)
        chkSrvOutlook.Name = "chkSrvOutlook" : chkSrvOutlook.Text = "Enviar por Outlook" : chkSrvOutlook.AutoSize = True : chkSrvOutlook.Location = New Point(310, 6)
        Panel15.Name = "Panel15" : Panel15.Location = New Point(0, 0) : Panel15.Size = New Size(730, 30)
        Panel15.Controls.AddRange(New Control() {Label12, txtSrvSMTP, chkSrvOutlook})
        chkEnvioAdministrador.Name = "chkEnvioAdministrador" : chkEnvioAdministrador.Text = "Copia al administrador" : chkEnvioAdministrador.AutoSize = True : chkEnvioAdministrador.Location = New Point(4, 36)
        chkVisualizaMSN.Name = "chkVisualizaMSN" : chkVisualizaMSN.Text = "Visualizar mensaje antes de enviar" : chkVisualizaMSN.AutoSize = True : chkVisualizaMSN.Location = New Point(200, 36)
        Panel14.Name = "Panel14" : Panel14.Location = New Point(6, 300) : Panel14.Size = New Size(730, 64)
        Panel14.Controls.AddRange(New Control() {Panel15, chkEnvioAdministrador, chkVisualizaMSN})
        tbpControlMails.Name = "tbpControlMails" : tbpControlMails.Text = "Control de correos"
        tbpControlMails.Controls.AddRange(New Control() {Panel7, Panel9, dgvMensajesEdoPedidos, dgvUsuarios, Panel14})

        ' Pestaña de mensajes (asunto, cuerpo y firma por operación)
        Panel1.Name = "Panel1" : Panel1.Location = New Point(6, 6) : Panel1.Size = New Size(300, 24)
        Label1.Name = "Label1" : Label1.Text = "Operaciones" : Label1.AutoSize = True : Label1.Location = New Point(4, 4)
        Panel1.Controls.Add(Label1)
        Panel6.Name = "Panel6" : Panel6.Location = New Point(316, 6) : Panel6.Size = New Size(420, 24)
        Label7.Name = "Label7" : Label7.Text = "Mensajes" : Label7.AutoSize = True : Label7.Location = New Point(4, 4)
        Panel6.Controls.Add(Label7)
        descripmsn.Name = "descripmsn" : descripmsn.DataPropertyName = "descrip" : descripmsn.HeaderText = "Operación" : descripmsn.ReadOnly = True : descripmsn.Width = 250
        dgvMensajes.Name = "dgvMensajes" : dgvMensajes.Location = New Point(6, 34) : dgvMensajes.Size = New Size(300, 160)
        dgvMensajes.AllowUserToAddRows = False : dgvMensajes.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvMensajes.Columns.Add(descripmsn)
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3" : DataGridViewTextBoxColumn3.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn3.HeaderText = "Mensaje" : DataGridViewTextBoxColumn3.ReadOnly = True : DataGridViewTextBoxColumn3.Width = 250
        dgvSubopera.Name = "dgvSubopera" : dgvSubopera.Location = New Point(316, 34) : dgvSubopera.Size = New Size(420, 160)
        dgvSubopera.AllowUserToAddRows = False : dgvSubopera.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvSubopera.Columns.Add(DataGridViewTextBoxColumn3)
        Label2.Name = "Label2" : Label2.Text = "Asunto" : Label2.AutoSize = True : Label2.Location = New Point(4, 6)
        txtAsunto.Name = "txtAsunto" : txtAsunto.Location = New Point(80, 4) : txtAsunto.Size = New Size(640, 20)
        Panel2.Name = "Panel2" : Panel2.Location = New Point(0, 0) : Panel2.Size = New Size(730, 28)
        Panel2.Controls.AddRange(New Control() {Label2, txtAsunto})
        Label15.Name = "Label15" : Label15.Text = "Mensaje" : Label15.AutoSize = True : Label15.Location = New Point(4, 34)
        txtMSN.Name = "txtMSN" : txtMSN.Multiline = True : txtMSN.Location = New Point(80, 32) : txtMSN.Size = New Size(640, 90)
        Label8.Name = "Label8" : Label8.Text = "Firma" : Label8.AutoSize = True : Label8.Location = New Point(4, 130)
        txtFirma.Name = "txtFirma" : txtFirma.Multiline = True : txtFirma.Location = New Point(80, 128) : txtFirma.Size = New Size(640, 40)
        Label6.Name = "Label6" : Label6.AutoSize = True : Label6.Location = New Point(80, 172)
        pnlMSN.Name = "pnlMSN" : pnlMSN.Location = New Point(6, 200) : pnlMSN.Size = New Size(730, 190)
        pnlMSN.Controls.AddRange(New Control() {Panel2, Label15, txtMSN, Label8, txtFirma, Label6})
        tbpAlmacenes.Name = "tbpAlmacenes" : tbpAlmacenes.Text = "Mensajes"
        tbpAlmacenes.Controls.AddRange(New Control() {Panel1, Panel6, dgvMensajes, dgvSubopera, pnlMSN})

        TabControl1.Name = "TabControl1" : TabControl1.Dock = DockStyle.Fill
        TabControl1.TabPages.AddRange(New TabPage() {TabPage1, tbpControlMails, tbpAlmacenes})

        ' Panel para dar de alta un proceso (Nuevo del menú contextual)
        Label3.Name = "Label3" : Label3.Text = "Clave" : Label3.AutoSize = True : Label3.Location = New Point(8, 22)
        txtClave.Name = "txtClave" : txtClave.Location = New Point(90, 20) : txtClave.Size = New Size(100, 20) : txtClave.ReadOnly = True
        Label13.Name = "Label13" : Label13.Text = "Descripción" : Label13.AutoSize = True : Label13.Location = New Point(8, 50)
        txtDescrip.Name = "txtDescrip" : txtDescrip.Location = New Point(90, 48) : txtDescrip.Size = New Size(260, 20)
        GroupBox3.Name = "GroupBox3" : GroupBox3.Text = "Proceso" : GroupBox3.Location = New Point(4, 36) : GroupBox3.Size = New Size(360, 80)
        GroupBox3.Controls.AddRange(New Control() {Label3, txtClave, Label13, txtDescrip})
        tsbAceptarMovEnl.Name = "tsbAceptarMovEnl" : tsbAceptarMovEnl.Text = "Aceptar"
        tsbCancelarMovEnl.Name = "tsbCancelarMovEnl" : tsbCancelarMovEnl.Text = "Cancelar"
        ToolStripButton13.Name = "ToolStripButton13" : ToolStripButton13.Text = "Nuevo proceso"
        ToolStrip6.Name = "ToolStrip6" : ToolStrip6.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip6.Items.AddRange(New ToolStripItem() {tsbAceptarMovEnl, tsbCancelarMovEnl, ToolStripSeparator2, ToolStripButton13})
        Panel17.Name = "Panel17" : Panel17.Dock = DockStyle.Top : Panel17.Height = 30
        Panel17.Controls.Add(ToolStrip6)
        PnlProceso.Name = "PnlProceso" : PnlProceso.BorderStyle = BorderStyle.FixedSingle
        PnlProceso.Location = New Point(200, 150) : PnlProceso.Size = New Size(370, 124) : PnlProceso.Visible = False
        PnlProceso.Controls.AddRange(New Control() {GroupBox3, Panel17})

        ' Forma
        Me.ClientSize = New Size(760, 520)
        Me.Controls.Add(PnlProceso)
        Me.Controls.Add(TabControl1)
        Me.Controls.Add(pnlMsg)
        Me.Controls.Add(pnlMenu)
        Me.Name = "FrmCng01"
        Me.Text = "Control de Procesos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
