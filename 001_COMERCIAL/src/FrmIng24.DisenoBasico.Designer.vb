Partial Class FrmIng24

    ' Plainest layout of the declared controls (the form's designer code is not in the sources):
    ' search panel on top, tool bar, tree of the implosion, status line; the structure chooser
    ' (pnlEstructura) and the export grid (grdExplosion) stay hidden until the code uses them.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EncProducto = New Panel() : Me.txtIdProd = New TextBox() : Me.Label1 = New Label()
        Me.pnlBuscaProd = New Panel() : Me.lblUnidades = New Label() : Me.Label2 = New Label()
        Me.txtCosto = New TextBox() : Me.Panel4 = New Panel() : Me.txtNombreP = New TextBox()
        Me.Panel5 = New Panel() : Me.Label3 = New Label() : Me.cmdF3P = New Button()
        Me.txtCodigoP = New TextBox() : Me.Label21 = New Label() : Me.pnlMenu = New Panel()
        Me.ToolStrip1 = New ToolStrip() : Me.tstAnalizar = New ToolStripButton() : Me.tstExcel = New ToolStripButton()
        Me.tstGrafico = New ToolStripButton() : Me.ToolStripSeparator1 = New ToolStripSeparator() : Me.tstSalir = New ToolStripButton()
        Me.pnlMsg = New Panel() : Me.Mensajes = New Label() : Me.Mensaje = New PictureBox()
        Me.tgvListaMat = New AdvancedDataGridView.TreeGridView() : Me.Panel19 = New Panel() : Me.Label5 = New Label()
        Me.pnlEstructura = New Panel() : Me.Panel15 = New Panel() : Me.Label10 = New Label()
        Me.ToolStrip4 = New ToolStrip() : Me.btnAceptarEstru = New ToolStripButton() : Me.btnCanEstruc = New ToolStripButton()
        Me.ToolStripSeparator4 = New ToolStripSeparator() : Me.ToolStripButton9 = New ToolStripButton()
        Me.GroupBox4 = New GroupBox() : Me.dgvEstructura = New DataGridView() : Me.ImageList1 = New ImageList(Me.components)
        Me.grdExplosion = New DataGridView()
        Me.cCodigoP = New AdvancedDataGridView.TreeGridColumn() : Me.cNomProd = New DataGridViewTextBoxColumn()
        Me.cProce = New DataGridViewTextBoxColumn() : Me.cUnidad = New DataGridViewTextBoxColumn()
        Me.cRequerido = New DataGridViewTextBoxColumn() : Me.cExistencias = New DataGridViewTextBoxColumn()
        Me.cCostoTot = New DataGridViewTextBoxColumn() : Me.cPadre = New DataGridViewTextBoxColumn()
        Me.cCodigo = New DataGridViewTextBoxColumn() : Me.sSerie = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New DataGridViewImageColumn()
        Me.grdProceso = New DataGridViewTextBoxColumn() : Me.grdProceso.Name = "grdProceso" : Me.grdProceso.HeaderText = "Proceso Prod"
        Me.GrdCodPadre = New DataGridViewTextBoxColumn() : Me.GrdCodPadre.Name = "GrdCodPadre" : Me.GrdCodPadre.HeaderText = "Prod Padre"
        Me.grdCodigo2 = New DataGridViewTextBoxColumn() : Me.grdCodigo2.Name = "grdCodigo2" : Me.grdCodigo2.HeaderText = "Código Prod"
        Me.grdNombreP = New DataGridViewTextBoxColumn() : Me.grdNombreP.Name = "grdNombreP" : Me.grdNombreP.HeaderText = "Nombre"
        Me.grdUnidad = New DataGridViewTextBoxColumn() : Me.grdUnidad.Name = "grdUnidad" : Me.grdUnidad.HeaderText = "UMB/UMF"
        Me.grdCantidad = New DataGridViewTextBoxColumn() : Me.grdCantidad.Name = "grdCantidad" : Me.grdCantidad.HeaderText = "Requerido"
        Me.GrdReservado = New DataGridViewTextBoxColumn() : Me.GrdReservado.Name = "GrdReservado" : Me.GrdReservado.HeaderText = "Reservado"
        Me.GrdSaldo = New DataGridViewTextBoxColumn() : Me.GrdSaldo.Name = "GrdSaldo" : Me.GrdSaldo.HeaderText = "Saldo"
        Me.GrdIdprodu01 = New DataGridViewTextBoxColumn() : Me.GrdIdprodu01.Name = "GrdIdprodu01" : Me.GrdIdprodu01.HeaderText = "Idprodu01"
        Me.GrdPadre = New DataGridViewTextBoxColumn() : Me.GrdPadre.Name = "GrdPadre" : Me.GrdPadre.HeaderText = "Padre"
        Me.Grd_Codigo = New DataGridViewTextBoxColumn() : Me.Grd_Codigo.Name = "Grd_Codigo" : Me.Grd_Codigo.HeaderText = "Codigo"
        Me.GrdCantidad_u = New DataGridViewTextBoxColumn() : Me.GrdCantidad_u.Name = "GrdCantidad_u" : Me.GrdCantidad_u.HeaderText = "Cantidad_u"
        Me.GrdComp_mt = New DataGridViewTextBoxColumn() : Me.GrdComp_mt.Name = "GrdComp_mt" : Me.GrdComp_mt.HeaderText = "Comp_mt"
        Me.Grd_unidad = New DataGridViewTextBoxColumn() : Me.Grd_unidad.Name = "Grd_unidad" : Me.Grd_unidad.HeaderText = "unidad"
        Me.GrdRH = New DataGridViewTextBoxColumn() : Me.GrdRH.Name = "GrdRH" : Me.GrdRH.HeaderText = "RH"
        Me.GrdSufijo = New DataGridViewTextBoxColumn() : Me.GrdSufijo.Name = "GrdSufijo" : Me.GrdSufijo.HeaderText = "Sufijo"
        Me.GrdProducto = New DataGridViewTextBoxColumn() : Me.GrdProducto.Name = "GrdProducto" : Me.GrdProducto.HeaderText = "Producto"
        Me.GrdCimporte02 = New DataGridViewTextBoxColumn() : Me.GrdCimporte02.Name = "GrdCimporte02" : Me.GrdCimporte02.HeaderText = "Cimporte02"
        Me.MPRESERVA = New DataGridViewTextBoxColumn() : Me.MPRESERVA.Name = "MPRESERVA" : Me.MPRESERVA.HeaderText = "MPRESERVA"
        Me.SALIDA_ACT = New DataGridViewTextBoxColumn() : Me.SALIDA_ACT.Name = "SALIDA_ACT" : Me.SALIDA_ACT.HeaderText = "SALIDA_ACT"
        Me.ident = New DataGridViewTextBoxColumn() : Me.ident.Name = "ident" : Me.ident.HeaderText = "Ident"
        Me.UNIDADADMIN = New DataGridViewTextBoxColumn() : Me.UNIDADADMIN.Name = "UNIDADADMIN" : Me.UNIDADADMIN.HeaderText = "UNIDADADMIN"
        Me.cCostoProd = New DataGridViewTextBoxColumn() : Me.cCostoProd.Name = "cCostoProd" : Me.cCostoProd.HeaderText = "Existencias"
        Me.cCostoTotal = New DataGridViewTextBoxColumn() : Me.cCostoTotal.Name = "cCostoTotal" : Me.cCostoTotal.HeaderText = "Unidades"
        Me.DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn77 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New DataGridViewTextBoxColumn()

        ' Search panel
        Me.Panel19.SetBounds(0, 0, 900, 28) : Me.Panel19.BackColor = SystemColors.ActiveCaption
        Me.Label5.SetBounds(8, 5, 500, 18) : Me.Label5.Text = "Implosión lista de materiales"
        Me.Panel19.Controls.Add(Me.Label5)
        Me.EncProducto.SetBounds(0, 28, 900, 62)
        Me.pnlBuscaProd.SetBounds(0, 0, 900, 62)
        Me.Label1.SetBounds(8, 8, 60, 18) : Me.Label1.Text = "Producto"
        Me.Label3.SetBounds(8, 36, 60, 18) : Me.Label3.Text = "Costo"
        Me.txtCodigoP.SetBounds(72, 6, 130, 20)
        Me.cmdF3P.SetBounds(204, 5, 30, 22) : Me.cmdF3P.Text = "F3"
        Me.Panel4.SetBounds(238, 4, 300, 24) : Me.txtNombreP.SetBounds(0, 2, 300, 20) : Me.txtNombreP.ReadOnly = True
        Me.Panel4.Controls.Add(Me.txtNombreP)
        Me.Panel5.SetBounds(72, 32, 130, 24) : Me.txtCosto.SetBounds(0, 2, 130, 20) : Me.txtCosto.ReadOnly = True
        Me.Panel5.Controls.Add(Me.txtCosto)
        Me.Label21.SetBounds(560, 8, 140, 18) : Me.Label21.Text = "Unidades a fabricar"
        Me.Label2.SetBounds(560, 36, 60, 18) : Me.Label2.Text = "Unidades"
        Me.lblUnidades.SetBounds(704, 8, 120, 18) : Me.lblUnidades.Text = "0.00"
        Me.txtIdProd.SetBounds(840, 6, 40, 20) : Me.txtIdProd.Visible = False
        Me.pnlBuscaProd.Controls.AddRange(New Control() {Me.Label1, Me.Label3, Me.txtCodigoP, Me.cmdF3P, Me.Panel4, Me.Panel5, Me.Label21, Me.Label2, Me.lblUnidades, Me.txtIdProd})
        Me.EncProducto.Controls.Add(Me.pnlBuscaProd)

        ' Tool bar
        Me.pnlMenu.SetBounds(0, 90, 900, 28)
        Me.tstAnalizar.Text = "Analizar" : Me.tstExcel.Text = "Excel" : Me.tstGrafico.Text = "Gráfico" : Me.tstSalir.Text = "Salir"
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.tstAnalizar, Me.tstExcel, Me.tstGrafico, Me.ToolStripSeparator1, Me.tstSalir})
        Me.pnlMenu.Controls.Add(Me.ToolStrip1)

        ' Tree of the implosion (columns as the code fills them)
        Me.cCodigoP.HeaderText = "Código" : Me.cCodigoP.Name = "cCodigoP"
        Me.cNomProd.HeaderText = "Nombre" : Me.cNomProd.Name = "cNomProd"
        Me.cProce.HeaderText = "Proceso" : Me.cProce.Name = "cProce"
        Me.cUnidad.HeaderText = "Unidad" : Me.cUnidad.Name = "cUnidad"
        Me.cRequerido.HeaderText = "Requerido" : Me.cRequerido.Name = "cRequerido"
        Me.cExistencias.HeaderText = "Existencias" : Me.cExistencias.Name = "cExistencias"
        Me.cCostoTot.HeaderText = "Unidades" : Me.cCostoTot.Name = "cCostoTot"
        Me.cPadre.Name = "cPadre" : Me.cPadre.Visible = False
        Me.cCodigo.Name = "cCodigo" : Me.cCodigo.Visible = False
        Me.sSerie.Name = "sSerie" : Me.sSerie.Visible = False
        Me.tgvListaMat.Columns.AddRange(New DataGridViewColumn() {Me.cCodigoP, Me.cNomProd, Me.cProce, Me.cUnidad, Me.cRequerido, Me.cExistencias, Me.cCostoTot, Me.cPadre, Me.cCodigo, Me.sSerie})
        Me.tgvListaMat.AllowUserToAddRows = False
        Me.tgvListaMat.ImageList = Me.ImageList1
        Me.tgvListaMat.SetBounds(0, 118, 900, 400)

        ' Export grid (hidden; ExportarGridAExcel reads it)
        Me.grdExplosion.Columns.AddRange(New DataGridViewColumn() {Me.grdProceso, Me.GrdCodPadre, Me.grdCodigo2, Me.grdNombreP, Me.grdUnidad, Me.grdCantidad, Me.GrdReservado, Me.GrdSaldo, Me.GrdIdprodu01, Me.GrdPadre, Me.Grd_Codigo, Me.GrdCantidad_u, Me.GrdComp_mt, Me.Grd_unidad, Me.GrdRH, Me.GrdSufijo, Me.GrdProducto, Me.GrdCimporte02, Me.MPRESERVA, Me.SALIDA_ACT, Me.ident, Me.UNIDADADMIN, Me.cCostoProd, Me.cCostoTotal})
        Me.grdExplosion.AllowUserToAddRows = False
        Me.grdExplosion.Visible = False
        Me.grdExplosion.SetBounds(0, 118, 900, 400)

        ' Structure chooser: 0 image, 1-3 mould/structure texts, 4 image, 5 flag, 6 id_molde, 8 mark, 9 SI/NO
        Me.DataGridViewTextBoxColumn76.HeaderText = ""
        Me.dgvEstructura.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn77, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn78, Me.DataGridViewTextBoxColumn79})
        Me.dgvEstructura.AllowUserToAddRows = False
        Me.dgvEstructura.Dock = DockStyle.Fill
        Me.GroupBox4.SetBounds(0, 50, 520, 200) : Me.GroupBox4.Text = "Estructuras"
        Me.GroupBox4.Controls.Add(Me.dgvEstructura)
        Me.Panel15.SetBounds(0, 0, 520, 24) : Me.Label10.SetBounds(6, 4, 400, 18) : Me.Label10.Text = "Seleccione la estructura"
        Me.Panel15.Controls.Add(Me.Label10)
        Me.btnAceptarEstru.Text = "Aceptar" : Me.btnCanEstruc.Text = "Cancelar" : Me.ToolStripButton9.Text = "Salir"
        Me.ToolStrip4.Items.AddRange(New ToolStripItem() {Me.btnAceptarEstru, Me.btnCanEstruc, Me.ToolStripSeparator4, Me.ToolStripButton9})
        Me.ToolStrip4.Dock = DockStyle.None : Me.ToolStrip4.Location = New Point(0, 24)
        Me.pnlEstructura.SetBounds(180, 130, 520, 250)
        Me.pnlEstructura.BorderStyle = BorderStyle.FixedSingle
        Me.pnlEstructura.Visible = False
        Me.pnlEstructura.Controls.AddRange(New Control() {Me.Panel15, Me.ToolStrip4, Me.GroupBox4})

        ' Status line
        Me.pnlMsg.SetBounds(0, 518, 900, 26)
        Me.Mensaje.SetBounds(4, 4, 18, 18) : Me.Mensaje.SizeMode = PictureBoxSizeMode.StretchImage
        Me.Mensajes.SetBounds(26, 5, 860, 18)
        Me.pnlMsg.Controls.AddRange(New Control() {Me.Mensaje, Me.Mensajes})

        Me.ClientSize = New Size(900, 544)
        Me.Controls.AddRange(New Control() {Me.pnlEstructura, Me.Panel19, Me.EncProducto, Me.pnlMenu, Me.tgvListaMat, Me.grdExplosion, Me.pnlMsg})
        Me.Name = "FrmIng24"
        Me.Text = "Implosión lista de materiales"
    End Sub
End Class
