' Crea, acomoda y agrega los controles declarados en los archivos de diseñador de la forma,
' con las columnas que el código lee de cada grid.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        iclsDevuelveDts = New CLSdevuelveDts
        IClsConfiguraControl = New CLSConfiguraControl
        ICLSLlenacontrol = New CLSLlenaControl
        iclsFuncionesSDK = New ClsFuncionesSDK
        iclsManttoTablas = New ClsManttoTablas
        iclsFuncionesTk = New ClsFuncionesTK

        'Controles
        pnlMsg = New Panel : PicMsg = New PictureBox : LblInfo = New Label
        grbDocto = New GroupBox : Label3 = New Label : dtpFecha = New DateTimePicker : Panel4 = New Panel : Label1 = New Label
        txtDesConcep = New TextBox : Button1 = New Button : Panel7 = New Panel : Label5 = New Label : txtCodConcep = New TextBox
        pnlMenu = New Panel : ToolStrip1 = New ToolStrip : tsbNuevo = New ToolStripButton : tsbGuardar = New ToolStripButton
        ToolStripButton1 = New ToolStripButton : ToolStripSeparator1 = New ToolStripSeparator : tsbSalir = New ToolStripButton
        grbProrra = New GroupBox : Panel12 = New Panel : lblMatPri = New Label : dgvDistribucion = New DataGridView
        Panel2 = New Panel : Label4 = New Label : dgvTotales = New DataGridView : rdbExplosion = New RadioButton : rdbConsumo = New RadioButton
        Label6 = New Label : Label7 = New Label : GroupBox1 = New GroupBox : Panel1 = New Panel : Label2 = New Label : chb01 = New CheckBox
        DgvEntradas = New DataGridView
        PnlRango = New Panel : Panel13 = New Panel : Label47 = New Label : ToolStrip6 = New ToolStrip
        tsbAceptarMovEnl = New ToolStripButton : tsbCancelarMovEnl = New ToolStripButton : ToolStripSeparator2 = New ToolStripSeparator : ToolStripButton2 = New ToolStripButton
        Panel30 = New Panel : rdbFolio = New RadioButton : Panel31 = New Panel : rdbFecha = New RadioButton : Panel32 = New Panel : rdbLibre = New RadioButton
        grb01 = New GroupBox : Label13 = New Label : cmbFolioInicio = New ComboBox : Label19 = New Label : cmbFolioFin = New ComboBox
        grb02 = New GroupBox : Label20 = New Label : dtpFechaI = New DateTimePicker : Label21 = New Label : dtpFechaF = New DateTimePicker
        grb03 = New GroupBox : dgvFuente = New DataGridView : dgvDestino = New DataGridView
        btnAgregaUno = New Button : btnAgregaTodo = New Button : btnRegresaUno = New Button : btnRegresaTodo = New Button
        dgvMateriaPrima = New DataGridView
        pnlCapasMulti = New Panel : Panel11 = New Panel : lblTitCapa = New Label : ToolStrip4 = New ToolStrip
        tsbAceptaMult = New ToolStripButton : tsbCancelarMult = New ToolStripButton : ToolStripButton7 = New ToolStripButton
        Label22 = New Label : GroupBox5 = New GroupBox : dgvCapaMulti = New DataGridView : btnMulti = New Button
        pnlMovCapas = New Panel : Panel5 = New Panel : Label9 = New Label : Panel8 = New Panel : lblCapa = New Label : lblCapaSupr = New Label
        ToolStrip2 = New ToolStrip : tsbAceptaLote = New ToolStripButton : tsbCancelaLote = New ToolStripButton : tsbAgregaCapa = New ToolStripButton
        ToolStripSeparator5 = New ToolStripSeparator : GroupBox2 = New GroupBox : Label8 = New Label : cmbAduana = New ComboBox
        Label17 = New Label : dtpFechaProd = New DateTimePicker : dgvCapas = New DataGridView

        'Columnas
        codigo = ColTexto("codigo", "Código") : descrip = ColTexto("descrip", "Producto") : cant = ColTexto("cant", "Cantidad")
        Column4 = ColTexto("Column4", "Id Externo") : Column5 = ColTexto("Column5", "Ord. Prod.") : Column6 = ColTexto("Column6", "IdProd")
        Column18 = ColTexto("Column18", "idUnidad") : almacen = ColTexto("almacen", "idAlm") : Column23 = ColTexto("Column23", "Ord. Prod.")
        ctipo = ColTexto("ctipo", "Tipo") : cseries = ColTexto("cseries", "Series") : cReserv2 = ColTexto("cReserv2", "Reservado") : cObserv1 = ColTexto("cobserv1", "Observaciones")
        DataGridViewTextBoxColumn1 = ColTexto("DataGridViewTextBoxColumn1", "Código") : DataGridViewTextBoxColumn2 = ColTexto("DataGridViewTextBoxColumn2", "Materia prima")
        cAlmacen = New DataGridViewComboBoxColumn With {.Name = "cAlmacen", .HeaderText = "Almacén"}
        cExisten = ColTexto("cExisten", "Existencia") : DataGridViewTextBoxColumn3 = ColTexto("DataGridViewTextBoxColumn3", "Cantidad")
        cidProd = ColTexto("cidProd", "IdProd", False) : idOrdProd = ColTexto("idOrdProd", "IdOrdProd", False) : TipoD = ColTexto("TipoD", "Tipo", False)
        Coduno = ColTexto("Coduno", "Cant. capas", False) : cFisico = ColTexto("cFisico", "Físico")
        cFolio = ColTexto("cFolio", "Orden") : DataGridViewTextBoxColumn5 = ColTexto("DataGridViewTextBoxColumn5", "Código")
        DataGridViewTextBoxColumn6 = ColTexto("DataGridViewTextBoxColumn6", "Materia prima") : cConsumos = ColTexto("cConsumos", "Explosión")
        DataGridViewTextBoxColumn8 = ColTexto("DataGridViewTextBoxColumn8", "Distribución") : cAlmacfen = ColTexto("cAlmacfen", "Almacén")
        cIdMovi = ColTexto("cIdMovi", "Ident", False) : idDocumento = ColTexto("idDocumento", "IdProd", False)
        cMP01 = ColTexto("cMP01", "Código") : cMP02 = ColTexto("cMP02", "Explosión") : cMP03 = ColTexto("cMP03", "Total") : cMP04 = ColTexto("cMP04", "A distribuir")
        cMP05 = ColTexto("cMP05", "Almacén") : cMP06 = ColTexto("cMP06", "Unidad") : cCostoTotal = ColTexto("cCostoTotal", "Costo total")
        cSerieM = ColTexto("cSerieM", "Serie") : cPedimentoM = ColTexto("cPedimentoM", "Pedimento") : cFechaM = ColTexto("cFechaM", "F. Pedimento")
        cLoteM = ColTexto("cLoteM", "Lote") : cFabricacionM = ColTexto("cFabricacionM", "F. Fabricación") : cCaducidadM = ColTexto("cCaducidadM", "F. Caducidad")
        cDisponibleM = ColTexto("cDisponibleM", "Disponible") : cCantidadM = ColTexto("cCantidadM", "Cantidad")
        cIdCapaM = ColTexto("cIdCapaM", "IdCapa", False) : cFolioM = ColTexto("cFolioM", "Folio", False)
        C01 = ColTexto("C01", "Lote") : C02 = ColTexto("C02", "F. Fabricación") : C03 = ColTexto("C03", "F. Caducidad") : C04 = ColTexto("C04", "Existencias")
        C05 = ColTexto("C05", "Cantidad") : cIdCapa = ColTexto("cIdCapa", "IdCapa", False)
        DataGridViewTextBoxColumn10 = ColTexto("DataGridViewTextBoxColumn10", "Id", False) : DataGridViewTextBoxColumn11 = ColTexto("DataGridViewTextBoxColumn11", "Orden")
        DataGridViewTextBoxColumn12 = ColTexto("DataGridViewTextBoxColumn12", "Id", False) : DataGridViewTextBoxColumn13 = ColTexto("DataGridViewTextBoxColumn13", "Orden")

        SuspendLayout()
        'pnlMenu / ToolStrip1
        ToolStrip1.Items.AddRange(New ToolStripItem() {tsbNuevo, tsbGuardar, ToolStripButton1, ToolStripSeparator1, tsbSalir})
        BotonTexto(tsbNuevo, "tsbNuevo", "Nuevo") : BotonTexto(tsbGuardar, "tsbGuardar", "Guardar") : BotonTexto(ToolStripButton1, "ToolStripButton1", "Distribuir")
        BotonTexto(tsbSalir, "tsbSalir", "Salir")
        ToolStrip1.Name = "ToolStrip1"
        pnlMenu.Controls.Add(ToolStrip1)
        UbicaCtl(pnlMenu, "pnlMenu", 0, 0, 1240, 28)

        'grbDocto
        UbicaCtl(Label3, "Label3", 10, 22, 45, 20, "Fecha") : UbicaCtl(dtpFecha, "dtpFecha", 60, 18, 110, 20) : dtpFecha.Format = DateTimePickerFormat.Short
        UbicaCtl(Label5, "Label5", 0, 0, 60, 20, "Concepto") : UbicaCtl(Panel7, "Panel7", 190, 20, 60, 20) : Panel7.Controls.Add(Label5)
        UbicaCtl(txtCodConcep, "txtCodConcep", 255, 18, 90, 20) : UbicaCtl(Button1, "Button1", 347, 17, 25, 22, "...")
        UbicaCtl(Label1, "Label1", 0, 0, 75, 20, "Descripción") : UbicaCtl(Panel4, "Panel4", 380, 20, 75, 20) : Panel4.Controls.Add(Label1)
        UbicaCtl(txtDesConcep, "txtDesConcep", 460, 18, 300, 20) : txtDesConcep.ReadOnly = True
        grbDocto.Controls.AddRange(New Control() {Label3, dtpFecha, Panel7, txtCodConcep, Button1, Panel4, txtDesConcep})
        UbicaCtl(grbDocto, "grbDocto", 5, 30, 1230, 48, "Documento")

        'grbProrra
        UbicaCtl(lblMatPri, "lblMatPri", 0, 0, 300, 20, "Distribución por orden de producción") : UbicaCtl(Panel12, "Panel12", 8, 18, 790, 20) : Panel12.Controls.Add(lblMatPri)
        ArmaGrid(dgvDistribucion, "dgvDistribucion", 8, 40, 790, 400, cFolio, DataGridViewTextBoxColumn5, DataGridViewTextBoxColumn6, cConsumos, DataGridViewTextBoxColumn8, cAlmacfen, cIdMovi, idDocumento)
        UbicaCtl(Label4, "Label4", 0, 0, 300, 20, "Totales por materia prima") : UbicaCtl(Panel2, "Panel2", 805, 18, 415, 20) : Panel2.Controls.Add(Label4)
        ArmaGrid(dgvTotales, "dgvTotales", 805, 40, 415, 300, cMP01, cMP02, cMP03, cMP04, cMP05, cMP06, cCostoTotal)
        dgvTotales.AllowUserToAddRows = True
        UbicaCtl(Label2, "Label2", 0, 0, 150, 20, "Cantidad base") : UbicaCtl(Panel1, "Panel1", 8, 18, 150, 20) : Panel1.Controls.Add(Label2)
        UbicaCtl(rdbExplosion, "rdbExplosion", 10, 42, 100, 20, "Explosión") : rdbExplosion.Checked = True
        UbicaCtl(rdbConsumo, "rdbConsumo", 120, 42, 100, 20, "Consumo")
        UbicaCtl(Label6, "Label6", 230, 44, 80, 20, "") : UbicaCtl(Label7, "Label7", 310, 44, 80, 20, "")
        UbicaCtl(chb01, "chb01", 400, 42, 120, 20, "Seleccionar todo")
        GroupBox1.Controls.AddRange(New Control() {Panel1, rdbExplosion, rdbConsumo, Label6, Label7, chb01})
        UbicaCtl(GroupBox1, "GroupBox1", 805, 345, 415, 95, "")
        grbProrra.Controls.AddRange(New Control() {Panel12, dgvDistribucion, Panel2, dgvTotales, GroupBox1})
        UbicaCtl(grbProrra, "grbProrra", 5, 80, 1230, 450, "Prorrateo")

        'DgvEntradas: renglones que se mandan a guardarTransaccion / documentoAltonivel (no se muestra)
        ArmaGrid(DgvEntradas, "DgvEntradas", 5, 535, 1230, 60, codigo, descrip, cant, Column4, Column5, Column6, Column18, almacen, Column23, ctipo, cseries, cReserv2, cObserv1)
        DgvEntradas.Visible = False

        'PnlRango
        UbicaCtl(Label47, "Label47", 0, 0, 300, 20, "Rango de órdenes de producción") : UbicaCtl(Panel13, "Panel13", 0, 0, 880, 20) : Panel13.Controls.Add(Label47)
        ToolStrip6.Items.AddRange(New ToolStripItem() {tsbAceptarMovEnl, tsbCancelarMovEnl, ToolStripSeparator2, ToolStripButton2})
        BotonTexto(tsbAceptarMovEnl, "tsbAceptarMovEnl", "Aceptar") : BotonTexto(tsbCancelarMovEnl, "tsbCancelarMovEnl", "Cancelar") : BotonTexto(ToolStripButton2, "ToolStripButton2", "Filtrar")
        ToolStrip6.Name = "ToolStrip6" : ToolStrip6.Dock = DockStyle.None : ToolStrip6.Location = New Point(0, 22)
        UbicaCtl(rdbFolio, "rdbFolio", 0, 0, 90, 20, "Por folio") : UbicaCtl(Panel30, "Panel30", 10, 50, 90, 20) : Panel30.Controls.Add(rdbFolio)
        UbicaCtl(rdbFecha, "rdbFecha", 0, 0, 90, 20, "Por fecha") : UbicaCtl(Panel31, "Panel31", 300, 50, 90, 20) : Panel31.Controls.Add(rdbFecha)
        UbicaCtl(rdbLibre, "rdbLibre", 0, 0, 90, 20, "Libre") : UbicaCtl(Panel32, "Panel32", 590, 50, 90, 20) : Panel32.Controls.Add(rdbLibre)
        UbicaCtl(Label13, "Label13", 8, 22, 45, 20, "Inicial") : UbicaCtl(cmbFolioInicio, "cmbFolioInicio", 55, 18, 215, 21)
        UbicaCtl(Label19, "Label19", 8, 48, 45, 20, "Final") : UbicaCtl(cmbFolioFin, "cmbFolioFin", 55, 44, 215, 21) : cmbFolioFin.DisplayMember = "folio"
        grb01.Controls.AddRange(New Control() {Label13, cmbFolioInicio, Label19, cmbFolioFin})
        UbicaCtl(grb01, "grb01", 10, 72, 280, 75, "Folios")
        UbicaCtl(Label20, "Label20", 8, 22, 45, 20, "Inicial") : UbicaCtl(dtpFechaI, "dtpFechaI", 55, 18, 110, 20) : dtpFechaI.Format = DateTimePickerFormat.Short
        UbicaCtl(Label21, "Label21", 8, 48, 45, 20, "Final") : UbicaCtl(dtpFechaF, "dtpFechaF", 55, 44, 110, 20) : dtpFechaF.Format = DateTimePickerFormat.Short
        grb02.Controls.AddRange(New Control() {Label20, dtpFechaI, Label21, dtpFechaF})
        UbicaCtl(grb02, "grb02", 300, 72, 280, 75, "Fechas")
        ArmaGrid(dgvFuente, "dgvFuente", 6, 16, 120, 120, DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11)
        ArmaGrid(dgvDestino, "dgvDestino", 160, 16, 120, 120, DataGridViewTextBoxColumn12, DataGridViewTextBoxColumn13)
        UbicaCtl(btnAgregaUno, "btnAgregaUno", 128, 20, 30, 23, ">") : UbicaCtl(btnAgregaTodo, "btnAgregaTodo", 128, 46, 30, 23, ">>")
        UbicaCtl(btnRegresaUno, "btnRegresaUno", 128, 80, 30, 23, "<") : UbicaCtl(btnRegresaTodo, "btnRegresaTodo", 128, 106, 30, 23, "<<")
        grb03.Controls.AddRange(New Control() {dgvFuente, btnAgregaUno, btnAgregaTodo, btnRegresaUno, btnRegresaTodo, dgvDestino})
        UbicaCtl(grb03, "grb03", 590, 72, 286, 140, "Órdenes")
        ArmaGrid(dgvMateriaPrima, "dgvMateriaPrima", 10, 215, 866, 200, DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn2, cAlmacen, cExisten, DataGridViewTextBoxColumn3, cidProd, idOrdProd, TipoD, Coduno, cFisico)
        dgvMateriaPrima.AllowUserToAddRows = True
        PnlRango.Controls.AddRange(New Control() {Panel13, ToolStrip6, Panel30, Panel31, Panel32, grb01, grb02, grb03, dgvMateriaPrima})
        UbicaCtl(PnlRango, "PnlRango", 180, 120, 880, 420) : PnlRango.BorderStyle = BorderStyle.FixedSingle : PnlRango.Visible = False

        'pnlCapasMulti
        UbicaCtl(lblTitCapa, "lblTitCapa", 0, 0, 400, 20, "Asignación de capas") : UbicaCtl(Panel11, "Panel11", 0, 0, 740, 20) : Panel11.Controls.Add(lblTitCapa)
        ToolStrip4.Items.AddRange(New ToolStripItem() {tsbAceptaMult, tsbCancelarMult, ToolStripButton7})
        BotonTexto(tsbAceptaMult, "tsbAceptaMult", "Aceptar") : BotonTexto(tsbCancelarMult, "tsbCancelarMult", "Cancelar") : BotonTexto(ToolStripButton7, "ToolStripButton7", "")
        ToolStrip4.Name = "ToolStrip4" : ToolStrip4.Dock = DockStyle.None : ToolStrip4.Location = New Point(0, 22)
        UbicaCtl(Label22, "Label22", 200, 26, 300, 20, "")
        ArmaGrid(dgvCapaMulti, "dgvCapaMulti", 6, 16, 720, 170, cSerieM, cPedimentoM, cFechaM, cLoteM, cFabricacionM, cCaducidadM, cDisponibleM, cCantidadM, cIdCapaM, cFolioM)
        UbicaCtl(btnMulti, "btnMulti", 0, 0, 20, 25, "...") : btnMulti.Visible = False
        GroupBox5.Controls.AddRange(New Control() {btnMulti, dgvCapaMulti})
        UbicaCtl(GroupBox5, "GroupBox5", 5, 48, 732, 195, "")
        pnlCapasMulti.Controls.AddRange(New Control() {Panel11, ToolStrip4, Label22, GroupBox5})
        UbicaCtl(pnlCapasMulti, "pnlCapasMulti", 481, 2, 742, 250) : pnlCapasMulti.BorderStyle = BorderStyle.FixedSingle : pnlCapasMulti.Visible = False

        'pnlMovCapas
        UbicaCtl(lblCapa, "lblCapa", 0, 0, 250, 20, "Asignación de Lotes") : UbicaCtl(lblCapaSupr, "lblCapaSupr", 260, 0, 200, 20, "")
        UbicaCtl(Panel8, "Panel8", 0, 0, 540, 20) : Panel8.Controls.AddRange(New Control() {lblCapa, lblCapaSupr})
        ToolStrip2.Items.AddRange(New ToolStripItem() {tsbAceptaLote, tsbCancelaLote, tsbAgregaCapa, ToolStripSeparator5})
        BotonTexto(tsbAceptaLote, "tsbAceptaLote", "Aceptar") : BotonTexto(tsbCancelaLote, "tsbCancelaLote", "Cancelar") : BotonTexto(tsbAgregaCapa, "tsbAgregaCapa", "Agregar")
        ToolStrip2.Name = "ToolStrip2" : ToolStrip2.Dock = DockStyle.None : ToolStrip2.Location = New Point(0, 22)
        UbicaCtl(Label9, "Label9", 0, 0, 200, 20, "") : UbicaCtl(Panel5, "Panel5", 300, 24, 200, 20) : Panel5.Controls.Add(Label9)
        UbicaCtl(Label8, "Label8", 8, 20, 55, 20, "Aduana") : UbicaCtl(cmbAduana, "cmbAduana", 65, 16, 150, 21)
        UbicaCtl(Label17, "Label17", 230, 20, 60, 20, "F. Prod.") : UbicaCtl(dtpFechaProd, "dtpFechaProd", 295, 16, 110, 20) : dtpFechaProd.Format = DateTimePickerFormat.Short
        GroupBox2.Controls.AddRange(New Control() {Label8, cmbAduana, Label17, dtpFechaProd})
        UbicaCtl(GroupBox2, "GroupBox2", 5, 48, 530, 45, "") : GroupBox2.Visible = False
        ArmaGrid(dgvCapas, "dgvCapas", 5, 95, 530, 160, C01, C02, C03, C04, C05, cIdCapa)
        dgvCapas.AllowUserToAddRows = True
        pnlMovCapas.Controls.AddRange(New Control() {Panel8, ToolStrip2, Panel5, GroupBox2, dgvCapas})
        UbicaCtl(pnlMovCapas, "pnlMovCapas", 300, 150, 540, 262) : pnlMovCapas.BorderStyle = BorderStyle.FixedSingle : pnlMovCapas.Visible = False

        'pnlMsg
        UbicaCtl(PicMsg, "PicMsg", 4, 4, 20, 20) : UbicaCtl(LblInfo, "LblInfo", 28, 6, 900, 20, "")
        pnlMsg.Controls.AddRange(New Control() {PicMsg, LblInfo})
        UbicaCtl(pnlMsg, "pnlMsg", 0, 650, 1240, 30)

        'FrmAlm06
        ClientSize = New Size(1240, 680)
        Controls.AddRange(New Control() {pnlCapasMulti, pnlMovCapas, PnlRango, pnlMenu, grbDocto, grbProrra, DgvEntradas, pnlMsg})
        Name = "FrmAlm06"
        Text = "Distribución de Inventario ->>Salidas"
        ResumeLayout(False)
    End Sub

    Private Shared Function ColTexto(nombre As String, titulo As String, Optional visible As Boolean = True) As DataGridViewTextBoxColumn
        Return New DataGridViewTextBoxColumn With {.Name = nombre, .HeaderText = titulo, .Visible = visible}
    End Function

    Private Shared Sub UbicaCtl(c As Control, nombre As String, x As Integer, y As Integer, ancho As Integer, alto As Integer, Optional texto As String = Nothing)
        c.Name = nombre
        c.Location = New Point(x, y)
        c.Size = New Size(ancho, alto)
        If texto IsNot Nothing Then c.Text = texto
    End Sub

    Private Shared Sub BotonTexto(b As ToolStripButton, nombre As String, texto As String)
        b.Name = nombre
        b.Text = texto
        b.DisplayStyle = ToolStripItemDisplayStyle.Text
    End Sub

    Private Shared Sub ArmaGrid(g As DataGridView, nombre As String, x As Integer, y As Integer, ancho As Integer, alto As Integer, ParamArray columnas() As DataGridViewColumn)
        UbicaCtl(g, nombre, x, y, ancho, alto)
        g.RowHeadersVisible = False
        g.AllowUserToAddRows = False
        g.Columns.AddRange(columnas)
    End Sub
End Class
