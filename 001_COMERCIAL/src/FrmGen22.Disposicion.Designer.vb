' Diseño de FrmGen22 (Asignación de cupones a operarios): el InitializeComponent, con
' la distribución más sencilla de los controles que declaran sus piezas de diseñador.
Partial Class FrmGen22
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPwd As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
        inicio()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.txtNomOpe = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnOperacion = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodOpe = New System.Windows.Forms.TextBox()
        Me.txtNomOper = New System.Windows.Forms.TextBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnProducto = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodOper = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbAgregar = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PicMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.txtCodPrin = New System.Windows.Forms.TextBox()
        Me.dtpfechaMov = New System.Windows.Forms.DateTimePicker()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbProceso = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtMinComida = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMinJornadas = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPorcenProd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvAsignacion = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbActividad = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotPza = New System.Windows.Forms.TextBox()
        Me.picCodigo = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpFechaLab = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudMin = New System.Windows.Forms.NumericUpDown()
        Me.nudHora = New System.Windows.Forms.NumericUpDown()
        Me.cmbMeri = New System.Windows.Forms.ComboBox()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTotalMin = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTotalJor = New System.Windows.Forms.TextBox()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.pnlEti2 = New System.Windows.Forms.Panel()
        Me.pnlEtiContent = New System.Windows.Forms.Panel()
        Me.pnlEti3 = New System.Windows.Forms.Panel()
        Me.pnlEti1 = New System.Windows.Forms.Panel()
        Me.pnlEti0 = New System.Windows.Forms.Panel()
        Me.lblCol11 = New System.Windows.Forms.Label()
        Me.lblCol10 = New System.Windows.Forms.Label()
        Me.lblCol8 = New System.Windows.Forms.Label()
        Me.lblCol9 = New System.Windows.Forms.Label()
        Me.lblCol6 = New System.Windows.Forms.Label()
        Me.lblCol5 = New System.Windows.Forms.Label()
        Me.lblCol7 = New System.Windows.Forms.Label()
        Me.lblCol4 = New System.Windows.Forms.Label()
        Me.lblCol3 = New System.Windows.Forms.Label()
        Me.lblCol2 = New System.Windows.Forms.Label()
        Me.lblCol1 = New System.Windows.Forms.Label()
        Me.lblP311 = New System.Windows.Forms.Label()
        Me.lblP310 = New System.Windows.Forms.Label()
        Me.lblP38 = New System.Windows.Forms.Label()
        Me.lblP39 = New System.Windows.Forms.Label()
        Me.lblP36 = New System.Windows.Forms.Label()
        Me.lblP35 = New System.Windows.Forms.Label()
        Me.lblP37 = New System.Windows.Forms.Label()
        Me.lblP34 = New System.Windows.Forms.Label()
        Me.lblP33 = New System.Windows.Forms.Label()
        Me.lblP32 = New System.Windows.Forms.Label()
        Me.lblP31 = New System.Windows.Forms.Label()
        Me.lblP111 = New System.Windows.Forms.Label()
        Me.lblP110 = New System.Windows.Forms.Label()
        Me.lblP18 = New System.Windows.Forms.Label()
        Me.lblP19 = New System.Windows.Forms.Label()
        Me.lblP16 = New System.Windows.Forms.Label()
        Me.lblP15 = New System.Windows.Forms.Label()
        Me.lblP17 = New System.Windows.Forms.Label()
        Me.lblP14 = New System.Windows.Forms.Label()
        Me.lblP13 = New System.Windows.Forms.Label()
        Me.lblP12 = New System.Windows.Forms.Label()
        Me.lblP11 = New System.Windows.Forms.Label()
        Me.lblP211 = New System.Windows.Forms.Label()
        Me.lblP210 = New System.Windows.Forms.Label()
        Me.lblP28 = New System.Windows.Forms.Label()
        Me.lblP29 = New System.Windows.Forms.Label()
        Me.lblP26 = New System.Windows.Forms.Label()
        Me.lblP25 = New System.Windows.Forms.Label()
        Me.lblP27 = New System.Windows.Forms.Label()
        Me.lblP24 = New System.Windows.Forms.Label()
        Me.lblP23 = New System.Windows.Forms.Label()
        Me.lblP22 = New System.Windows.Forms.Label()
        Me.lblP21 = New System.Windows.Forms.Label()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.plnAsigna = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvAsigna = New System.Windows.Forms.DataGridView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCuponCap = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtNombreCap = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtOpeCap = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nudHoraF = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudMinF = New System.Windows.Forms.NumericUpDown()
        Me.dudprefi = New System.Windows.Forms.DomainUpDown()
        Me.dudPrefF = New System.Windows.Forms.DomainUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.txtMinProd = New System.Windows.Forms.TextBox()
        Me.dtpFechaProd = New System.Windows.Forms.DateTimePicker()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.pnlCupones = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvCupones = New System.Windows.Forms.DataGridView()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtNomProd = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtOrdProd = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNumBto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodBarra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipoCup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cVPM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio_captura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cActividad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdOpe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdAsig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdCupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTiempAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFechaCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFechaLab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdentCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMinAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.pnlCerrar = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtOperCerr = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtFolCerr = New System.Windows.Forms.TextBox()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.rdbSemana = New System.Windows.Forms.RadioButton()
        Me.cmbSemanas = New System.Windows.Forms.ComboBox()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPwd = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.tsbGrabar, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton8, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton15, Me.tsbNuevo, Me.tsbAgregar, Me.tsbGuardar, Me.tsbEliminar, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.tsbSalir})
        Me.tstMenu.Name = "tstMenu"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Nuevo"
        Me.tsbGrabar.Name = "tsbGrabar"
        Me.tsbGrabar.Text = "Grabar"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Imprimir"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Cancelar folio"
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Reasignar"
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Cupones por orden"
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Cerrar semana"
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Text = "Abrir semana"
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbAgregar.Name = "tsbAgregar"
        Me.tsbAgregar.Text = "Agregar"
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Text = "Eliminar"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Buscar"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Salir"
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Text = "Salir"
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripButton5, Me.ToolStripSeparator6})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Aceptar"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Salir"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripButton9, Me.ToolStripSeparator1})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Aceptar"
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Salir"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripSeparator2})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Text = "Cerrar"
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Text = "Abrir"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.dgvAsignacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdCupon, Me.cCodigo, Me.cIdProd, Me.cActividad, Me.cSecuencia, Me.cIdAsig, Me.cFechaCap, Me.cIdAct, Me.cEstatus, Me.cTipo, Me.cTiempAct, Me.cIdOpe, Me.cFechaLab, Me.cCosto, Me.cMinAct, Me.cOrden, Me.cIdentCap, Me.cCostoAct, Me.cVPM, Me.DataGridViewTextBoxColumn11})
        Me.cIdCupon.Name = "cIdCupon" : Me.cIdCupon.HeaderText = "Cupón"
        Me.cCodigo.Name = "cCodigo" : Me.cCodigo.HeaderText = "Código"
        Me.cIdProd.Name = "cIdProd" : Me.cIdProd.HeaderText = "Producto"
        Me.cActividad.Name = "cActividad" : Me.cActividad.HeaderText = "Actividad"
        Me.cSecuencia.Name = "cSecuencia" : Me.cSecuencia.HeaderText = "Piezas"
        Me.cIdAsig.Name = "cIdAsig" : Me.cIdAsig.HeaderText = "Bulto"
        Me.cFechaCap.Name = "cFechaCap" : Me.cFechaCap.HeaderText = "Hora"
        Me.cIdAct.Name = "cIdAct" : Me.cIdAct.HeaderText = "Cód. act."
        Me.cEstatus.Name = "cEstatus" : Me.cEstatus.HeaderText = "Estatus"
        Me.cTipo.Name = "cTipo" : Me.cTipo.HeaderText = "Tipo"
        Me.cTiempAct.Name = "cTiempAct" : Me.cTiempAct.HeaderText = "Minutos"
        Me.cIdOpe.Name = "cIdOpe" : Me.cIdOpe.HeaderText = "Fecha mov."
        Me.cFechaLab.Name = "cFechaLab" : Me.cFechaLab.HeaderText = "Fecha lab."
        Me.cCosto.Name = "cCosto" : Me.cCosto.HeaderText = "Costo"
        Me.cMinAct.Name = "cMinAct" : Me.cMinAct.HeaderText = "Min. act."
        Me.cOrden.Name = "cOrden" : Me.cOrden.HeaderText = "Orden"
        Me.cIdentCap.Name = "cIdentCap" : Me.cIdentCap.HeaderText = "Ident."
        Me.cCostoAct.Name = "cCostoAct" : Me.cCostoAct.HeaderText = "Costo act."
        Me.cVPM.Name = "cVPM" : Me.cVPM.HeaderText = "VPM"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11" : Me.DataGridViewTextBoxColumn11.HeaderText = "Aux."
        Me.dgvAsignacion.AllowUserToAddRows = False
        Me.dgvAsignacion.RowHeadersVisible = False
        Me.dgvCupones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.cCodAct, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.cNumBto, Me.cCodBarra, Me.Column1, Me.cTipoCup, Me.cFecha, Me.folio_captura})
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1" : Me.DataGridViewTextBoxColumn1.HeaderText = "Operario"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2" : Me.DataGridViewTextBoxColumn2.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3" : Me.DataGridViewTextBoxColumn3.HeaderText = "Producto"
        Me.cCodAct.Name = "cCodAct" : Me.cCodAct.HeaderText = "Cód. act."
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4" : Me.DataGridViewTextBoxColumn4.HeaderText = "Actividad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5" : Me.DataGridViewTextBoxColumn5.HeaderText = "Piezas"
        Me.cNumBto.Name = "cNumBto" : Me.cNumBto.HeaderText = "Bulto"
        Me.cCodBarra.Name = "cCodBarra" : Me.cCodBarra.HeaderText = "Código de barras"
        Me.Column1.Name = "Column1" : Me.Column1.HeaderText = "Minutos"
        Me.cTipoCup.Name = "cTipoCup" : Me.cTipoCup.HeaderText = "Tipo"
        Me.cFecha.Name = "cFecha" : Me.cFecha.HeaderText = "Fecha"
        Me.folio_captura.Name = "folio_captura" : Me.folio_captura.HeaderText = "Folio"
        Me.dgvCupones.AllowUserToAddRows = False
        Me.dgvCupones.RowHeadersVisible = False
        Me.dgvAsigna.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6" : Me.DataGridViewTextBoxColumn6.HeaderText = "Folio"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7" : Me.DataGridViewTextBoxColumn7.HeaderText = "Piezas"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8" : Me.DataGridViewTextBoxColumn8.HeaderText = "Operario"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9" : Me.DataGridViewTextBoxColumn9.HeaderText = ""
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10" : Me.DataGridViewTextBoxColumn10.HeaderText = ""
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12" : Me.DataGridViewTextBoxColumn12.HeaderText = "Ident."
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13" : Me.DataGridViewTextBoxColumn13.HeaderText = "Id operario"
        Me.dgvAsigna.AllowUserToAddRows = False
        Me.dgvAsigna.RowHeadersVisible = False
        Me.lblCol1.Location = New System.Drawing.Point(4, 4)
        Me.lblCol1.AutoSize = True
        Me.lblCol1.Name = "lblCol1"
        Me.pnlEti0.Controls.Add(Me.lblCol1)
        Me.lblCol2.Location = New System.Drawing.Point(144, 4)
        Me.lblCol2.AutoSize = True
        Me.lblCol2.Name = "lblCol2"
        Me.pnlEti0.Controls.Add(Me.lblCol2)
        Me.lblCol3.Location = New System.Drawing.Point(284, 4)
        Me.lblCol3.AutoSize = True
        Me.lblCol3.Name = "lblCol3"
        Me.pnlEti0.Controls.Add(Me.lblCol3)
        Me.lblCol4.Location = New System.Drawing.Point(4, 32)
        Me.lblCol4.AutoSize = True
        Me.lblCol4.Name = "lblCol4"
        Me.pnlEti0.Controls.Add(Me.lblCol4)
        Me.lblCol5.Location = New System.Drawing.Point(144, 32)
        Me.lblCol5.AutoSize = True
        Me.lblCol5.Name = "lblCol5"
        Me.pnlEti0.Controls.Add(Me.lblCol5)
        Me.lblCol6.Location = New System.Drawing.Point(284, 32)
        Me.lblCol6.AutoSize = True
        Me.lblCol6.Name = "lblCol6"
        Me.pnlEti0.Controls.Add(Me.lblCol6)
        Me.lblCol7.Location = New System.Drawing.Point(4, 60)
        Me.lblCol7.AutoSize = True
        Me.lblCol7.Name = "lblCol7"
        Me.pnlEti0.Controls.Add(Me.lblCol7)
        Me.lblCol8.Location = New System.Drawing.Point(144, 60)
        Me.lblCol8.AutoSize = True
        Me.lblCol8.Name = "lblCol8"
        Me.pnlEti0.Controls.Add(Me.lblCol8)
        Me.lblCol9.Location = New System.Drawing.Point(284, 60)
        Me.lblCol9.AutoSize = True
        Me.lblCol9.Name = "lblCol9"
        Me.pnlEti0.Controls.Add(Me.lblCol9)
        Me.lblCol10.Location = New System.Drawing.Point(4, 88)
        Me.lblCol10.AutoSize = True
        Me.lblCol10.Name = "lblCol10"
        Me.pnlEti0.Controls.Add(Me.lblCol10)
        Me.lblCol11.Location = New System.Drawing.Point(144, 88)
        Me.lblCol11.AutoSize = True
        Me.lblCol11.Name = "lblCol11"
        Me.pnlEti0.Controls.Add(Me.lblCol11)
        Me.pnlEti0.Size = New System.Drawing.Size(420, 120)
        Me.lblP11.Location = New System.Drawing.Point(4, 4)
        Me.lblP11.AutoSize = True
        Me.lblP11.Name = "lblP11"
        Me.pnlEti1.Controls.Add(Me.lblP11)
        Me.lblP12.Location = New System.Drawing.Point(144, 4)
        Me.lblP12.AutoSize = True
        Me.lblP12.Name = "lblP12"
        Me.pnlEti1.Controls.Add(Me.lblP12)
        Me.lblP13.Location = New System.Drawing.Point(284, 4)
        Me.lblP13.AutoSize = True
        Me.lblP13.Name = "lblP13"
        Me.pnlEti1.Controls.Add(Me.lblP13)
        Me.lblP14.Location = New System.Drawing.Point(4, 32)
        Me.lblP14.AutoSize = True
        Me.lblP14.Name = "lblP14"
        Me.pnlEti1.Controls.Add(Me.lblP14)
        Me.lblP15.Location = New System.Drawing.Point(144, 32)
        Me.lblP15.AutoSize = True
        Me.lblP15.Name = "lblP15"
        Me.pnlEti1.Controls.Add(Me.lblP15)
        Me.lblP16.Location = New System.Drawing.Point(284, 32)
        Me.lblP16.AutoSize = True
        Me.lblP16.Name = "lblP16"
        Me.pnlEti1.Controls.Add(Me.lblP16)
        Me.lblP17.Location = New System.Drawing.Point(4, 60)
        Me.lblP17.AutoSize = True
        Me.lblP17.Name = "lblP17"
        Me.pnlEti1.Controls.Add(Me.lblP17)
        Me.lblP18.Location = New System.Drawing.Point(144, 60)
        Me.lblP18.AutoSize = True
        Me.lblP18.Name = "lblP18"
        Me.pnlEti1.Controls.Add(Me.lblP18)
        Me.lblP19.Location = New System.Drawing.Point(284, 60)
        Me.lblP19.AutoSize = True
        Me.lblP19.Name = "lblP19"
        Me.pnlEti1.Controls.Add(Me.lblP19)
        Me.lblP110.Location = New System.Drawing.Point(4, 88)
        Me.lblP110.AutoSize = True
        Me.lblP110.Name = "lblP110"
        Me.pnlEti1.Controls.Add(Me.lblP110)
        Me.lblP111.Location = New System.Drawing.Point(144, 88)
        Me.lblP111.AutoSize = True
        Me.lblP111.Name = "lblP111"
        Me.pnlEti1.Controls.Add(Me.lblP111)
        Me.pnlEti1.Size = New System.Drawing.Size(420, 120)
        Me.lblP21.Location = New System.Drawing.Point(4, 4)
        Me.lblP21.AutoSize = True
        Me.lblP21.Name = "lblP21"
        Me.pnlEti2.Controls.Add(Me.lblP21)
        Me.lblP22.Location = New System.Drawing.Point(144, 4)
        Me.lblP22.AutoSize = True
        Me.lblP22.Name = "lblP22"
        Me.pnlEti2.Controls.Add(Me.lblP22)
        Me.lblP23.Location = New System.Drawing.Point(284, 4)
        Me.lblP23.AutoSize = True
        Me.lblP23.Name = "lblP23"
        Me.pnlEti2.Controls.Add(Me.lblP23)
        Me.lblP24.Location = New System.Drawing.Point(4, 32)
        Me.lblP24.AutoSize = True
        Me.lblP24.Name = "lblP24"
        Me.pnlEti2.Controls.Add(Me.lblP24)
        Me.lblP25.Location = New System.Drawing.Point(144, 32)
        Me.lblP25.AutoSize = True
        Me.lblP25.Name = "lblP25"
        Me.pnlEti2.Controls.Add(Me.lblP25)
        Me.lblP26.Location = New System.Drawing.Point(284, 32)
        Me.lblP26.AutoSize = True
        Me.lblP26.Name = "lblP26"
        Me.pnlEti2.Controls.Add(Me.lblP26)
        Me.lblP27.Location = New System.Drawing.Point(4, 60)
        Me.lblP27.AutoSize = True
        Me.lblP27.Name = "lblP27"
        Me.pnlEti2.Controls.Add(Me.lblP27)
        Me.lblP28.Location = New System.Drawing.Point(144, 60)
        Me.lblP28.AutoSize = True
        Me.lblP28.Name = "lblP28"
        Me.pnlEti2.Controls.Add(Me.lblP28)
        Me.lblP29.Location = New System.Drawing.Point(284, 60)
        Me.lblP29.AutoSize = True
        Me.lblP29.Name = "lblP29"
        Me.pnlEti2.Controls.Add(Me.lblP29)
        Me.lblP210.Location = New System.Drawing.Point(4, 88)
        Me.lblP210.AutoSize = True
        Me.lblP210.Name = "lblP210"
        Me.pnlEti2.Controls.Add(Me.lblP210)
        Me.lblP211.Location = New System.Drawing.Point(144, 88)
        Me.lblP211.AutoSize = True
        Me.lblP211.Name = "lblP211"
        Me.pnlEti2.Controls.Add(Me.lblP211)
        Me.pnlEti2.Size = New System.Drawing.Size(420, 120)
        Me.lblP31.Location = New System.Drawing.Point(4, 4)
        Me.lblP31.AutoSize = True
        Me.lblP31.Name = "lblP31"
        Me.pnlEti3.Controls.Add(Me.lblP31)
        Me.lblP32.Location = New System.Drawing.Point(144, 4)
        Me.lblP32.AutoSize = True
        Me.lblP32.Name = "lblP32"
        Me.pnlEti3.Controls.Add(Me.lblP32)
        Me.lblP33.Location = New System.Drawing.Point(284, 4)
        Me.lblP33.AutoSize = True
        Me.lblP33.Name = "lblP33"
        Me.pnlEti3.Controls.Add(Me.lblP33)
        Me.lblP34.Location = New System.Drawing.Point(4, 32)
        Me.lblP34.AutoSize = True
        Me.lblP34.Name = "lblP34"
        Me.pnlEti3.Controls.Add(Me.lblP34)
        Me.lblP35.Location = New System.Drawing.Point(144, 32)
        Me.lblP35.AutoSize = True
        Me.lblP35.Name = "lblP35"
        Me.pnlEti3.Controls.Add(Me.lblP35)
        Me.lblP36.Location = New System.Drawing.Point(284, 32)
        Me.lblP36.AutoSize = True
        Me.lblP36.Name = "lblP36"
        Me.pnlEti3.Controls.Add(Me.lblP36)
        Me.lblP37.Location = New System.Drawing.Point(4, 60)
        Me.lblP37.AutoSize = True
        Me.lblP37.Name = "lblP37"
        Me.pnlEti3.Controls.Add(Me.lblP37)
        Me.lblP38.Location = New System.Drawing.Point(144, 60)
        Me.lblP38.AutoSize = True
        Me.lblP38.Name = "lblP38"
        Me.pnlEti3.Controls.Add(Me.lblP38)
        Me.lblP39.Location = New System.Drawing.Point(284, 60)
        Me.lblP39.AutoSize = True
        Me.lblP39.Name = "lblP39"
        Me.pnlEti3.Controls.Add(Me.lblP39)
        Me.lblP310.Location = New System.Drawing.Point(4, 88)
        Me.lblP310.AutoSize = True
        Me.lblP310.Name = "lblP310"
        Me.pnlEti3.Controls.Add(Me.lblP310)
        Me.lblP311.Location = New System.Drawing.Point(144, 88)
        Me.lblP311.AutoSize = True
        Me.lblP311.Name = "lblP311"
        Me.pnlEti3.Controls.Add(Me.lblP311)
        Me.pnlEti3.Size = New System.Drawing.Size(420, 120)
        Me.pnlEti0.Location = New System.Drawing.Point(0, 0)
        Me.pnlEti0.Name = "pnlEti0"
        Me.pnlEtiContent.Controls.Add(Me.pnlEti0)
        Me.pnlEti1.Location = New System.Drawing.Point(0, 120)
        Me.pnlEti1.Name = "pnlEti1"
        Me.pnlEtiContent.Controls.Add(Me.pnlEti1)
        Me.pnlEti2.Location = New System.Drawing.Point(0, 240)
        Me.pnlEti2.Name = "pnlEti2"
        Me.pnlEtiContent.Controls.Add(Me.pnlEti2)
        Me.pnlEti3.Location = New System.Drawing.Point(0, 360)
        Me.pnlEti3.Name = "pnlEti3"
        Me.pnlEtiContent.Controls.Add(Me.pnlEti3)
        Me.picCodigo.Location = New System.Drawing.Point(0, 480) : Me.picCodigo.Size = New System.Drawing.Size(420, 60) : Me.picCodigo.Name = "picCodigo"
        Me.pnlEtiContent.Controls.Add(Me.picCodigo)
        Me.pnlEtiContent.Size = New System.Drawing.Size(420, 540)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right : Me.ToolStrip2.Name = "ToolStrip2" : Me.Panel28.Controls.Add(Me.ToolStrip2)
        Me.Label25.Location = New System.Drawing.Point(8, 8) : Me.Label25.AutoSize = True : Me.Label25.Name = "Label25" : Me.Label25.Text = "Reasignación de cupones" : Me.Panel28.Controls.Add(Me.Label25)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Top : Me.Panel28.Size = New System.Drawing.Size(700, 32)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right : Me.ToolStrip1.Name = "ToolStrip1" : Me.Panel10.Controls.Add(Me.ToolStrip1)
        Me.Label26.Location = New System.Drawing.Point(8, 8) : Me.Label26.AutoSize = True : Me.Label26.Name = "Label26" : Me.Label26.Text = "Cupones por orden de producción" : Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top : Me.Panel10.Size = New System.Drawing.Size(700, 32)
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Right : Me.ToolStrip3.Name = "ToolStrip3" : Me.Panel13.Controls.Add(Me.ToolStrip3)
        Me.Label27.Location = New System.Drawing.Point(8, 8) : Me.Label27.AutoSize = True : Me.Label27.Name = "Label27" : Me.Label27.Text = "Cierre de semana / folio" : Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top : Me.Panel13.Size = New System.Drawing.Size(700, 32)
        Me.Label17.Location = New System.Drawing.Point(8, 20)
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Operario"
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.txtOpeCap.Location = New System.Drawing.Point(238, 20)
        Me.txtOpeCap.Size = New System.Drawing.Size(210, 20)
        Me.txtOpeCap.Name = "txtOpeCap"
        Me.GroupBox2.Controls.Add(Me.txtOpeCap)
        Me.Panel6.Location = New System.Drawing.Point(468, 20)
        Me.Panel6.Size = New System.Drawing.Size(4, 4)
        Me.Panel6.Name = "Panel6"
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.Button4.Location = New System.Drawing.Point(8, 48)
        Me.Button4.Size = New System.Drawing.Size(40, 22)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "F3"
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.Label18.Location = New System.Drawing.Point(238, 48)
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Nombre"
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.txtNombreCap.Location = New System.Drawing.Point(468, 48)
        Me.txtNombreCap.Size = New System.Drawing.Size(210, 20)
        Me.txtNombreCap.Name = "txtNombreCap"
        Me.GroupBox2.Controls.Add(Me.txtNombreCap)
        Me.Panel7.Location = New System.Drawing.Point(8, 76)
        Me.Panel7.Size = New System.Drawing.Size(4, 4)
        Me.Panel7.Name = "Panel7"
        Me.GroupBox2.Controls.Add(Me.Panel7)
        Me.Label19.Location = New System.Drawing.Point(238, 76)
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Cupón"
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.txtCuponCap.Location = New System.Drawing.Point(468, 76)
        Me.txtCuponCap.Size = New System.Drawing.Size(210, 20)
        Me.txtCuponCap.Name = "txtCuponCap"
        Me.GroupBox2.Controls.Add(Me.txtCuponCap)
        Me.dgvAsigna.Location = New System.Drawing.Point(8, 104)
        Me.dgvAsigna.Size = New System.Drawing.Size(674, 200)
        Me.dgvAsigna.Name = "dgvAsigna"
        Me.GroupBox2.Controls.Add(Me.dgvAsigna)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Location = New System.Drawing.Point(8, 20)
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Orden"
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.txtOrdProd.Location = New System.Drawing.Point(238, 20)
        Me.txtOrdProd.Size = New System.Drawing.Size(210, 20)
        Me.txtOrdProd.Name = "txtOrdProd"
        Me.GroupBox1.Controls.Add(Me.txtOrdProd)
        Me.Panel12.Location = New System.Drawing.Point(468, 20)
        Me.Panel12.Size = New System.Drawing.Size(4, 4)
        Me.Panel12.Name = "Panel12"
        Me.GroupBox1.Controls.Add(Me.Panel12)
        Me.Button5.Location = New System.Drawing.Point(8, 48)
        Me.Button5.Size = New System.Drawing.Size(40, 22)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "F3"
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.Label28.Location = New System.Drawing.Point(238, 48)
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Producto"
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.txtNomProd.Location = New System.Drawing.Point(468, 48)
        Me.txtNomProd.Size = New System.Drawing.Size(210, 20)
        Me.txtNomProd.Name = "txtNomProd"
        Me.GroupBox1.Controls.Add(Me.txtNomProd)
        Me.Panel11.Location = New System.Drawing.Point(8, 76)
        Me.Panel11.Size = New System.Drawing.Size(4, 4)
        Me.Panel11.Name = "Panel11"
        Me.GroupBox1.Controls.Add(Me.Panel11)
        Me.dgvCupones.Location = New System.Drawing.Point(8, 104)
        Me.dgvCupones.Size = New System.Drawing.Size(674, 200)
        Me.dgvCupones.Name = "dgvCupones"
        Me.GroupBox1.Controls.Add(Me.dgvCupones)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbSemana.Location = New System.Drawing.Point(8, 20)
        Me.rdbSemana.Name = "rdbSemana"
        Me.rdbSemana.Text = "Semana"
        Me.GroupBox3.Controls.Add(Me.rdbSemana)
        Me.cmbSemanas.Location = New System.Drawing.Point(238, 20)
        Me.cmbSemanas.Size = New System.Drawing.Size(210, 20)
        Me.cmbSemanas.Name = "cmbSemanas"
        Me.cmbSemanas.DisplayMember = "semana"
        Me.cmbSemanas.ValueMember = "id"
        Me.GroupBox3.Controls.Add(Me.cmbSemanas)
        Me.rdbFolio.Location = New System.Drawing.Point(468, 20)
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Text = "Folio"
        Me.GroupBox3.Controls.Add(Me.rdbFolio)
        Me.Label31.Location = New System.Drawing.Point(8, 48)
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Folio"
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.txtFolCerr.Location = New System.Drawing.Point(238, 48)
        Me.txtFolCerr.Size = New System.Drawing.Size(210, 20)
        Me.txtFolCerr.Name = "txtFolCerr"
        Me.GroupBox3.Controls.Add(Me.txtFolCerr)
        Me.Panel15.Location = New System.Drawing.Point(468, 48)
        Me.Panel15.Size = New System.Drawing.Size(4, 4)
        Me.Panel15.Name = "Panel15"
        Me.GroupBox3.Controls.Add(Me.Panel15)
        Me.Button6.Location = New System.Drawing.Point(8, 76)
        Me.Button6.Size = New System.Drawing.Size(40, 22)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "F3"
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.Label30.Location = New System.Drawing.Point(238, 76)
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Operario"
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.txtOperCerr.Location = New System.Drawing.Point(468, 76)
        Me.txtOperCerr.Size = New System.Drawing.Size(210, 20)
        Me.txtOperCerr.Name = "txtOperCerr"
        Me.GroupBox3.Controls.Add(Me.txtOperCerr)
        Me.Panel14.Location = New System.Drawing.Point(8, 104)
        Me.Panel14.Size = New System.Drawing.Size(4, 4)
        Me.Panel14.Name = "Panel14"
        Me.GroupBox3.Controls.Add(Me.Panel14)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plnAsigna.Controls.Add(Me.GroupBox2) : Me.plnAsigna.Controls.Add(Me.Panel28)
        Me.plnAsigna.Name = "plnAsigna" : Me.GroupBox2.Name = "GroupBox2" : Me.Panel28.Name = "Panel28"
        Me.plnAsigna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plnAsigna.Location = New System.Drawing.Point(150, 90) : Me.plnAsigna.Size = New System.Drawing.Size(700, 340)
        Me.pnlCupones.Controls.Add(Me.GroupBox1) : Me.pnlCupones.Controls.Add(Me.Panel10)
        Me.pnlCupones.Name = "pnlCupones" : Me.GroupBox1.Name = "GroupBox1" : Me.Panel10.Name = "Panel10"
        Me.pnlCupones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCupones.Location = New System.Drawing.Point(150, 90) : Me.pnlCupones.Size = New System.Drawing.Size(700, 340)
        Me.pnlCerrar.Controls.Add(Me.GroupBox3) : Me.pnlCerrar.Controls.Add(Me.Panel13)
        Me.pnlCerrar.Name = "pnlCerrar" : Me.GroupBox3.Name = "GroupBox3" : Me.Panel13.Name = "Panel13"
        Me.pnlCerrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCerrar.Location = New System.Drawing.Point(150, 90) : Me.pnlCerrar.Size = New System.Drawing.Size(700, 340)
        Me.txtNomOpe.Location = New System.Drawing.Point(8, 18)
        Me.txtNomOpe.Size = New System.Drawing.Size(225, 20)
        Me.txtNomOpe.Name = "txtNomOpe"
        Me.grbEncabezado.Controls.Add(Me.txtNomOpe)
        Me.Panel2.Location = New System.Drawing.Point(253, 18)
        Me.Panel2.Size = New System.Drawing.Size(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.grbEncabezado.Controls.Add(Me.Panel2)
        Me.Panel3.Location = New System.Drawing.Point(498, 18)
        Me.Panel3.Size = New System.Drawing.Size(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.btnOperacion.Location = New System.Drawing.Point(743, 18)
        Me.btnOperacion.Size = New System.Drawing.Size(40, 22)
        Me.btnOperacion.Name = "btnOperacion"
        Me.btnOperacion.Text = "F3"
        Me.grbEncabezado.Controls.Add(Me.btnOperacion)
        Me.Label1.Location = New System.Drawing.Point(8, 46)
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Operación"
        Me.grbEncabezado.Controls.Add(Me.Label1)
        Me.Label3.Location = New System.Drawing.Point(253, 46)
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Capturó"
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.txtCodOpe.Location = New System.Drawing.Point(498, 46)
        Me.txtCodOpe.Size = New System.Drawing.Size(225, 20)
        Me.txtCodOpe.Name = "txtCodOpe"
        Me.grbEncabezado.Controls.Add(Me.txtCodOpe)
        Me.txtNomOper.Location = New System.Drawing.Point(743, 46)
        Me.txtNomOper.Size = New System.Drawing.Size(225, 20)
        Me.txtNomOper.Name = "txtNomOper"
        Me.grbEncabezado.Controls.Add(Me.txtNomOper)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(8, 74)
        Me.MaskedTextBox1.Size = New System.Drawing.Size(225, 20)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.grbEncabezado.Controls.Add(Me.MaskedTextBox1)
        Me.Panel8.Location = New System.Drawing.Point(253, 74)
        Me.Panel8.Size = New System.Drawing.Size(4, 4)
        Me.Panel8.Name = "Panel8"
        Me.grbEncabezado.Controls.Add(Me.Panel8)
        Me.Panel5.Location = New System.Drawing.Point(498, 74)
        Me.Panel5.Size = New System.Drawing.Size(4, 4)
        Me.Panel5.Name = "Panel5"
        Me.grbEncabezado.Controls.Add(Me.Panel5)
        Me.btnProducto.Location = New System.Drawing.Point(743, 74)
        Me.btnProducto.Size = New System.Drawing.Size(40, 22)
        Me.btnProducto.Name = "btnProducto"
        Me.btnProducto.Text = "F3"
        Me.grbEncabezado.Controls.Add(Me.btnProducto)
        Me.Label6.Location = New System.Drawing.Point(8, 102)
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Código"
        Me.grbEncabezado.Controls.Add(Me.Label6)
        Me.Label2.Location = New System.Drawing.Point(253, 102)
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Operario"
        Me.grbEncabezado.Controls.Add(Me.Label2)
        Me.txtCodOper.Location = New System.Drawing.Point(498, 102)
        Me.txtCodOper.Size = New System.Drawing.Size(225, 20)
        Me.txtCodOper.Name = "txtCodOper"
        Me.grbEncabezado.Controls.Add(Me.txtCodOper)
        Me.Panel4.Location = New System.Drawing.Point(743, 102)
        Me.Panel4.Size = New System.Drawing.Size(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.grbEncabezado.Controls.Add(Me.Panel4)
        Me.Button1.Location = New System.Drawing.Point(8, 130)
        Me.Button1.Size = New System.Drawing.Size(40, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "F3"
        Me.grbEncabezado.Controls.Add(Me.Button1)
        Me.Label4.Location = New System.Drawing.Point(253, 130)
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Folio"
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.txtFolio.Location = New System.Drawing.Point(498, 130)
        Me.txtFolio.Size = New System.Drawing.Size(225, 20)
        Me.txtFolio.Name = "txtFolio"
        Me.grbEncabezado.Controls.Add(Me.txtFolio)
        Me.Panel1.Location = New System.Drawing.Point(743, 130)
        Me.Panel1.Size = New System.Drawing.Size(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.grbEncabezado.Controls.Add(Me.Panel1)
        Me.txtCodPrin.Location = New System.Drawing.Point(8, 158)
        Me.txtCodPrin.Size = New System.Drawing.Size(225, 20)
        Me.txtCodPrin.Name = "txtCodPrin"
        Me.grbEncabezado.Controls.Add(Me.txtCodPrin)
        Me.dtpfechaMov.Location = New System.Drawing.Point(253, 158)
        Me.dtpfechaMov.Size = New System.Drawing.Size(225, 20)
        Me.dtpfechaMov.Name = "dtpfechaMov"
        Me.grbEncabezado.Controls.Add(Me.dtpfechaMov)
        Me.Label78.Location = New System.Drawing.Point(498, 158)
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "Fecha mov."
        Me.grbEncabezado.Controls.Add(Me.Label78)
        Me.Label8.Location = New System.Drawing.Point(743, 158)
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Proceso"
        Me.grbEncabezado.Controls.Add(Me.Label8)
        Me.cmbProceso.Location = New System.Drawing.Point(8, 186)
        Me.cmbProceso.Size = New System.Drawing.Size(225, 20)
        Me.cmbProceso.Name = "cmbProceso"
        Me.cmbProceso.DisplayMember = "nombre"
        Me.cmbProceso.ValueMember = "clave"
        Me.grbEncabezado.Controls.Add(Me.cmbProceso)
        Me.Button2.Location = New System.Drawing.Point(253, 186)
        Me.Button2.Size = New System.Drawing.Size(40, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "F3"
        Me.grbEncabezado.Controls.Add(Me.Button2)
        Me.txtMinComida.Location = New System.Drawing.Point(498, 186)
        Me.txtMinComida.Size = New System.Drawing.Size(225, 20)
        Me.txtMinComida.Name = "txtMinComida"
        Me.grbEncabezado.Controls.Add(Me.txtMinComida)
        Me.Label9.Location = New System.Drawing.Point(743, 186)
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Min. comida"
        Me.grbEncabezado.Controls.Add(Me.Label9)
        Me.txtMinJornadas.Location = New System.Drawing.Point(8, 214)
        Me.txtMinJornadas.Size = New System.Drawing.Size(225, 20)
        Me.txtMinJornadas.Name = "txtMinJornadas"
        Me.grbEncabezado.Controls.Add(Me.txtMinJornadas)
        Me.Label15.Location = New System.Drawing.Point(253, 214)
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Piezas"
        Me.grbEncabezado.Controls.Add(Me.Label15)
        Me.Label12.Location = New System.Drawing.Point(498, 214)
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Min. jornada"
        Me.grbEncabezado.Controls.Add(Me.Label12)
        Me.txtPorcenProd.Location = New System.Drawing.Point(743, 214)
        Me.txtPorcenProd.Size = New System.Drawing.Size(225, 20)
        Me.txtPorcenProd.Name = "txtPorcenProd"
        Me.grbEncabezado.Controls.Add(Me.txtPorcenProd)
        Me.Label5.Location = New System.Drawing.Point(8, 242)
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "% Productividad"
        Me.grbEncabezado.Controls.Add(Me.Label5)
        Me.Label7.Location = New System.Drawing.Point(253, 242)
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Cupones"
        Me.grbEncabezado.Controls.Add(Me.Label7)
        Me.cmbActividad.Location = New System.Drawing.Point(498, 242)
        Me.cmbActividad.Size = New System.Drawing.Size(225, 20)
        Me.cmbActividad.Name = "cmbActividad"
        Me.cmbActividad.DisplayMember = "nomactiv"
        Me.cmbActividad.ValueMember = "idactivid"
        Me.grbEncabezado.Controls.Add(Me.cmbActividad)
        Me.Label10.Location = New System.Drawing.Point(743, 242)
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Actividad"
        Me.grbEncabezado.Controls.Add(Me.Label10)
        Me.txtTotPza.Location = New System.Drawing.Point(8, 270)
        Me.txtTotPza.Size = New System.Drawing.Size(225, 20)
        Me.txtTotPza.Name = "txtTotPza"
        Me.grbEncabezado.Controls.Add(Me.txtTotPza)
        Me.Button3.Location = New System.Drawing.Point(253, 270)
        Me.Button3.Size = New System.Drawing.Size(40, 22)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "..."
        Me.grbEncabezado.Controls.Add(Me.Button3)
        Me.Label11.Location = New System.Drawing.Point(498, 270)
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Fecha laboral"
        Me.grbEncabezado.Controls.Add(Me.Label11)
        Me.dtpFechaLab.Location = New System.Drawing.Point(743, 270)
        Me.dtpFechaLab.Size = New System.Drawing.Size(225, 20)
        Me.dtpFechaLab.Name = "dtpFechaLab"
        Me.grbEncabezado.Controls.Add(Me.dtpFechaLab)
        Me.Label13.Location = New System.Drawing.Point(8, 298)
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Hora inicio"
        Me.grbEncabezado.Controls.Add(Me.Label13)
        Me.nudMin.Location = New System.Drawing.Point(253, 298)
        Me.nudMin.Size = New System.Drawing.Size(60, 20)
        Me.nudMin.Name = "nudMin"
        Me.grbEncabezado.Controls.Add(Me.nudMin)
        Me.nudHora.Location = New System.Drawing.Point(498, 298)
        Me.nudHora.Size = New System.Drawing.Size(60, 20)
        Me.nudHora.Name = "nudHora"
        Me.grbEncabezado.Controls.Add(Me.nudHora)
        Me.cmbMeri.Location = New System.Drawing.Point(743, 298)
        Me.cmbMeri.Size = New System.Drawing.Size(225, 20)
        Me.cmbMeri.Name = "cmbMeri"
        Me.grbEncabezado.Controls.Add(Me.cmbMeri)
        Me.lblEstatus.Location = New System.Drawing.Point(8, 326)
        Me.lblEstatus.AutoSize = True
        Me.lblEstatus.Name = "lblEstatus"
        Me.grbEncabezado.Controls.Add(Me.lblEstatus)
        Me.Label16.Location = New System.Drawing.Point(253, 326)
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Total min."
        Me.grbEncabezado.Controls.Add(Me.Label16)
        Me.txtTotalMin.Location = New System.Drawing.Point(498, 326)
        Me.txtTotalMin.Size = New System.Drawing.Size(225, 20)
        Me.txtTotalMin.Name = "txtTotalMin"
        Me.grbEncabezado.Controls.Add(Me.txtTotalMin)
        Me.Label14.Location = New System.Drawing.Point(743, 326)
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Total jornada"
        Me.grbEncabezado.Controls.Add(Me.Label14)
        Me.txtTotalJor.Location = New System.Drawing.Point(8, 354)
        Me.txtTotalJor.Size = New System.Drawing.Size(225, 20)
        Me.txtTotalJor.Name = "txtTotalJor"
        Me.grbEncabezado.Controls.Add(Me.txtTotalJor)
        Me.nudHoraF.Location = New System.Drawing.Point(253, 354)
        Me.nudHoraF.Size = New System.Drawing.Size(60, 20)
        Me.nudHoraF.Name = "nudHoraF"
        Me.grbEncabezado.Controls.Add(Me.nudHoraF)
        Me.ComboBox1.Location = New System.Drawing.Point(498, 354)
        Me.ComboBox1.Size = New System.Drawing.Size(225, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.grbEncabezado.Controls.Add(Me.ComboBox1)
        Me.Label20.Location = New System.Drawing.Point(743, 354)
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Hora fin"
        Me.grbEncabezado.Controls.Add(Me.Label20)
        Me.nudMinF.Location = New System.Drawing.Point(8, 382)
        Me.nudMinF.Size = New System.Drawing.Size(60, 20)
        Me.nudMinF.Name = "nudMinF"
        Me.grbEncabezado.Controls.Add(Me.nudMinF)
        Me.dudprefi.Location = New System.Drawing.Point(253, 382)
        Me.dudprefi.Size = New System.Drawing.Size(225, 20)
        Me.dudprefi.Name = "dudprefi"
        Me.grbEncabezado.Controls.Add(Me.dudprefi)
        Me.dudPrefF.Location = New System.Drawing.Point(498, 382)
        Me.dudPrefF.Size = New System.Drawing.Size(225, 20)
        Me.dudPrefF.Name = "dudPrefF"
        Me.grbEncabezado.Controls.Add(Me.dudPrefF)
        Me.Label22.Location = New System.Drawing.Point(743, 382)
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label22.Text = ""
        Me.grbEncabezado.Controls.Add(Me.Label22)
        Me.Label21.Location = New System.Drawing.Point(8, 410)
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = ""
        Me.grbEncabezado.Controls.Add(Me.Label21)
        Me.Label23.Location = New System.Drawing.Point(253, 410)
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label23.Text = ""
        Me.grbEncabezado.Controls.Add(Me.Label23)
        Me.Label24.Location = New System.Drawing.Point(498, 410)
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Min. prod."
        Me.grbEncabezado.Controls.Add(Me.Label24)
        Me.txtMinProd.Location = New System.Drawing.Point(743, 410)
        Me.txtMinProd.Size = New System.Drawing.Size(225, 20)
        Me.txtMinProd.Name = "txtMinProd"
        Me.grbEncabezado.Controls.Add(Me.txtMinProd)
        Me.grbEncabezado.Location = New System.Drawing.Point(4, 60) : Me.grbEncabezado.Size = New System.Drawing.Size(990, 450) : Me.grbEncabezado.Name = "grbEncabezado"
        Me.dtpFechaProd.Name = "dtpFechaProd" : Me.dgvAsignacion.Controls.Add(Me.dtpFechaProd)
        Me.dgvAsignacion.Location = New System.Drawing.Point(4, 514) : Me.dgvAsignacion.Size = New System.Drawing.Size(990, 260) : Me.dgvAsignacion.Name = "dgvAsignacion"
        Me.PicMsg.Location = New System.Drawing.Point(4, 4) : Me.PicMsg.Size = New System.Drawing.Size(20, 20) : Me.PicMsg.Name = "PicMsg" : Me.pnlMsg.Controls.Add(Me.PicMsg)
        Me.LblInfo.Location = New System.Drawing.Point(30, 6) : Me.LblInfo.AutoSize = True : Me.LblInfo.Name = "LblInfo" : Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom : Me.pnlMsg.Size = New System.Drawing.Size(1000, 28) : Me.pnlMsg.Name = "pnlMsg"
        Me.lblPwd.Location = New System.Drawing.Point(760, 36) : Me.lblPwd.AutoSize = True : Me.lblPwd.Name = "lblPwd" : Me.lblPwd.Text = "Contraseña"
        Me.txtPwd.Location = New System.Drawing.Point(840, 33) : Me.txtPwd.Size = New System.Drawing.Size(150, 20) : Me.txtPwd.Name = "txtPwd" : Me.txtPwd.UseSystemPasswordChar = True
        Me.tstMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsbNuevo.Visible = False
        Me.tsbAgregar.Visible = False
        Me.tsbGuardar.Visible = False
        Me.tsbEliminar.Visible = False
        Me.ToolStripButton1.Visible = False
        Me.tsbSalir.Visible = False
        Me.plnAsigna.Visible = False
        Me.pnlCupones.Visible = False
        Me.pnlCerrar.Visible = False
        Me.pnlEtiContent.Visible = False
        Me.dtpFechaProd.Visible = False
        Me.nudHora.Minimum = 1 : Me.nudHora.Maximum = 12 : Me.nudHoraF.Minimum = 1 : Me.nudHoraF.Maximum = 12
        Me.nudMin.Maximum = 59 : Me.nudMinF.Maximum = 59
        Me.cmbMeri.Items.AddRange(New Object() {"a.m.", "p.m."}) : Me.ComboBox1.Items.AddRange(New Object() {"a.m.", "p.m."})
        Me.dtpfechaMov.Format = System.Windows.Forms.DateTimePickerFormat.Short : Me.dtpFechaLab.Format = System.Windows.Forms.DateTimePickerFormat.Short : Me.dtpFechaProd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.pnlEtiContent.Location = New System.Drawing.Point(1000, 60) : Me.pnlEtiContent.Name = "pnlEtiContent"
        Me.Controls.Add(Me.pnlEtiContent)
        Me.Controls.Add(Me.plnAsigna)
        Me.Controls.Add(Me.pnlCupones)
        Me.Controls.Add(Me.pnlCerrar)
        Me.Controls.Add(Me.dgvAsignacion)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Controls.Add(Me.lblPwd)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.tstMenu)
        Me.plnAsigna.BringToFront() : Me.pnlCupones.BringToFront() : Me.pnlCerrar.BringToFront()
        Me.ClientSize = New System.Drawing.Size(1000, 814)
        Me.Name = "FrmGen22"
        Me.Text = "Asignación de cupones a Operarios"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
