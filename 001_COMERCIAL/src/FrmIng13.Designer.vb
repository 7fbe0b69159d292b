Partial Class FrmIng13
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIng13))
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.grdExplosion = New System.Windows.Forms.DataGridView()
        Me.grdProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCodPadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdCodigo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdNombreP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdReservado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdIdprodu01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdPadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCantidad_u = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdComp_mt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_unidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdRH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSufijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCimporte02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPRESERVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALIDA_ACT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDADADMIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tstAnalizar = New System.Windows.Forms.ToolStripButton()
        Me.tstExcel = New System.Windows.Forms.ToolStripButton()
        Me.tstGrafico = New System.Windows.Forms.ToolStripButton()
        Me.tsbAct = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.Mensajes = New System.Windows.Forms.Label()
        Me.Mensaje = New System.Windows.Forms.PictureBox()
        Me.EncProducto = New System.Windows.Forms.Panel()
        Me.txtIdProd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBuscaProd = New System.Windows.Forms.Panel()
        Me.lblCosto = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCosto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtNombreP = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdF3P = New System.Windows.Forms.Button()
        Me.txtCodigoP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.bgwExplosion = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.tgvListaMat = New AdvancedDataGridView.TreeGridView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlEstructura = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnAceptarEstru = New System.Windows.Forms.ToolStripButton()
        Me.btnCanEstruc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvEstructura = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodProd = New AdvancedDataGridView.TreeGridColumn()
        Me.cNomProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUnid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoUni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSeccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProcesoMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodigoPadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdExplosion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EncProducto.SuspendLayout()
        Me.pnlBuscaProd.SuspendLayout()
        CType(Me.tgvListaMat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEstructura.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvEstructura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(1750319652, 765856702)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(259892472, 961732656)
        Me.txtCantidad.TabIndex = 1225169965
        Me.txtCantidad.Text = "1"
        Me.txtCantidad.TextAlign = CType(-774704018, System.Windows.Forms.HorizontalAlignment)
        '
        'grdExplosion
        '
        Me.grdExplosion.AllowUserToAddRows = CType(-121535634, Boolean)
        Me.grdExplosion.AllowUserToDeleteRows = CType(562154403, Boolean)
        Me.grdExplosion.AllowUserToResizeColumns = CType(-615357106, Boolean)
        Me.grdExplosion.AllowUserToResizeRows = CType(1008511638, Boolean)
        Me.grdExplosion.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.grdExplosion.BorderStyle = CType(-1412999707, System.Windows.Forms.BorderStyle)
        Me.grdExplosion.CellBorderStyle = CType(775117604, System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle1.Alignment = CType(1615621687, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(1870152363, System.Drawing.FontStyle), CType(677336984, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(1722610800, System.Windows.Forms.DataGridViewTriState)
        Me.grdExplosion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdExplosion.ColumnHeadersHeightSizeMode = CType(-1408418039, System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.grdExplosion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.grdProceso, Me.GrdCodPadre, Me.grdCodigo2, Me.grdNombreP, Me.grdUnidad, Me.grdCantidad, Me.GrdReservado, Me.GrdSaldo, Me.GrdIdprodu01, Me.GrdPadre, Me.Grd_Codigo, Me.GrdCantidad_u, Me.GrdComp_mt, Me.Grd_unidad, Me.GrdRH, Me.GrdSufijo, Me.GrdProducto, Me.GrdCimporte02, Me.MPRESERVA, Me.SALIDA_ACT, Me.ident, Me.UNIDADADMIN, Me.cCostoProd, Me.cCostoTotal})
        DataGridViewCellStyle2.Alignment = CType(-1491481932, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(1041980275, System.Drawing.FontStyle), CType(-400113132, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(-400113129, System.Windows.Forms.DataGridViewTriState)
        Me.grdExplosion.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdExplosion.Location = New System.Drawing.Point(961732631, 1436242673)
        Me.grdExplosion.Name = "grdExplosion"
        Me.grdExplosion.RightToLeft = CType(-663923379, System.Windows.Forms.RightToLeft)
        DataGridViewCellStyle3.Alignment = CType(-424346108, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(536728308, System.Drawing.FontStyle), CType(961733057, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = CType(1870152362, System.Windows.Forms.DataGridViewTriState)
        Me.grdExplosion.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdExplosion.RowHeadersVisible = CType(-1015850291, Boolean)
        Me.grdExplosion.RowHeadersWidth = CType(-760658326, Integer)
        Me.grdExplosion.ScrollBars = CType(-1767657640, System.Windows.Forms.ScrollBars)
        Me.grdExplosion.SelectionMode = CType(-1240635966, System.Windows.Forms.DataGridViewSelectionMode)
        Me.grdExplosion.Size = New System.Drawing.Size(1728245352, 985642649)
        Me.grdExplosion.StandardTab = CType(1347181870, Boolean)
        Me.grdExplosion.TabIndex = -1530033554
        '
        'grdProceso
        '
        Me.grdProceso.DataPropertyName = "grdProceso"
        Me.grdProceso.HeaderText = "Proceso Prod"
        Me.grdProceso.MinimumWidth = -1491481924
        Me.grdProceso.Name = "grdProceso"
        Me.grdProceso.ReadOnly = CType(-773507876, Boolean)
        Me.grdProceso.Width = -1015850405
        '
        'GrdCodPadre
        '
        Me.GrdCodPadre.DataPropertyName = "GrdCodPadre"
        DataGridViewCellStyle4.Format = "N5"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.GrdCodPadre.DefaultCellStyle = DataGridViewCellStyle4
        Me.GrdCodPadre.HeaderText = "Prod Padre"
        Me.GrdCodPadre.MinimumWidth = -1240635958
        Me.GrdCodPadre.Name = "GrdCodPadre"
        Me.GrdCodPadre.ReadOnly = CType(1967761746, Boolean)
        Me.GrdCodPadre.Visible = CType(2139484860, Boolean)
        Me.GrdCodPadre.Width = -508456437
        '
        'grdCodigo2
        '
        Me.grdCodigo2.DataPropertyName = "grdCodigo2"
        Me.grdCodigo2.HeaderText = "Código Prod"
        Me.grdCodigo2.MinimumWidth = 971234974
        Me.grdCodigo2.Name = "grdCodigo2"
        Me.grdCodigo2.ReadOnly = CType(-1530033554, Boolean)
        Me.grdCodigo2.Width = 1615622047
        '
        'grdNombreP
        '
        Me.grdNombreP.DataPropertyName = "grdNombreP"
        Me.grdNombreP.HeaderText = "Nombre"
        Me.grdNombreP.MinimumWidth = -663923387
        Me.grdNombreP.Name = "grdNombreP"
        Me.grdNombreP.ReadOnly = CType(2139484863, Boolean)
        Me.grdNombreP.Width = 709267579
        '
        'grdUnidad
        '
        Me.grdUnidad.DataPropertyName = "grdUnidad"
        Me.grdUnidad.HeaderText = "UMB/UMF"
        Me.grdUnidad.MinimumWidth = 259892294
        Me.grdUnidad.Name = "grdUnidad"
        Me.grdUnidad.ReadOnly = CType(765856676, Boolean)
        Me.grdUnidad.Width = -266541894
        '
        'grdCantidad
        '
        Me.grdCantidad.DataPropertyName = "grdCantidad"
        DataGridViewCellStyle5.Alignment = CType(-1650828085, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle5.Format = "N5"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.grdCantidad.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdCantidad.HeaderText = "Requerido"
        Me.grdCantidad.MinimumWidth = -1968411755
        Me.grdCantidad.Name = "grdCantidad"
        Me.grdCantidad.ReadOnly = CType(-773507876, Boolean)
        Me.grdCantidad.Width = -1650828051
        '
        'GrdReservado
        '
        DataGridViewCellStyle6.Alignment = CType(1728244607, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle6.Format = "N5"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.GrdReservado.DefaultCellStyle = DataGridViewCellStyle6
        Me.GrdReservado.HeaderText = "Reservado"
        Me.GrdReservado.MinimumWidth = 1967761749
        Me.GrdReservado.Name = "GrdReservado"
        Me.GrdReservado.Width = -176427844
        '
        'GrdSaldo
        '
        DataGridViewCellStyle7.Alignment = CType(1008511702, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle7.Format = "N5"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.GrdSaldo.DefaultCellStyle = DataGridViewCellStyle7
        Me.GrdSaldo.HeaderText = "Saldo"
        Me.GrdSaldo.MinimumWidth = -1627185783
        Me.GrdSaldo.Name = "GrdSaldo"
        Me.GrdSaldo.ReadOnly = CType(1379054385, Boolean)
        Me.GrdSaldo.Width = 1728244517
        '
        'GrdIdprodu01
        '
        Me.GrdIdprodu01.HeaderText = "Idprodu01"
        Me.GrdIdprodu01.MinimumWidth = -1024661587
        Me.GrdIdprodu01.Name = "GrdIdprodu01"
        Me.GrdIdprodu01.Visible = CType(562154403, Boolean)
        Me.GrdIdprodu01.Width = 655310806
        '
        'GrdPadre
        '
        Me.GrdPadre.DataPropertyName = "GrdPadre"
        Me.GrdPadre.HeaderText = "Padre"
        Me.GrdPadre.MinimumWidth = 1615621647
        Me.GrdPadre.Name = "GrdPadre"
        Me.GrdPadre.Visible = CType(2058735781, Boolean)
        Me.GrdPadre.Width = 1008511868
        '
        'Grd_Codigo
        '
        Me.Grd_Codigo.HeaderText = "Codigo"
        Me.Grd_Codigo.MinimumWidth = -1842954722
        Me.Grd_Codigo.Name = "Grd_Codigo"
        Me.Grd_Codigo.Visible = CType(-1842954714, Boolean)
        Me.Grd_Codigo.Width = 1870152509
        '
        'GrdCantidad_u
        '
        Me.GrdCantidad_u.HeaderText = "Cantidad_u"
        Me.GrdCantidad_u.MinimumWidth = -424346100
        Me.GrdCantidad_u.Name = "GrdCantidad_u"
        Me.GrdCantidad_u.Visible = CType(-400113135, Boolean)
        Me.GrdCantidad_u.Width = -81437828
        '
        'GrdComp_mt
        '
        Me.GrdComp_mt.HeaderText = "Comp_mt"
        Me.GrdComp_mt.MinimumWidth = -193032973
        Me.GrdComp_mt.Name = "GrdComp_mt"
        Me.GrdComp_mt.Visible = CType(-1968411747, Boolean)
        Me.GrdComp_mt.Width = -1408421787
        '
        'Grd_unidad
        '
        Me.Grd_unidad.HeaderText = "unidad"
        Me.Grd_unidad.MinimumWidth = -615357114
        Me.Grd_unidad.Name = "Grd_unidad"
        Me.Grd_unidad.Visible = CType(1768944480, Boolean)
        Me.Grd_unidad.Width = -1491482070
        '
        'GrdRH
        '
        Me.GrdRH.HeaderText = "RH"
        Me.GrdRH.MinimumWidth = 688729008
        Me.GrdRH.Name = "GrdRH"
        Me.GrdRH.Visible = CType(-2118915581, Boolean)
        Me.GrdRH.Width = -1682431489
        '
        'GrdSufijo
        '
        Me.GrdSufijo.HeaderText = "Sufijo"
        Me.GrdSufijo.MinimumWidth = 1722610815
        Me.GrdSufijo.Name = "GrdSufijo"
        Me.GrdSufijo.Visible = CType(-1530033559, Boolean)
        Me.GrdSufijo.Width = -1705517258
        '
        'GrdProducto
        '
        Me.GrdProducto.HeaderText = "Producto"
        Me.GrdProducto.MinimumWidth = -1770518844
        Me.GrdProducto.Name = "GrdProducto"
        Me.GrdProducto.Visible = CType(2077938049, Boolean)
        Me.GrdProducto.Width = 2077937687
        '
        'GrdCimporte02
        '
        Me.GrdCimporte02.HeaderText = "Cimporte02"
        Me.GrdCimporte02.MinimumWidth = -2086212467
        Me.GrdCimporte02.Name = "GrdCimporte02"
        Me.GrdCimporte02.Visible = CType(-2118915581, Boolean)
        Me.GrdCimporte02.Width = -508456437
        '
        'MPRESERVA
        '
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = "0"
        Me.MPRESERVA.DefaultCellStyle = DataGridViewCellStyle8
        Me.MPRESERVA.HeaderText = "MPRESERVA"
        Me.MPRESERVA.MinimumWidth = -1705517148
        Me.MPRESERVA.Name = "MPRESERVA"
        Me.MPRESERVA.Visible = CType(1615621639, Boolean)
        Me.MPRESERVA.Width = 1041980193
        '
        'SALIDA_ACT
        '
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.SALIDA_ACT.DefaultCellStyle = DataGridViewCellStyle9
        Me.SALIDA_ACT.HeaderText = "SALIDA_ACT"
        Me.SALIDA_ACT.MinimumWidth = 655310404
        Me.SALIDA_ACT.Name = "SALIDA_ACT"
        Me.SALIDA_ACT.Visible = CType(-1705517156, Boolean)
        Me.SALIDA_ACT.Width = -655807639
        '
        'ident
        '
        Me.ident.HeaderText = "Ident"
        Me.ident.MinimumWidth = 688729008
        Me.ident.Name = "ident"
        Me.ident.Visible = CType(-218803893, Boolean)
        Me.ident.Width = 1967761863
        '
        'UNIDADADMIN
        '
        Me.UNIDADADMIN.HeaderText = "UNIDADADMIN"
        Me.UNIDADADMIN.MinimumWidth = -1968411755
        Me.UNIDADADMIN.Name = "UNIDADADMIN"
        Me.UNIDADADMIN.Visible = CType(1870152363, Boolean)
        Me.UNIDADADMIN.Width = -1413002639
        '
        'cCostoProd
        '
        Me.cCostoProd.DataPropertyName = "cCostoProd"
        DataGridViewCellStyle10.Alignment = CType(1200557561, System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCostoProd.DefaultCellStyle = DataGridViewCellStyle10
        Me.cCostoProd.HeaderText = "Costo unitario"
        Me.cCostoProd.MinimumWidth = -2118915525
        Me.cCostoProd.Name = "cCostoProd"
        Me.cCostoProd.Visible = CType(-2118915581, Boolean)
        Me.cCostoProd.Width = 1869483389
        '
        'cCostoTotal
        '
        Me.cCostoTotal.AutoSizeMode = CType(1992141309, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.cCostoTotal.DataPropertyName = "cCostoTotal"
        DataGridViewCellStyle11.Alignment = CType(1967761821, System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCostoTotal.DefaultCellStyle = DataGridViewCellStyle11
        Me.cCostoTotal.HeaderText = "Costo total"
        Me.cCostoTotal.MinimumWidth = 728661819
        Me.cCostoTotal.Name = "cCostoTotal"
        Me.cCostoTotal.Visible = CType(677336987, Boolean)
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = CType(-2137020076, System.Windows.Forms.BorderStyle)
        Me.Panel3.Location = New System.Drawing.Point(1041980376, -890897156)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(-774704017, 2139484792)
        Me.Panel3.TabIndex = -81437896
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = CType(-176427736, System.Windows.Forms.BorderStyle)
        Me.Panel17.Location = New System.Drawing.Point(728658367, 985642996)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(-1842954716, 556215714)
        Me.Panel17.TabIndex = -727166085
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = CType(1008511720, System.Windows.Forms.BorderStyle)
        Me.Panel18.Location = New System.Drawing.Point(-1767658235, 1992141020)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(971234968, -1240636282)
        Me.Panel18.TabIndex = -1413002721
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = CType(765856677, System.Windows.Forms.BorderStyle)
        Me.Panel13.Location = New System.Drawing.Point(709271465, 658302023)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(-1359512724, -1842954526)
        Me.Panel13.TabIndex = 728661824
        '
        'Panel19
        '
        Me.Panel19.AutoSizeMode = CType(655310412, System.Windows.Forms.AutoSizeMode)
        Me.Panel19.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel19.BackgroundImageLayout = CType(1470719721, System.Windows.Forms.ImageLayout)
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Location = New System.Drawing.Point(-1968411759, -727166171)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(-508456225, 1127108027)
        Me.Panel19.TabIndex = -1627186142
        '
        'Label5
        '
        Me.Label5.AutoSize = CType(1722610800, Boolean)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(1722610800, System.Drawing.FontStyle), CType(1436242993, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(-760658334, 655310406)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(-1530033200, -864547183)
        Me.Label5.TabIndex = -176427735
        Me.Label5.Text = "Análisis de Requerimientos"
        '
        'pnlMenu
        '
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = CType(13660317, System.Windows.Forms.ImageLayout)
        Me.pnlMenu.Controls.Add(Me.ToolStrip1)
        Me.pnlMenu.Location = New System.Drawing.Point(1041980273, -1650827510)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(562153580, -615357136)
        Me.pnlMenu.TabIndex = -364870907
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = CType(1379054386, Boolean)
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = CType(-193033080, System.Windows.Forms.ImageLayout)
        Me.ToolStrip1.GripStyle = CType(-1359512726, System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(1200557337, -662823763)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstAnalizar, Me.tstExcel, Me.tstGrafico, Me.tsbAct, Me.ToolStripSeparator1, Me.tstSalir})
        Me.ToolStrip1.LayoutStyle = CType(2139484863, System.Windows.Forms.ToolStripLayoutStyle)
        Me.ToolStrip1.Location = New System.Drawing.Point(-594934785, -1767657658)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(-1015850291, -864547168, -415996015, -1011542909)
        Me.ToolStrip1.Size = New System.Drawing.Size(1722611752, 1334230719)
        Me.ToolStrip1.TabIndex = 1225169967
        Me.ToolStrip1.TabStop = CType(-1842954713, Boolean)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tstAnalizar
        '
        Me.tstAnalizar.Image = My.Resources.Resources.Analizar1
        Me.tstAnalizar.ImageAlign = CType(-890897425, System.Drawing.ContentAlignment)
        Me.tstAnalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnalizar.Name = "tstAnalizar"
        Me.tstAnalizar.Size = New System.Drawing.Size(-615357135, -424345639)
        Me.tstAnalizar.Text = "Analizar"
        Me.tstAnalizar.TextAlign = CType(1008506006, System.Drawing.ContentAlignment)
        Me.tstAnalizar.TextImageRelation = CType(1200557374, System.Windows.Forms.TextImageRelation)
        '
        'tstExcel
        '
        Me.tstExcel.Image = My.Resources.Resources.expExcel
        Me.tstExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstExcel.Name = "tstExcel"
        Me.tstExcel.Size = New System.Drawing.Size(2139484890, 1200557324)
        Me.tstExcel.Text = "Excel"
        Me.tstExcel.TextImageRelation = CType(1008511721, System.Windows.Forms.TextImageRelation)
        '
        'tstGrafico
        '
        Me.tstGrafico.Image = My.Resources.Resources.nodo
        Me.tstGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGrafico.Name = "tstGrafico"
        Me.tstGrafico.Size = New System.Drawing.Size(-193032998, -2137020253)
        Me.tstGrafico.Text = "Gráfico"
        Me.tstGrafico.TextImageRelation = CType(1967761746, System.Windows.Forms.TextImageRelation)
        '
        'tsbAct
        '
        Me.tsbAct.BackColor = System.Drawing.Color.Transparent
        Me.tsbAct.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tsbAct.Image = My.Resources.Resources.actualizar2
        Me.tsbAct.ImageAlign = CType(-662823093, System.Drawing.ContentAlignment)
        Me.tsbAct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAct.Name = "tsbAct"
        Me.tsbAct.Size = New System.Drawing.Size(-1413002710, 981906591)
        Me.tsbAct.Text = "Actualiza"
        Me.tsbAct.TextAlign = CType(-1682431127, System.Drawing.ContentAlignment)
        Me.tsbAct.TextImageRelation = CType(13660315, System.Windows.Forms.TextImageRelation)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(912553188, -1408417851)
        '
        'tstSalir
        '
        Me.tstSalir.BackColor = System.Drawing.Color.Transparent
        Me.tstSalir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = CType(-218803899, System.Drawing.ContentAlignment)
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(-165766737, -121535581)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = CType(989559897, System.Drawing.ContentAlignment)
        Me.tstSalir.TextImageRelation = CType(1870152362, System.Windows.Forms.TextImageRelation)
        '
        'pnlMsg
        '
        Me.pnlMsg.AutoSize = CType(1869483414, Boolean)
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = CType(1728244658, System.Windows.Forms.ImageLayout)
        Me.pnlMsg.Controls.Add(Me.Mensajes)
        Me.pnlMsg.Controls.Add(Me.Mensaje)
        Me.pnlMsg.Location = New System.Drawing.Point(-1011542910, -1024661506)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(-1359513692, 300797562)
        Me.pnlMsg.TabIndex = -1697580978
        '
        'Mensajes
        '
        Me.Mensajes.AutoSize = CType(2077938048, Boolean)
        Me.Mensajes.BackColor = System.Drawing.Color.Transparent
        Me.Mensajes.Location = New System.Drawing.Point(-615357146, -1024661547)
        Me.Mensajes.Name = "Mensajes"
        Me.Mensajes.Size = New System.Drawing.Size(1992141293, -1767657645)
        Me.Mensajes.TabIndex = 1127108004
        '
        'Mensaje
        '
        Me.Mensaje.BackColor = System.Drawing.Color.Transparent
        Me.Mensaje.Image = My.Resources.Resources.information_white
        Me.Mensaje.Location = New System.Drawing.Point(562154430, -925947254)
        Me.Mensaje.Name = "Mensaje"
        Me.Mensaje.Size = New System.Drawing.Size(765856691, -1767657642)
        Me.Mensaje.SizeMode = CType(160376494, System.Windows.Forms.PictureBoxSizeMode)
        Me.Mensaje.TabIndex = -2137020084
        Me.Mensaje.TabStop = CType(658301753, Boolean)
        Me.Mensaje.Visible = CType(13660314, Boolean)
        '
        'EncProducto
        '
        Me.EncProducto.BackColor = System.Drawing.SystemColors.Info
        Me.EncProducto.BackgroundImage = My.Resources.Resources.degradado2
        Me.EncProducto.BackgroundImageLayout = CType(1728244658, System.Windows.Forms.ImageLayout)
        Me.EncProducto.BorderStyle = CType(688729019, System.Windows.Forms.BorderStyle)
        Me.EncProducto.Controls.Add(Me.txtIdProd)
        Me.EncProducto.Controls.Add(Me.Label1)
        Me.EncProducto.Location = New System.Drawing.Point(-1847870171, -2086212375)
        Me.EncProducto.Name = "EncProducto"
        Me.EncProducto.Size = New System.Drawing.Size(-2118916525, -1885195432)
        Me.EncProducto.TabIndex = 259892463
        '
        'txtIdProd
        '
        Me.txtIdProd.Location = New System.Drawing.Point(912553248, -415996011)
        Me.txtIdProd.Name = "txtIdProd"
        Me.txtIdProd.Size = New System.Drawing.Size(1379053782, 728661775)
        Me.txtIdProd.TabIndex = 1967761837
        Me.txtIdProd.Visible = CType(728661795, Boolean)
        '
        'Label1
        '
        Me.Label1.AutoSize = CType(912553193, Boolean)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(1127107981, 961733070)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(-2137020252, -774704006)
        Me.Label1.TabIndex = 536728308
        Me.Label1.Text = "Producto"
        '
        'pnlBuscaProd
        '
        Me.pnlBuscaProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBuscaProd.BorderStyle = CType(1200557374, System.Windows.Forms.BorderStyle)
        Me.pnlBuscaProd.Controls.Add(Me.lblCosto)
        Me.pnlBuscaProd.Controls.Add(Me.Label2)
        Me.pnlBuscaProd.Controls.Add(Me.txtCosto)
        Me.pnlBuscaProd.Controls.Add(Me.Label4)
        Me.pnlBuscaProd.Controls.Add(Me.Panel4)
        Me.pnlBuscaProd.Controls.Add(Me.txtNombreP)
        Me.pnlBuscaProd.Controls.Add(Me.txtCantidad)
        Me.pnlBuscaProd.Controls.Add(Me.Panel5)
        Me.pnlBuscaProd.Controls.Add(Me.Label3)
        Me.pnlBuscaProd.Controls.Add(Me.cmdF3P)
        Me.pnlBuscaProd.Controls.Add(Me.txtCodigoP)
        Me.pnlBuscaProd.Controls.Add(Me.Label21)
        Me.pnlBuscaProd.Location = New System.Drawing.Point(1008511725, -364870707)
        Me.pnlBuscaProd.Name = "pnlBuscaProd"
        Me.pnlBuscaProd.Size = New System.Drawing.Size(-415997401, -1697581038)
        Me.pnlBuscaProd.TabIndex = -1650827509
        '
        'lblCosto
        '
        Me.lblCosto.BackColor = System.Drawing.Color.Transparent
        Me.lblCosto.BorderStyle = CType(778014422, System.Windows.Forms.BorderStyle)
        Me.lblCosto.FlatStyle = CType(-1650827509, System.Windows.Forms.FlatStyle)
        Me.lblCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType(1654686995, System.Drawing.FontStyle), CType(1008511723, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.lblCosto.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblCosto.Location = New System.Drawing.Point(-121534919, 13660307)
        Me.lblCosto.Name = "lblCosto"
        Me.lblCosto.Size = New System.Drawing.Size(1967762955, -1682431736)
        Me.lblCosto.TabIndex = -176427877
        Me.lblCosto.Text = "0"
        Me.lblCosto.TextAlign = CType(-1767657722, System.Drawing.ContentAlignment)
        '
        'Label2
        '
        Me.Label2.AutoSize = CType(981906637, Boolean)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType(-193033080, System.Drawing.FontStyle), CType(-655807750, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(-1413002346, 1225169982)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(985642830, 562154443)
        Me.Label2.TabIndex = 1334230771
        Me.Label2.Text = "Costo simulado"
        '
        'txtCosto
        '
        Me.txtCosto.Enabled = CType(-594934785, Boolean)
        Me.txtCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType(-925947273, System.Drawing.FontStyle), CType(-1847870173, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.txtCosto.Location = New System.Drawing.Point(-1770518110, 1436242985)
        Me.txtCosto.Name = "txtCosto"
        Me.txtCosto.Size = New System.Drawing.Size(-662823878, -1770518993)
        Me.txtCosto.TabIndex = -1240636301
        Me.txtCosto.Text = "0"
        Me.txtCosto.TextAlign = CType(-1887091263, System.Windows.Forms.HorizontalAlignment)
        '
        'Label4
        '
        Me.Label4.AutoSize = CType(562154404, Boolean)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(-655808478, 677336970)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1615622102, -727166050)
        Me.Label4.TabIndex = 1750319378
        Me.Label4.Text = "Cantidad"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = CType(259892289, System.Windows.Forms.BorderStyle)
        Me.Panel4.Location = New System.Drawing.Point(-1847869732, -774704048)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(-424347466, -663923378)
        Me.Panel4.TabIndex = -663923355
        '
        'txtNombreP
        '
        Me.txtNombreP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNombreP.BorderStyle = CType(-2137020074, System.Windows.Forms.BorderStyle)
        Me.txtNombreP.Enabled = CType(1334230625, Boolean)
        Me.txtNombreP.Location = New System.Drawing.Point(1869483483, -266541924)
        Me.txtNombreP.Name = "txtNombreP"
        Me.txtNombreP.Size = New System.Drawing.Size(-193032347, 981906673)
        Me.txtNombreP.TabIndex = 881754049
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = CType(-508456450, System.Windows.Forms.BorderStyle)
        Me.Panel5.Location = New System.Drawing.Point(-890897503, -266541935)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(259893001, 709271394)
        Me.Panel5.TabIndex = -424346077
        '
        'Label3
        '
        Me.Label3.AutoSize = CType(1728244656, Boolean)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(160376495, -2137020229)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1615621675, -1015850304)
        Me.Label3.TabIndex = -1015850292
        Me.Label3.Text = "Nombre"
        '
        'cmdF3P
        '
        Me.cmdF3P.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3P.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3P.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3P.ImageAlign = CType(-81437822, System.Drawing.ContentAlignment)
        Me.cmdF3P.Location = New System.Drawing.Point(-1627186048, -415996002)
        Me.cmdF3P.Name = "cmdF3P"
        Me.cmdF3P.Size = New System.Drawing.Size(688729069, -1847870152)
        Me.cmdF3P.TabIndex = 912553193
        Me.cmdF3P.Text = "F3"
        Me.cmdF3P.TextAlign = CType(765856739, System.Drawing.ContentAlignment)
        Me.cmdF3P.UseVisualStyleBackColor = CType(-165766669, Boolean)
        '
        'txtCodigoP
        '
        Me.txtCodigoP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigoP.BorderStyle = CType(-1024661595, System.Windows.Forms.BorderStyle)
        Me.txtCodigoP.CharacterCasing = CType(1200557374, System.Windows.Forms.CharacterCasing)
        Me.txtCodigoP.Location = New System.Drawing.Point(300797548, 1470719740)
        Me.txtCodigoP.Name = "txtCodigoP"
        Me.txtCodigoP.Size = New System.Drawing.Size(536728381, -1705517137)
        Me.txtCodigoP.TabIndex = -615357106
        '
        'Label21
        '
        Me.Label21.AutoSize = CType(-400113130, Boolean)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(-1530033556, 1728244640)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1127108009, -467027512)
        Me.Label21.TabIndex = 562154403
        Me.Label21.Text = "Código"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = CType(-1887091264, System.Windows.Forms.BorderStyle)
        Me.Panel1.Location = New System.Drawing.Point(-1885196245, 989559670)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(-773507875, -1491481096)
        Me.Panel1.TabIndex = 1728244495
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = CType(677336985, System.Windows.Forms.BorderStyle)
        Me.Panel2.Location = New System.Drawing.Point(378175534, 2058736571)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300797474, -467027823)
        Me.Panel2.TabIndex = -1885195513
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = CType(881754049, System.Windows.Forms.BorderStyle)
        Me.Panel7.Location = New System.Drawing.Point(-1887092605, 765855889)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(-1650827499, 1225170291)
        Me.Panel7.TabIndex = 912553336
        '
        'tgvListaMat
        '
        Me.tgvListaMat.AllowUserToAddRows = CType(775117625, Boolean)
        Me.tgvListaMat.AllowUserToDeleteRows = CType(-925947273, Boolean)
        Me.tgvListaMat.AllowUserToResizeColumns = CType(-1011542909, Boolean)
        Me.tgvListaMat.AllowUserToResizeRows = CType(1345040755, Boolean)
        Me.tgvListaMat.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.tgvListaMat.CellBorderStyle = CType(1127107981, System.Windows.Forms.DataGridViewCellBorderStyle)
        Me.tgvListaMat.ColumnHeadersHeight = 1008511688
        Me.tgvListaMat.ColumnHeadersHeightSizeMode = CType(160376493, System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.tgvListaMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCodProd, Me.cNomProd, Me.cProce, Me.cUnid, Me.cReque, Me.cCostoUni, Me.cCostoTot, Me.cPadre, Me.cCodigo, Me.cSeccion, Me.cProcesoMerma, Me.cCodigoPadre})
        Me.tgvListaMat.EditMode = CType(2139484856, System.Windows.Forms.DataGridViewEditMode)
        Me.tgvListaMat.ImageList = Me.ImageList1
        Me.tgvListaMat.Location = New System.Drawing.Point(-364870823, -1491481111)
        Me.tgvListaMat.Name = "tgvListaMat"
        Me.tgvListaMat.RowHeadersVisible = CType(-1842954714, Boolean)
        Me.tgvListaMat.RowHeadersWidth = 1127108029
        Me.tgvListaMat.RowHeadersWidthSizeMode = CType(1345040756, System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode)
        Me.tgvListaMat.Size = New System.Drawing.Size(-864548106, 1992141698)
        Me.tgvListaMat.TabIndex = -1847869805
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "jar.png")
        Me.ImageList1.Images.SetKeyName(1, "configuracion.png")
        Me.ImageList1.Images.SetKeyName(2, "VICE01D.ICO")
        Me.ImageList1.Images.SetKeyName(3, "SCREW00A.ICO")
        Me.ImageList1.Images.SetKeyName(4, "flask.png")
        Me.ImageList1.Images.SetKeyName(5, "COGS02C.ICO")
        Me.ImageList1.Images.SetKeyName(6, "box-label.png")
        Me.ImageList1.Images.SetKeyName(7, "Calc 1.ico")
        Me.ImageList1.Images.SetKeyName(8, "1262723459.png")
        Me.ImageList1.Images.SetKeyName(9, "industria.png")
        Me.ImageList1.Images.SetKeyName(10, "flask-empty.png")
        Me.ImageList1.Images.SetKeyName(11, "car-red.png")
        Me.ImageList1.Images.SetKeyName(12, "cog.png")
        Me.ImageList1.Images.SetKeyName(13, "kde6.png")
        Me.ImageList1.Images.SetKeyName(14, "Run.png")
        Me.ImageList1.Images.SetKeyName(15, "DRILL01C.ICO")
        '
        'pnlEstructura
        '
        Me.pnlEstructura.BorderStyle = CType(-1705517149, System.Windows.Forms.BorderStyle)
        Me.pnlEstructura.Controls.Add(Me.Panel15)
        Me.pnlEstructura.Controls.Add(Me.GroupBox4)
        Me.pnlEstructura.Location = New System.Drawing.Point(2139484749, 1869483673)
        Me.pnlEstructura.Name = "pnlEstructura"
        Me.pnlEstructura.Size = New System.Drawing.Size(1127107428, 658301832)
        Me.pnlEstructura.TabIndex = 989559501
        Me.pnlEstructura.Visible = CType(160376492, Boolean)
        '
        'Panel15
        '
        Me.Panel15.AutoSize = CType(1008511721, Boolean)
        Me.Panel15.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel15.BackgroundImageLayout = CType(-165766706, System.Windows.Forms.ImageLayout)
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Controls.Add(Me.ToolStrip4)
        Me.Panel15.Location = New System.Drawing.Point(912553194, -218803894)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(1470719303, 961732638)
        Me.Panel15.TabIndex = 1768944523
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(-1530033554, System.Drawing.FontStyle), CType(-415996014, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(1728244945, 688729018)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(775117521, -400113103)
        Me.Label10.TabIndex = 677336986
        Me.Label10.Text = "Estructuras que pertenecen al producto"
        Me.Label10.TextAlign = CType(1200557337, System.Drawing.ContentAlignment)
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.GripStyle = CType(-1697580969, System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(-1770518828, -663923371)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAceptarEstru, Me.btnCanEstruc, Me.ToolStripSeparator4, Me.ToolStripButton9})
        Me.ToolStrip4.Location = New System.Drawing.Point(1127107969, -1770518836)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Padding = New System.Windows.Forms.Padding(300797472, 655310412, 688729018, -1141490319)
        Me.ToolStrip4.RenderMode = CType(1334230626, System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip4.Size = New System.Drawing.Size(-1650830622, 981906664)
        Me.ToolStrip4.TabIndex = 709271401
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnAceptarEstru
        '
        Me.btnAceptarEstru.Image = My.Resources.Resources.si
        Me.btnAceptarEstru.ImageAlign = CType(989559387, System.Drawing.ContentAlignment)
        Me.btnAceptarEstru.ImageScaling = CType(-424346092, System.Windows.Forms.ToolStripItemImageScaling)
        Me.btnAceptarEstru.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAceptarEstru.Name = "btnAceptarEstru"
        Me.btnAceptarEstru.Size = New System.Drawing.Size(971235146, -1412999742)
        Me.btnAceptarEstru.Text = "Aceptar"
        Me.btnAceptarEstru.TextImageRelation = CType(-864547161, System.Windows.Forms.TextImageRelation)
        '
        'btnCanEstruc
        '
        Me.btnCanEstruc.Image = My.Resources.Resources.cross
        Me.btnCanEstruc.ImageAlign = CType(-655807755, System.Drawing.ContentAlignment)
        Me.btnCanEstruc.ImageScaling = CType(13660314, System.Windows.Forms.ToolStripItemImageScaling)
        Me.btnCanEstruc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCanEstruc.Name = "btnCanEstruc"
        Me.btnCanEstruc.Size = New System.Drawing.Size(-1682431726, 677337016)
        Me.btnCanEstruc.Text = "Cancelar"
        Me.btnCanEstruc.TextAlign = CType(728658211, System.Drawing.ContentAlignment)
        Me.btnCanEstruc.TextImageRelation = CType(1615621638, System.Windows.Forms.TextImageRelation)
        Me.btnCanEstruc.Visible = CType(-1240635966, Boolean)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(-727166057, 13660336)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageAlign = CType(989559387, System.Drawing.ContentAlignment)
        Me.ToolStripButton9.ImageScaling = CType(-663923379, System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(1870152396, -594934880)
        Me.ToolStripButton9.Text = "  Salir"
        Me.ToolStripButton9.TextAlign = CType(2058736293, System.Drawing.ContentAlignment)
        Me.ToolStripButton9.TextImageRelation = CType(1345040756, System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton9.Visible = CType(655310412, Boolean)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvEstructura)
        Me.GroupBox4.Location = New System.Drawing.Point(-1240635964, -1705517246)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1334230237, 1768944633)
        Me.GroupBox4.TabIndex = -467027468
        Me.GroupBox4.TabStop = CType(1041980275, Boolean)
        '
        'dgvEstructura
        '
        Me.dgvEstructura.AllowUserToAddRows = CType(-165766669, Boolean)
        Me.dgvEstructura.AllowUserToDeleteRows = CType(961733068, Boolean)
        Me.dgvEstructura.AllowUserToResizeColumns = CType(-165766669, Boolean)
        Me.dgvEstructura.AllowUserToResizeRows = CType(985642727, Boolean)
        Me.dgvEstructura.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvEstructura.BorderStyle = CType(-864547162, System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle12.Alignment = CType(-415996025, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(-81437806, System.Drawing.FontStyle), CType(1470719721, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = CType(658301758, System.Windows.Forms.DataGridViewTriState)
        Me.dgvEstructura.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvEstructura.ColumnHeadersHeight = -655807723
        Me.dgvEstructura.ColumnHeadersHeightSizeMode = CType(-400113130, System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvEstructura.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn77, Me.DataGridViewTextBoxColumn78, Me.DataGridViewTextBoxColumn79})
        DataGridViewCellStyle13.Alignment = CType(1869483399, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(1992141293, System.Drawing.FontStyle), CType(1379054391, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = CType(-1705517150, System.Windows.Forms.DataGridViewTriState)
        Me.dgvEstructura.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvEstructura.Location = New System.Drawing.Point(-1412999707, 1200557367)
        Me.dgvEstructura.MultiSelect = CType(-1682431639, Boolean)
        Me.dgvEstructura.Name = "dgvEstructura"
        Me.dgvEstructura.ReadOnly = CType(1728244656, Boolean)
        Me.dgvEstructura.RowHeadersVisible = CType(-1842954714, Boolean)
        Me.dgvEstructura.RowHeadersWidth = 1379054390
        Me.dgvEstructura.SelectionMode = CType(562154404, System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvEstructura.Size = New System.Drawing.Size(-1141490048, -218803726)
        Me.dgvEstructura.TabIndex = 300797550
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.Frozen = CType(-1842954713, Boolean)
        Me.DataGridViewTextBoxColumn67.HeaderText = "Cód. Operación"
        Me.DataGridViewTextBoxColumn67.MinimumWidth = 2058735773
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.ReadOnly = CType(562154404, Boolean)
        Me.DataGridViewTextBoxColumn67.Resizable = CType(1041980273, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn67.Width = 1870152433
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.Frozen = CType(-193033078, Boolean)
        Me.DataGridViewTextBoxColumn68.HeaderText = "Nombre Estructura"
        Me.DataGridViewTextBoxColumn68.MinimumWidth = 562154427
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.ReadOnly = CType(778014422, Boolean)
        Me.DataGridViewTextBoxColumn68.Resizable = CType(-176427736, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn68.Width = -1767657590
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewCellStyle14.Alignment = CType(-165766672, System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn69.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn69.Frozen = CType(2139484863, Boolean)
        Me.DataGridViewTextBoxColumn69.HeaderText = "Cód. Proceso"
        Me.DataGridViewTextBoxColumn69.MinimumWidth = 1728244663
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.ReadOnly = CType(-760658537, Boolean)
        Me.DataGridViewTextBoxColumn69.Width = -424345614
        '
        'DataGridViewTextBoxColumn70
        '
        Me.DataGridViewTextBoxColumn70.Frozen = CType(-760658537, Boolean)
        Me.DataGridViewTextBoxColumn70.HeaderText = "Procesos"
        Me.DataGridViewTextBoxColumn70.MinimumWidth = -890897451
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.ReadOnly = CType(1869483414, Boolean)
        Me.DataGridViewTextBoxColumn70.Width = -1968411839
        '
        'DataGridViewTextBoxColumn76
        '
        Me.DataGridViewTextBoxColumn76.AutoSizeMode = CType(-773507901, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn76.HeaderText = "Selec."
        Me.DataGridViewTextBoxColumn76.MinimumWidth = 1980270551
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.ReadOnly = CType(-1015850292, Boolean)
        Me.DataGridViewTextBoxColumn76.Resizable = CType(1436242999, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn76.SortMode = CType(1768944483, System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'DataGridViewTextBoxColumn77
        '
        Me.DataGridViewTextBoxColumn77.HeaderText = "ValSel"
        Me.DataGridViewTextBoxColumn77.MinimumWidth = -1650827501
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        Me.DataGridViewTextBoxColumn77.ReadOnly = CType(-594934786, Boolean)
        Me.DataGridViewTextBoxColumn77.Visible = CType(1347181869, Boolean)
        Me.DataGridViewTextBoxColumn77.Width = -1650828127
        '
        'DataGridViewTextBoxColumn78
        '
        Me.DataGridViewTextBoxColumn78.HeaderText = "idMolde"
        Me.DataGridViewTextBoxColumn78.MinimumWidth = -1968411755
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.ReadOnly = CType(981906637, Boolean)
        Me.DataGridViewTextBoxColumn78.Visible = CType(677336987, Boolean)
        Me.DataGridViewTextBoxColumn78.Width = 2058736403
        '
        'DataGridViewTextBoxColumn79
        '
        Me.DataGridViewTextBoxColumn79.HeaderText = "idMovimiento"
        Me.DataGridViewTextBoxColumn79.MinimumWidth = -1650827501
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        Me.DataGridViewTextBoxColumn79.ReadOnly = CType(-1024661596, Boolean)
        Me.DataGridViewTextBoxColumn79.Visible = CType(562154403, Boolean)
        Me.DataGridViewTextBoxColumn79.Width = 985642829
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "grdProceso"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Proceso Prod"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = -663923387
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = CType(775117624, Boolean)
        Me.DataGridViewTextBoxColumn1.Width = -2118915155
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "grdCodigo2"
        DataGridViewCellStyle15.Format = "N5"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn2.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 1200557361
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = CType(728661794, Boolean)
        Me.DataGridViewTextBoxColumn2.Visible = CType(985642727, Boolean)
        Me.DataGridViewTextBoxColumn2.Width = -508456347
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "grdNombreP"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 912553186
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = CType(1200557374, Boolean)
        Me.DataGridViewTextBoxColumn3.Width = -467027735
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "grdUnidad"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 912553186
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = CType(-1408418038, Boolean)
        Me.DataGridViewTextBoxColumn4.Width = -925947215
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = CType(1750319282, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "grdCantidad"
        DataGridViewCellStyle16.Alignment = CType(-424345644, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle16.Format = "N5"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn5.HeaderText = "Requerido"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 709271405
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = CType(881754048, Boolean)
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "grdCantidad"
        DataGridViewCellStyle17.Alignment = CType(1127107905, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle17.Format = "N5"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn6.HeaderText = "Disponible"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = -1847870168
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = CType(-266542219, Boolean)
        Me.DataGridViewTextBoxColumn6.Visible = CType(-1767657658, Boolean)
        Me.DataGridViewTextBoxColumn6.Width = 2139484902
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle18.Alignment = CType(881752067, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle18.Format = "N5"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn7.HeaderText = "Reservado"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = -1968411755
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = CType(1041980275, Boolean)
        Me.DataGridViewTextBoxColumn7.Width = -1697585207
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle19.Alignment = CType(-508456515, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle19.Format = "N5"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn8.HeaderText = "Saldo"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 912553186
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = CType(556215393, Boolean)
        Me.DataGridViewTextBoxColumn8.Visible = CType(-925947273, Boolean)
        Me.DataGridViewTextBoxColumn8.Width = 1967761863
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Idprodu01"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = -266542212
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = CType(562154403, Boolean)
        Me.DataGridViewTextBoxColumn9.Width = 778010915
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "GrdPadre"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Padre"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 1225169975
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = CType(775117625, Boolean)
        Me.DataGridViewTextBoxColumn10.Width = 2077937687
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Codigo"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 655310404
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = CType(1967761757, Boolean)
        Me.DataGridViewTextBoxColumn11.Width = 1654686854
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Cantidad_u"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 1967761749
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = CType(-727165971, Boolean)
        Me.DataGridViewTextBoxColumn12.Width = -655807639
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Comp_mt"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = -774704031
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = CType(961733068, Boolean)
        Me.DataGridViewTextBoxColumn13.Width = 1992141175
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "unidad"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = -760658322
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = CType(912553194, Boolean)
        Me.DataGridViewTextBoxColumn14.Width = -760658180
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "RH"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 677336979
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = CType(971234950, Boolean)
        Me.DataGridViewTextBoxColumn15.Width = -424345666
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Sufijo"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = -1682431647
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = CType(-415996009, Boolean)
        Me.DataGridViewTextBoxColumn16.Width = -2137020224
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = -1968411755
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = CType(985642727, Boolean)
        Me.DataGridViewTextBoxColumn17.Width = -1408421787
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Cimporte02"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = -1770518844
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Visible = CType(13660314, Boolean)
        Me.DataGridViewTextBoxColumn18.Width = -1770518954
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = "0"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn19.HeaderText = "MPRESERVA"
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 1980270551
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Visible = CType(1436242998, Boolean)
        Me.DataGridViewTextBoxColumn19.Width = 1693078312
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle21.Format = "N0"
        DataGridViewCellStyle21.NullValue = "0"
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn20.HeaderText = "SALIDA_ACT"
        Me.DataGridViewTextBoxColumn20.MinimumWidth = -1627185783
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Visible = CType(1870152363, Boolean)
        Me.DataGridViewTextBoxColumn20.Width = -400113237
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 728661819
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = CType(-1697580969, Boolean)
        Me.DataGridViewTextBoxColumn21.Width = -415996147
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "UNIDADADMIN"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 912553186
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = CType(688729016, Boolean)
        Me.DataGridViewTextBoxColumn22.Width = 912553300
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = CType(378191704, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "cCostoProd"
        DataGridViewCellStyle22.Alignment = CType(2058736485, System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn23.HeaderText = "Costo "
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 677336979
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = CType(2058735765, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "cCostoTotal"
        DataGridViewCellStyle23.Alignment = CType(-1842954650, System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn24.HeaderText = "Costo total"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 536728316
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.Frozen = CType(-2086212474, Boolean)
        Me.DataGridViewTextBoxColumn25.HeaderText = "Cód. Operación"
        Me.DataGridViewTextBoxColumn25.MinimumWidth = 971234974
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Resizable = CType(1436242992, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn25.Width = 1436243032
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.Frozen = CType(1127107970, Boolean)
        Me.DataGridViewTextBoxColumn26.HeaderText = "Operaciones"
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 1200557361
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Resizable = CType(709271395, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn26.Width = 985642795
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle24.Alignment = CType(658301758, System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn27.Frozen = CType(989559384, Boolean)
        Me.DataGridViewTextBoxColumn27.HeaderText = "Cód. Proceso"
        Me.DataGridViewTextBoxColumn27.MinimumWidth = -364870819
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 1127107963
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Frozen = CType(160376493, Boolean)
        Me.DataGridViewTextBoxColumn28.HeaderText = "Procesos"
        Me.DataGridViewTextBoxColumn28.MinimumWidth = 765856699
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = -594934989
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "ValSel"
        Me.DataGridViewTextBoxColumn29.MinimumWidth = -364870819
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Visible = CType(881754051, Boolean)
        Me.DataGridViewTextBoxColumn29.Width = 1728244517
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "idMolde"
        Me.DataGridViewTextBoxColumn30.MinimumWidth = -266542212
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Visible = CType(1722610807, Boolean)
        Me.DataGridViewTextBoxColumn30.Width = -655807639
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "idMovimiento"
        Me.DataGridViewTextBoxColumn31.MinimumWidth = 1379054346
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Visible = CType(-1650827509, Boolean)
        Me.DataGridViewTextBoxColumn31.Width = 1768943630
        '
        'cCodProd
        '
        Me.cCodProd.DefaultNodeImage = My.Resources.Resources.tk022
        Me.cCodProd.HeaderText = "Código producto"
        Me.cCodProd.MinimumWidth = -1842954722
        Me.cCodProd.Name = "cCodProd"
        Me.cCodProd.SortMode = CType(778014421, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCodProd.Width = -662823817
        '
        'cNomProd
        '
        Me.cNomProd.HeaderText = "Nombre"
        Me.cNomProd.MinimumWidth = 881754059
        Me.cNomProd.Name = "cNomProd"
        Me.cNomProd.SortMode = CType(728661795, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cNomProd.Width = -2118915249
        '
        'cProce
        '
        Me.cProce.HeaderText = "Proceso"
        Me.cProce.MinimumWidth = -176427730
        Me.cProce.Name = "cProce"
        Me.cProce.SortMode = CType(-1885195404, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cProce.Width = -925947137
        '
        'cUnid
        '
        Me.cUnid.HeaderText = "UMB/UMF"
        Me.cUnid.MinimumWidth = -2118915525
        Me.cUnid.Name = "cUnid"
        Me.cUnid.SortMode = CType(778014421, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cUnid.Width = -424345660
        '
        'cReque
        '
        DataGridViewCellStyle25.Alignment = CType(-415996073, System.Windows.Forms.DataGridViewContentAlignment)
        Me.cReque.DefaultCellStyle = DataGridViewCellStyle25
        Me.cReque.HeaderText = "Requerido"
        Me.cReque.MinimumWidth = 985642719
        Me.cReque.Name = "cReque"
        Me.cReque.SortMode = CType(989559385, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cReque.Width = -615356936
        '
        'cCostoUni
        '
        DataGridViewCellStyle26.Alignment = CType(1992141101, System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCostoUni.DefaultCellStyle = DataGridViewCellStyle26
        Me.cCostoUni.HeaderText = "Costo unitario"
        Me.cCostoUni.MinimumWidth = 1347181861
        Me.cCostoUni.Name = "cCostoUni"
        Me.cCostoUni.SortMode = CType(-1705517156, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCostoUni.Width = 1008511748
        '
        'cCostoTot
        '
        Me.cCostoTot.AutoSizeMode = CType(-1408417797, System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle27.Alignment = CType(1008511702, System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCostoTot.DefaultCellStyle = DataGridViewCellStyle27
        Me.cCostoTot.HeaderText = "Costo total"
        Me.cCostoTot.MinimumWidth = 1992141285
        Me.cCostoTot.Name = "cCostoTot"
        Me.cCostoTot.SortMode = CType(881754051, System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'cPadre
        '
        Me.cPadre.HeaderText = "Padre"
        Me.cPadre.MinimumWidth = -1847870168
        Me.cPadre.Name = "cPadre"
        Me.cPadre.SortMode = CType(2077938049, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cPadre.Visible = CType(-773507885, Boolean)
        Me.cPadre.Width = 677336837
        '
        'cCodigo
        '
        Me.cCodigo.HeaderText = "Codigo"
        Me.cCodigo.MinimumWidth = 989559377
        Me.cCodigo.Name = "cCodigo"
        Me.cCodigo.SortMode = CType(2077938049, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCodigo.Visible = CType(259892318, Boolean)
        Me.cCodigo.Width = 1347181243
        '
        'cSeccion
        '
        Me.cSeccion.HeaderText = "Seccion"
        Me.cSeccion.MinimumWidth = 658301729
        Me.cSeccion.Name = "cSeccion"
        Me.cSeccion.SortMode = CType(-890897427, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cSeccion.Visible = CType(1967761757, Boolean)
        Me.cSeccion.Width = 1615622065
        '
        'cProcesoMerma
        '
        Me.cProcesoMerma.HeaderText = "Proceso"
        Me.cProcesoMerma.Name = "cProcesoMerma"
        Me.cProcesoMerma.SortMode = CType(-364870843, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cProcesoMerma.Visible = CType(658301753, Boolean)
        '
        'cCodigoPadre
        '
        Me.cCodigoPadre.HeaderText = "codigoPadre"
        Me.cCodigoPadre.Name = "cCodigoPadre"
        Me.cCodigoPadre.SortMode = CType(688729016, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCodigoPadre.Visible = CType(677336987, Boolean)
        '
        'FrmIng13
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(-508456450, System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(-1240634950, -925944585)
        Me.Controls.Add(Me.pnlEstructura)
        Me.Controls.Add(Me.tgvListaMat)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.EncProducto)
        Me.Controls.Add(Me.pnlBuscaProd)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.grdExplosion)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmIng13"
        Me.Text = "Simulador de Lista de Materiales"
        CType(Me.grdExplosion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.pnlMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EncProducto.ResumeLayout(False)
        Me.EncProducto.PerformLayout()
        Me.pnlBuscaProd.ResumeLayout(False)
        Me.pnlBuscaProd.PerformLayout()
        CType(Me.tgvListaMat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEstructura.ResumeLayout(False)
        Me.pnlEstructura.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvEstructura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
