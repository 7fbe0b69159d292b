''' <summary>
''' Plainest layout of FrmCos06's declared controls (its designer code was lost): menu and message
''' bar on top; two stacks of expandable groups, indirect costs (grbInd01..10) and administrative
''' costs (grbadm01..10); each group has a header panel (icon, expander picture, label) and a grid.
''' </summary>
Partial Public Class FrmCos06

    Private Sub InitializeComponent()
        Me.pnlMenu = New Panel : Me.ToolStrip1 = New ToolStrip : Me.tstAnalizar = New ToolStripButton : Me.tstGrafico = New ToolStripButton
        Me.ToolStripSeparator1 = New ToolStripSeparator : Me.tstSalir = New ToolStripButton
        Me.pnlMsg = New Panel : Me.Mensajes = New Label : Me.Mensaje = New PictureBox
        Me.stackPanel1 = New FlowLayoutPanel : Me.stackPanel2 = New FlowLayoutPanel
        Me.Panel11 = New Panel : Me.Label9 = New Label : Me.Panel12 = New Panel : Me.Label10 = New Label
        Me.SuspendLayout()
        Me.tstAnalizar.Text = "Analizar" : Me.tstGrafico.Text = "Gráfico" : Me.tstSalir.Text = "Salir"
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.tstAnalizar, Me.tstGrafico, Me.ToolStripSeparator1, Me.tstSalir})
        Me.pnlMenu.Dock = DockStyle.Top : Me.pnlMenu.Height = 27 : Me.pnlMenu.Controls.Add(Me.ToolStrip1)
        Me.Mensaje.SetBounds(3, 3, 20, 20) : Me.Mensajes.SetBounds(26, 6, 700, 18)
        Me.pnlMsg.Dock = DockStyle.Top : Me.pnlMsg.Height = 26 : Me.pnlMsg.Controls.AddRange(New Control() {Me.Mensaje, Me.Mensajes})
        Me.Label9.Text = "Gastos indirectos" : Me.Label9.Dock = DockStyle.Fill : Me.Panel11.Size = New Size(560, 22) : Me.Panel11.Controls.Add(Me.Label9)
        Me.Label10.Text = "Gastos de administración" : Me.Label10.Dock = DockStyle.Fill : Me.Panel12.Size = New Size(560, 22) : Me.Panel12.Controls.Add(Me.Label10)
        Me.stackPanel1.Dock = DockStyle.Left : Me.stackPanel1.Width = 590 : Me.stackPanel1.AutoScroll = True : Me.stackPanel1.FlowDirection = FlowDirection.TopDown : Me.stackPanel1.WrapContents = False
        Me.stackPanel2.Dock = DockStyle.Fill : Me.stackPanel2.AutoScroll = True : Me.stackPanel2.FlowDirection = FlowDirection.TopDown : Me.stackPanel2.WrapContents = False
        Me.stackPanel1.Controls.Add(Me.Panel11)
        Me.stackPanel2.Controls.Add(Me.Panel12)
        Me.grbInd01 = New GroupBox : Me.Panel1 = New Panel : Me.PictureBox1 = New PictureBox : Me.pic1 = New PictureBox : Me.lblInd01 = New Label : Me.DgvInd01 = New DataGridView
        Me.pic1.Name = "pic1" : Me.PictureBox1.SetBounds(3, 3, 20, 20) : Me.pic1.SetBounds(530, 3, 20, 20) : Me.lblInd01.SetBounds(26, 5, 500, 18)
        Me.Panel1.Dock = DockStyle.Top : Me.Panel1.Height = 26 : Me.Panel1.Controls.AddRange(New Control() {Me.PictureBox1, Me.pic1, Me.lblInd01})
        ArmaGrid(Me.DgvInd01) : Me.DgvInd01.Dock = DockStyle.Fill
        Me.grbInd01.Size = New Size(560, 200) : Me.grbInd01.Controls.AddRange(New Control() {Me.DgvInd01, Me.Panel1}) : Me.stackPanel1.Controls.Add(Me.grbInd01)
        Me.grbInd02 = New GroupBox : Me.Panel3 = New Panel : Me.PictureBox2 = New PictureBox : Me.pic2 = New PictureBox : Me.lblInd02 = New Label : Me.DgvInd02 = New DataGridView
        Me.pic2.Name = "pic2" : Me.PictureBox2.SetBounds(3, 3, 20, 20) : Me.pic2.SetBounds(530, 3, 20, 20) : Me.lblInd02.SetBounds(26, 5, 500, 18)
        Me.Panel3.Dock = DockStyle.Top : Me.Panel3.Height = 26 : Me.Panel3.Controls.AddRange(New Control() {Me.PictureBox2, Me.pic2, Me.lblInd02})
        ArmaGrid(Me.DgvInd02) : Me.DgvInd02.Dock = DockStyle.Fill
        Me.grbInd02.Size = New Size(560, 200) : Me.grbInd02.Controls.AddRange(New Control() {Me.DgvInd02, Me.Panel3}) : Me.stackPanel1.Controls.Add(Me.grbInd02)
        Me.grbInd03 = New GroupBox : Me.Panel4 = New Panel : Me.PictureBox3 = New PictureBox : Me.pic3 = New PictureBox : Me.lblInd03 = New Label : Me.DgvInd03 = New DataGridView
        Me.pic3.Name = "pic3" : Me.PictureBox3.SetBounds(3, 3, 20, 20) : Me.pic3.SetBounds(530, 3, 20, 20) : Me.lblInd03.SetBounds(26, 5, 500, 18)
        Me.Panel4.Dock = DockStyle.Top : Me.Panel4.Height = 26 : Me.Panel4.Controls.AddRange(New Control() {Me.PictureBox3, Me.pic3, Me.lblInd03})
        ArmaGrid(Me.DgvInd03) : Me.DgvInd03.Dock = DockStyle.Fill
        Me.grbInd03.Size = New Size(560, 200) : Me.grbInd03.Controls.AddRange(New Control() {Me.DgvInd03, Me.Panel4}) : Me.stackPanel1.Controls.Add(Me.grbInd03)
        Me.grbInd04 = New GroupBox : Me.Panel6 = New Panel : Me.PictureBox4 = New PictureBox : Me.Pic4 = New PictureBox : Me.lblInd04 = New Label : Me.DgvInd04 = New DataGridView
        Me.Pic4.Name = "Pic4" : Me.PictureBox4.SetBounds(3, 3, 20, 20) : Me.Pic4.SetBounds(530, 3, 20, 20) : Me.lblInd04.SetBounds(26, 5, 500, 18)
        Me.Panel6.Dock = DockStyle.Top : Me.Panel6.Height = 26 : Me.Panel6.Controls.AddRange(New Control() {Me.PictureBox4, Me.Pic4, Me.lblInd04})
        ArmaGrid(Me.DgvInd04) : Me.DgvInd04.Dock = DockStyle.Fill
        Me.grbInd04.Size = New Size(560, 200) : Me.grbInd04.Controls.AddRange(New Control() {Me.DgvInd04, Me.Panel6}) : Me.stackPanel1.Controls.Add(Me.grbInd04)
        Me.grbInd05 = New GroupBox : Me.Panel9 = New Panel : Me.PictureBox7 = New PictureBox : Me.Pic5 = New PictureBox : Me.lblInd05 = New Label : Me.DgvInd05 = New DataGridView
        Me.Pic5.Name = "Pic5" : Me.PictureBox7.SetBounds(3, 3, 20, 20) : Me.Pic5.SetBounds(530, 3, 20, 20) : Me.lblInd05.SetBounds(26, 5, 500, 18)
        Me.Panel9.Dock = DockStyle.Top : Me.Panel9.Height = 26 : Me.Panel9.Controls.AddRange(New Control() {Me.PictureBox7, Me.Pic5, Me.lblInd05})
        ArmaGrid(Me.DgvInd05) : Me.DgvInd05.Dock = DockStyle.Fill
        Me.grbInd05.Size = New Size(560, 200) : Me.grbInd05.Controls.AddRange(New Control() {Me.DgvInd05, Me.Panel9}) : Me.stackPanel1.Controls.Add(Me.grbInd05)
        Me.grbInd06 = New GroupBox : Me.Panel10 = New Panel : Me.PictureBox11 = New PictureBox : Me.Pic6 = New PictureBox : Me.lblInd06 = New Label : Me.DgvInd06 = New DataGridView
        Me.Pic6.Name = "Pic6" : Me.PictureBox11.SetBounds(3, 3, 20, 20) : Me.Pic6.SetBounds(530, 3, 20, 20) : Me.lblInd06.SetBounds(26, 5, 500, 18)
        Me.Panel10.Dock = DockStyle.Top : Me.Panel10.Height = 26 : Me.Panel10.Controls.AddRange(New Control() {Me.PictureBox11, Me.Pic6, Me.lblInd06})
        ArmaGrid(Me.DgvInd06) : Me.DgvInd06.Dock = DockStyle.Fill
        Me.grbInd06.Size = New Size(560, 200) : Me.grbInd06.Controls.AddRange(New Control() {Me.DgvInd06, Me.Panel10}) : Me.stackPanel1.Controls.Add(Me.grbInd06)
        Me.grbInd07 = New GroupBox : Me.Panel13 = New Panel : Me.PictureBox14 = New PictureBox : Me.Pic7 = New PictureBox : Me.lblInd07 = New Label : Me.DgvInd07 = New DataGridView
        Me.Pic7.Name = "Pic7" : Me.PictureBox14.SetBounds(3, 3, 20, 20) : Me.Pic7.SetBounds(530, 3, 20, 20) : Me.lblInd07.SetBounds(26, 5, 500, 18)
        Me.Panel13.Dock = DockStyle.Top : Me.Panel13.Height = 26 : Me.Panel13.Controls.AddRange(New Control() {Me.PictureBox14, Me.Pic7, Me.lblInd07})
        ArmaGrid(Me.DgvInd07) : Me.DgvInd07.Dock = DockStyle.Fill
        Me.grbInd07.Size = New Size(560, 200) : Me.grbInd07.Controls.AddRange(New Control() {Me.DgvInd07, Me.Panel13}) : Me.stackPanel1.Controls.Add(Me.grbInd07)
        Me.grbInd08 = New GroupBox : Me.Panel14 = New Panel : Me.PictureBox16 = New PictureBox : Me.Pic8 = New PictureBox : Me.lblInd08 = New Label : Me.DgvInd08 = New DataGridView
        Me.Pic8.Name = "Pic8" : Me.PictureBox16.SetBounds(3, 3, 20, 20) : Me.Pic8.SetBounds(530, 3, 20, 20) : Me.lblInd08.SetBounds(26, 5, 500, 18)
        Me.Panel14.Dock = DockStyle.Top : Me.Panel14.Height = 26 : Me.Panel14.Controls.AddRange(New Control() {Me.PictureBox16, Me.Pic8, Me.lblInd08})
        ArmaGrid(Me.DgvInd08) : Me.DgvInd08.Dock = DockStyle.Fill
        Me.grbInd08.Size = New Size(560, 200) : Me.grbInd08.Controls.AddRange(New Control() {Me.DgvInd08, Me.Panel14}) : Me.stackPanel1.Controls.Add(Me.grbInd08)
        Me.grbInd09 = New GroupBox : Me.Panel15 = New Panel : Me.PictureBox18 = New PictureBox : Me.Pic9 = New PictureBox : Me.lblInd09 = New Label : Me.DgvInd09 = New DataGridView
        Me.Pic9.Name = "Pic9" : Me.PictureBox18.SetBounds(3, 3, 20, 20) : Me.Pic9.SetBounds(530, 3, 20, 20) : Me.lblInd09.SetBounds(26, 5, 500, 18)
        Me.Panel15.Dock = DockStyle.Top : Me.Panel15.Height = 26 : Me.Panel15.Controls.AddRange(New Control() {Me.PictureBox18, Me.Pic9, Me.lblInd09})
        ArmaGrid(Me.DgvInd09) : Me.DgvInd09.Dock = DockStyle.Fill
        Me.grbInd09.Size = New Size(560, 200) : Me.grbInd09.Controls.AddRange(New Control() {Me.DgvInd09, Me.Panel15}) : Me.stackPanel1.Controls.Add(Me.grbInd09)
        Me.grbInd10 = New GroupBox : Me.Panel16 = New Panel : Me.PictureBox20 = New PictureBox : Me.Pic10 = New PictureBox : Me.lblInd10 = New Label : Me.DgvInd10 = New DataGridView
        Me.Pic10.Name = "Pic10" : Me.PictureBox20.SetBounds(3, 3, 20, 20) : Me.Pic10.SetBounds(530, 3, 20, 20) : Me.lblInd10.SetBounds(26, 5, 500, 18)
        Me.Panel16.Dock = DockStyle.Top : Me.Panel16.Height = 26 : Me.Panel16.Controls.AddRange(New Control() {Me.PictureBox20, Me.Pic10, Me.lblInd10})
        ArmaGrid(Me.DgvInd10) : Me.DgvInd10.Dock = DockStyle.Fill
        Me.grbInd10.Size = New Size(560, 200) : Me.grbInd10.Controls.AddRange(New Control() {Me.DgvInd10, Me.Panel16}) : Me.stackPanel1.Controls.Add(Me.grbInd10)
        Me.grbadm01 = New GroupBox : Me.Panel5 = New Panel : Me.PictureBox8 = New PictureBox : Me.Pic11 = New PictureBox : Me.lblAdm01 = New Label : Me.dgvAdm01 = New DataGridView
        Me.Pic11.Name = "Pic11" : Me.PictureBox8.SetBounds(3, 3, 20, 20) : Me.Pic11.SetBounds(530, 3, 20, 20) : Me.lblAdm01.SetBounds(26, 5, 500, 18)
        Me.Panel5.Dock = DockStyle.Top : Me.Panel5.Height = 26 : Me.Panel5.Controls.AddRange(New Control() {Me.PictureBox8, Me.Pic11, Me.lblAdm01})
        ArmaGrid(Me.dgvAdm01) : Me.dgvAdm01.Dock = DockStyle.Fill
        Me.grbadm01.Size = New Size(560, 200) : Me.grbadm01.Controls.AddRange(New Control() {Me.dgvAdm01, Me.Panel5}) : Me.stackPanel2.Controls.Add(Me.grbadm01)
        Me.grbadm02 = New GroupBox : Me.Panel2 = New Panel : Me.PictureBox6 = New PictureBox : Me.Pic12 = New PictureBox : Me.lblAdm02 = New Label : Me.dgvAdm02 = New DataGridView
        Me.Pic12.Name = "Pic12" : Me.PictureBox6.SetBounds(3, 3, 20, 20) : Me.Pic12.SetBounds(530, 3, 20, 20) : Me.lblAdm02.SetBounds(26, 5, 500, 18)
        Me.Panel2.Dock = DockStyle.Top : Me.Panel2.Height = 26 : Me.Panel2.Controls.AddRange(New Control() {Me.PictureBox6, Me.Pic12, Me.lblAdm02})
        ArmaGrid(Me.dgvAdm02) : Me.dgvAdm02.Dock = DockStyle.Fill
        Me.grbadm02.Size = New Size(560, 200) : Me.grbadm02.Controls.AddRange(New Control() {Me.dgvAdm02, Me.Panel2}) : Me.stackPanel2.Controls.Add(Me.grbadm02)
        Me.grbadm03 = New GroupBox : Me.Panel7 = New Panel : Me.PictureBox22 = New PictureBox : Me.Pic13 = New PictureBox : Me.lblAdm03 = New Label : Me.dgvAdm03 = New DataGridView
        Me.Pic13.Name = "Pic13" : Me.PictureBox22.SetBounds(3, 3, 20, 20) : Me.Pic13.SetBounds(530, 3, 20, 20) : Me.lblAdm03.SetBounds(26, 5, 500, 18)
        Me.Panel7.Dock = DockStyle.Top : Me.Panel7.Height = 26 : Me.Panel7.Controls.AddRange(New Control() {Me.PictureBox22, Me.Pic13, Me.lblAdm03})
        ArmaGrid(Me.dgvAdm03) : Me.dgvAdm03.Dock = DockStyle.Fill
        Me.grbadm03.Size = New Size(560, 200) : Me.grbadm03.Controls.AddRange(New Control() {Me.dgvAdm03, Me.Panel7}) : Me.stackPanel2.Controls.Add(Me.grbadm03)
        Me.grbadm04 = New GroupBox : Me.Panel8 = New Panel : Me.PictureBox24 = New PictureBox : Me.Pic14 = New PictureBox : Me.lblAdm04 = New Label : Me.dgvAdm04 = New DataGridView
        Me.Pic14.Name = "Pic14" : Me.PictureBox24.SetBounds(3, 3, 20, 20) : Me.Pic14.SetBounds(530, 3, 20, 20) : Me.lblAdm04.SetBounds(26, 5, 500, 18)
        Me.Panel8.Dock = DockStyle.Top : Me.Panel8.Height = 26 : Me.Panel8.Controls.AddRange(New Control() {Me.PictureBox24, Me.Pic14, Me.lblAdm04})
        ArmaGrid(Me.dgvAdm04) : Me.dgvAdm04.Dock = DockStyle.Fill
        Me.grbadm04.Size = New Size(560, 200) : Me.grbadm04.Controls.AddRange(New Control() {Me.dgvAdm04, Me.Panel8}) : Me.stackPanel2.Controls.Add(Me.grbadm04)
        Me.grbadm05 = New GroupBox : Me.Panel17 = New Panel : Me.PictureBox26 = New PictureBox : Me.Pic15 = New PictureBox : Me.lblAdm05 = New Label : Me.dgvAdm05 = New DataGridView
        Me.Pic15.Name = "Pic15" : Me.PictureBox26.SetBounds(3, 3, 20, 20) : Me.Pic15.SetBounds(530, 3, 20, 20) : Me.lblAdm05.SetBounds(26, 5, 500, 18)
        Me.Panel17.Dock = DockStyle.Top : Me.Panel17.Height = 26 : Me.Panel17.Controls.AddRange(New Control() {Me.PictureBox26, Me.Pic15, Me.lblAdm05})
        ArmaGrid(Me.dgvAdm05) : Me.dgvAdm05.Dock = DockStyle.Fill
        Me.grbadm05.Size = New Size(560, 200) : Me.grbadm05.Controls.AddRange(New Control() {Me.dgvAdm05, Me.Panel17}) : Me.stackPanel2.Controls.Add(Me.grbadm05)
        Me.grbadm06 = New GroupBox : Me.Panel18 = New Panel : Me.PictureBox28 = New PictureBox : Me.Pic16 = New PictureBox : Me.lblAdm06 = New Label : Me.dgvAdm06 = New DataGridView
        Me.Pic16.Name = "Pic16" : Me.PictureBox28.SetBounds(3, 3, 20, 20) : Me.Pic16.SetBounds(530, 3, 20, 20) : Me.lblAdm06.SetBounds(26, 5, 500, 18)
        Me.Panel18.Dock = DockStyle.Top : Me.Panel18.Height = 26 : Me.Panel18.Controls.AddRange(New Control() {Me.PictureBox28, Me.Pic16, Me.lblAdm06})
        ArmaGrid(Me.dgvAdm06) : Me.dgvAdm06.Dock = DockStyle.Fill
        Me.grbadm06.Size = New Size(560, 200) : Me.grbadm06.Controls.AddRange(New Control() {Me.dgvAdm06, Me.Panel18}) : Me.stackPanel2.Controls.Add(Me.grbadm06)
        Me.grbadm07 = New GroupBox : Me.Panel19 = New Panel : Me.PictureBox30 = New PictureBox : Me.Pic17 = New PictureBox : Me.lblAdm07 = New Label : Me.dgvAdm07 = New DataGridView
        Me.Pic17.Name = "Pic17" : Me.PictureBox30.SetBounds(3, 3, 20, 20) : Me.Pic17.SetBounds(530, 3, 20, 20) : Me.lblAdm07.SetBounds(26, 5, 500, 18)
        Me.Panel19.Dock = DockStyle.Top : Me.Panel19.Height = 26 : Me.Panel19.Controls.AddRange(New Control() {Me.PictureBox30, Me.Pic17, Me.lblAdm07})
        ArmaGrid(Me.dgvAdm07) : Me.dgvAdm07.Dock = DockStyle.Fill
        Me.grbadm07.Size = New Size(560, 200) : Me.grbadm07.Controls.AddRange(New Control() {Me.dgvAdm07, Me.Panel19}) : Me.stackPanel2.Controls.Add(Me.grbadm07)
        Me.grbadm08 = New GroupBox : Me.Panel20 = New Panel : Me.PictureBox32 = New PictureBox : Me.Pic18 = New PictureBox : Me.lblAdm08 = New Label : Me.dgvAdm08 = New DataGridView
        Me.Pic18.Name = "Pic18" : Me.PictureBox32.SetBounds(3, 3, 20, 20) : Me.Pic18.SetBounds(530, 3, 20, 20) : Me.lblAdm08.SetBounds(26, 5, 500, 18)
        Me.Panel20.Dock = DockStyle.Top : Me.Panel20.Height = 26 : Me.Panel20.Controls.AddRange(New Control() {Me.PictureBox32, Me.Pic18, Me.lblAdm08})
        ArmaGrid(Me.dgvAdm08) : Me.dgvAdm08.Dock = DockStyle.Fill
        Me.grbadm08.Size = New Size(560, 200) : Me.grbadm08.Controls.AddRange(New Control() {Me.dgvAdm08, Me.Panel20}) : Me.stackPanel2.Controls.Add(Me.grbadm08)
        Me.grbadm09 = New GroupBox : Me.Panel21 = New Panel : Me.PictureBox34 = New PictureBox : Me.Pic19 = New PictureBox : Me.lblAdm09 = New Label : Me.dgvAdm09 = New DataGridView
        Me.Pic19.Name = "Pic19" : Me.PictureBox34.SetBounds(3, 3, 20, 20) : Me.Pic19.SetBounds(530, 3, 20, 20) : Me.lblAdm09.SetBounds(26, 5, 500, 18)
        Me.Panel21.Dock = DockStyle.Top : Me.Panel21.Height = 26 : Me.Panel21.Controls.AddRange(New Control() {Me.PictureBox34, Me.Pic19, Me.lblAdm09})
        ArmaGrid(Me.dgvAdm09) : Me.dgvAdm09.Dock = DockStyle.Fill
        Me.grbadm09.Size = New Size(560, 200) : Me.grbadm09.Controls.AddRange(New Control() {Me.dgvAdm09, Me.Panel21}) : Me.stackPanel2.Controls.Add(Me.grbadm09)
        Me.grbadm10 = New GroupBox : Me.Panel22 = New Panel : Me.PictureBox36 = New PictureBox : Me.Pic20 = New PictureBox : Me.lblAdm10 = New Label : Me.dgvAdm10 = New DataGridView
        Me.Pic20.Name = "Pic20" : Me.PictureBox36.SetBounds(3, 3, 20, 20) : Me.Pic20.SetBounds(530, 3, 20, 20) : Me.lblAdm10.SetBounds(26, 5, 500, 18)
        Me.Panel22.Dock = DockStyle.Top : Me.Panel22.Height = 26 : Me.Panel22.Controls.AddRange(New Control() {Me.PictureBox36, Me.Pic20, Me.lblAdm10})
        ArmaGrid(Me.dgvAdm10) : Me.dgvAdm10.Dock = DockStyle.Fill
        Me.grbadm10.Size = New Size(560, 200) : Me.grbadm10.Controls.AddRange(New Control() {Me.dgvAdm10, Me.Panel22}) : Me.stackPanel2.Controls.Add(Me.grbadm10)
        Me.ClientSize = New Size(1200, 700)
        Me.Controls.AddRange(New Control() {Me.stackPanel2, Me.stackPanel1, Me.pnlMsg, Me.pnlMenu})
        Me.Name = "FrmCos06" : Me.Text = "FrmCos06"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>The nine columns llenarVariosGrid writes (1 code to 8 factor); rows 0-1 are the product header.</summary>
    Private Sub ArmaGrid(ByVal dgv As DataGridView)
        dgv.AllowUserToAddRows = False
        dgv.ReadOnly = True
        ' Columns are named c0..c8 from the running count. llenarVariosGrid addresses cells by
        ' index, so the order of titles here fixes where codes, costs, hours, amounts and factors
        ' land.
        For Each titulo As String In New String() {"", "Código", "Concepto <<Proceso>>", "Costo hora", "Horas", "Importe", "", "Unidades", "Factor"}
            dgv.Columns.Add("c" & dgv.Columns.Count, titulo)
        Next
    End Sub

    ''' <summary>
    ''' Desglose de los gastos del Simulador (FrmCos01, botón TsbGastos): un grupo por concepto de
    ''' tblConcepGastosPrinovio, indirectos (tipogasto 0) a la izquierda y de administración
    ''' (tipogasto 1) a la derecha, con los costos de los procesos del producto que FrmCos01 costeó.
    ''' </summary>
    Private Sub FrmCos06_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IClsConfiguraControl.InicializaForm(Me, "Desglose de gastos indirectos")
        ' The six lists keep the 01..10 order, so one position links the group, label and grid of
        ' the same concept.
        lstGrpInd = crearLista(grbInd01, grbInd02, grbInd03, grbInd04, grbInd05, grbInd06, grbInd07, grbInd08, grbInd09, grbInd10)
        lstlblInd = crearLista(lblInd01, lblInd02, lblInd03, lblInd04, lblInd05, lblInd06, lblInd07, lblInd08, lblInd09, lblInd10)
        lstDgvInd = crearLista(DgvInd01, DgvInd02, DgvInd03, DgvInd04, DgvInd05, DgvInd06, DgvInd07, DgvInd08, DgvInd09, DgvInd10)
        lstGrpAdm = crearLista(grbadm01, grbadm02, grbadm03, grbadm04, grbadm05, grbadm06, grbadm07, grbadm08, grbadm09, grbadm10)
        lstLblAdm = crearLista(lblAdm01, lblAdm02, lblAdm03, lblAdm04, lblAdm05, lblAdm06, lblAdm07, lblAdm08, lblAdm09, lblAdm10)
        lstDgvAdm = crearLista(dgvAdm01, dgvAdm02, dgvAdm03, dgvAdm04, dgvAdm05, dgvAdm06, dgvAdm07, dgvAdm08, dgvAdm09, dgvAdm10)
        ' Indirect groups come first, so expanded and grSize hold 20 entries: 0-9 indirect and
        ' 10-19 administrative. This matches the number in Pic1..Pic20 minus one, which pic1_Click
        ' uses. Sizes are saved while every group is still full size.
        For Each grb As GroupBox In lstGrpInd.Concat(lstGrpAdm)
            expanded.Add(True)
            grSize.Add(grb.Size)
        Next
        ' One filter string serves both calls.
        Dim cadena As String = FrmCos01.trataCad()
        LlenaGrupos(0, lstGrpInd, lstlblInd, lstDgvInd, cadena)
        LlenaGrupos(1, lstGrpAdm, lstLblAdm, lstDgvAdm, cadena)
    End Sub

    Private Sub LlenaGrupos(ByVal tipoGasto As Byte, ByVal lstGrp As List(Of GroupBox), ByVal lstLbl As List(Of Label), ByVal lstDgv As List(Of DataGridView), ByVal cadena As String)
        Dim dtConceptos As DataTable = ICLSdevuelveDts.DevuelveDTS("DISTINCT Codconcep,Nomconcep", "tblConcepGastosPrinovio", "WHERE estado=0 AND tipogasto=" & tipoGasto, 0).Tables(0)
        For pos As Integer = 0 To lstGrp.Count - 1
            ' Groups past the number of active concepts are hidden. With 3 concepts, groups 0-2
            ' show and 3-9 hide; concepts past the tenth get no group.
            lstGrp(pos).Visible = pos < dtConceptos.Rows.Count
            If pos >= dtConceptos.Rows.Count Then Continue For
            Dim concepto As String = dtConceptos.Rows(pos)(0).ToString.Trim
            lstLbl(pos).Text = concepto & " " & dtConceptos.Rows(pos)(1).ToString.Trim
            ' Clearing first keeps repeated loads from stacking rows.
            lstDgv(pos).Rows.Clear()
            ' These two header rows take indices 0 and 1, which is why llenarVariosGrid starts
            ' writing at row 2. The second row puts the quantity under column 4.
            lstDgv(pos).Rows.Add("", FrmCos01.txtCodigoP.Text, FrmCos01.txtNombreP.Text)
            lstDgv(pos).Rows.Add("", "", "Cantidad", "", FrmCos01.txtCantidad.Text)
            llenarVariosGrid(concepto, pos, lstDgv, cadena)
        Next
    End Sub

End Class
