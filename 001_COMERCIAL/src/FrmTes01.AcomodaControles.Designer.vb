' Diseño de FrmTes01 (Tesorería): InitializeComponent crea y acomoda los controles que declara
' FrmTes01.designer.vb, en el orden de la forma hermana FrmVts01.
Partial Public Class FrmTes01
    Inherits System.Windows.Forms.Form

    'el bloqueo de controles al cargar y al terminar la carga los deja desbloqueados
    Private Const fDesbloqueaControles As Boolean = False

    Private Sub Pon(ByVal padre As Control, ByVal c As Control, ByVal x As Integer, ByVal y As Integer, ByVal ancho As Integer, Optional ByVal texto As String = Nothing)
        c.Location = New Point(x, y)
        c.Width = ancho
        If texto IsNot Nothing Then c.Text = texto
        padre.Controls.Add(c)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Panel1 = New Panel : ToolStrip1 = New ToolStrip : TstEmbarque = New ToolStripButton : ToolStripSeparator1 = New ToolStripSeparator
        tstSalir = New ToolStripButton : ToolStripSeparator2 = New ToolStripSeparator : pnlMsg = New Panel : PictureBox2 = New PictureBox : LblInfo = New Label
        GroupBox1 = New GroupBox : GroupBox2 = New GroupBox : GroupBox3 = New GroupBox : GroupBox4 = New GroupBox : GroupBox6 = New GroupBox : GroupBox7 = New GroupBox
        Panel2 = New Panel : Panel3 = New Panel : Panel4 = New Panel : Panel5 = New Panel : Panel6 = New Panel : Panel7 = New Panel : Panel8 = New Panel
        Panel9 = New Panel : Panel10 = New Panel : Panel11 = New Panel : Panel12 = New Panel : Panel13 = New Panel : Panel14 = New Panel
        Label1 = New Label : Label2 = New Label : Label3 = New Label : Label4 = New Label : Label5 = New Label : Label6 = New Label : Label7 = New Label
        Label8 = New Label : Label9 = New Label : Label10 = New Label : Label11 = New Label : Label12 = New Label : Label13 = New Label : Label14 = New Label
        Label15 = New Label : Label16 = New Label : Label17 = New Label : Label18 = New Label : Label19 = New Label : Label20 = New Label : Label21 = New Label
        Label22 = New Label : LblEdo = New Label
        TxtCodigo = New TextBox : TxtFecha = New TextBox : TxtNombre = New TextBox : TxtRfc = New TextBox : TxtDirEnv = New TextBox : TxtDirCli = New TextBox
        TxtTotal = New TextBox : TxtImpuesto = New TextBox : TxtNeto = New TextBox : TextBox6 = New TextBox : TextBox5 = New TextBox : TextBox2 = New TextBox
        TxtFechaVen = New TextBox : Txtserie = New TextBox : TxtNoPedido = New TextBox : txtPwd = New TextBox : txtCodCon = New TextBox : txtDesCon = New TextBox
        Button4 = New Button : btnConcep = New Button : CmbTipoDoc = New ComboBox : DgvPedidos = New DataGridView
        Column1 = New DataGridViewTextBoxColumn : Column2 = New DataGridViewTextBoxColumn : Column3 = New DataGridViewTextBoxColumn : Column4 = New DataGridViewTextBoxColumn
        Column5 = New DataGridViewTextBoxColumn : Column6 = New DataGridViewTextBoxColumn : Column7 = New DataGridViewTextBoxColumn : Column8 = New DataGridViewTextBoxColumn
        Column9 = New DataGridViewTextBoxColumn : Column10 = New DataGridViewTextBoxColumn : Column11 = New DataGridViewTextBoxColumn
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()

        'barra de herramientas, contraseña y estado
        TstEmbarque.Text = "Embarque" : tstSalir.Text = "  Salir "
        ToolStrip1.Items.AddRange(New ToolStripItem() {TstEmbarque, ToolStripSeparator1, tstSalir, ToolStripSeparator2})
        Panel1.Dock = DockStyle.Top : Panel1.Height = 55 : Panel1.Controls.Add(ToolStrip1)
        Pon(Panel1, Label11, 400, 30, 50, "Acceso") : Pon(Panel1, txtPwd, 455, 27, 100) : Pon(Panel1, Panel14, 455, 48, 100)
        txtPwd.PasswordChar = "*"c
        Pon(Panel1, Label12, 570, 30, 50, "Estado") : Pon(Panel1, LblEdo, 625, 30, 150, "")

        'pedido y concepto
        GroupBox2.SetBounds(5, 60, 780, 95)
        Pon(GroupBox2, Panel6, 5, 15, 770) : Pon(Panel6, Label1, 0, 0, 100, "Pedido") : Panel6.Height = 18
        Pon(GroupBox2, Panel3, 5, 35, 770) : Panel3.Height = 55
        Pon(Panel3, Label10, 0, 5, 40, "Folio") : Pon(Panel3, TxtNoPedido, 45, 2, 90) : Pon(Panel3, Panel5, 45, 23, 90) : Pon(Panel3, Button4, 140, 1, 35, "F3")
        Pon(Panel3, Label21, 185, 5, 40, "Serie") : Pon(Panel3, Txtserie, 230, 2, 60) : Pon(Panel3, Panel4, 230, 23, 60)
        Pon(Panel3, Label2, 300, 5, 75, "Vencimiento") : Pon(Panel3, TxtFechaVen, 380, 2, 90) : Pon(Panel3, Panel7, 380, 23, 90)
        Pon(Panel3, Label19, 480, 5, 40, "Tipo") : Pon(Panel3, CmbTipoDoc, 525, 2, 240)
        'el motivo se llena con "Ident,Descrip" (Load) y se lee por Text y SelectedValue (Autorizar)
        CmbTipoDoc.DisplayMember = "Descrip" : CmbTipoDoc.ValueMember = "Ident"
        Pon(Panel3, Label22, 0, 30, 60, "Concepto") : Pon(Panel3, txtCodCon, 65, 28, 70) : Pon(Panel3, Panel13, 65, 49, 70) : Pon(Panel3, btnConcep, 140, 27, 35, "F3")
        Pon(Panel3, txtDesCon, 185, 28, 285) : Pon(Panel3, Panel2, 185, 49, 285) : Pon(Panel3, Label20, 480, 30, 285, "")

        'cliente
        GroupBox1.SetBounds(5, 160, 780, 95) : GroupBox1.Text = "Cliente"
        Pon(GroupBox1, Label3, 5, 20, 45, "Fecha") : Pon(GroupBox1, TxtFecha, 55, 17, 90) : Pon(GroupBox1, Panel9, 55, 38, 90)
        Pon(GroupBox1, Label4, 155, 20, 45, "Código") : Pon(GroupBox1, TxtCodigo, 205, 17, 90) : Pon(GroupBox1, Panel10, 205, 38, 90)
        Pon(GroupBox1, Label5, 305, 20, 50, "Nombre") : Pon(GroupBox1, TxtNombre, 360, 17, 260) : Pon(GroupBox1, Panel11, 360, 38, 260)
        Pon(GroupBox1, Label6, 630, 20, 30, "RFC") : Pon(GroupBox1, TxtRfc, 665, 17, 105) : Pon(GroupBox1, Panel12, 665, 38, 105)
        Pon(GroupBox1, Label7, 5, 50, 100, "Dirección Cliente") : Pon(GroupBox1, TxtDirCli, 110, 47, 660)
        Pon(GroupBox1, Label8, 5, 72, 100, "Dirección Envio") : Pon(GroupBox1, TxtDirEnv, 110, 69, 660)

        'partidas y totales
        GroupBox3.SetBounds(5, 260, 780, 300)
        Pon(GroupBox3, Panel8, 5, 15, 770) : Panel8.Height = 18 : Pon(Panel8, Label9, 0, 0, 200, "Detalles de Documento")
        GroupBox6.SetBounds(5, 35, 770, 185) : GroupBox3.Controls.Add(GroupBox6)
        Column1.Name = "cproducto" : Column1.HeaderText = "Código"
        Column2.Name = "ID_Pedido" : Column2.HeaderText = "Pedido"
        Column3.Name = "Articulo" : Column3.HeaderText = "Artículo"
        Column4.HeaderText = "Unidades" : Column5.HeaderText = "Precio" : Column6.HeaderText = "Neto" : Column7.HeaderText = "Total"
        Column8.HeaderText = "Retención" : Column9.HeaderText = "Importe"
        Column10.Name = "Fecha_llegada" : Column10.HeaderText = "F. llegada"
        Column11.HeaderText = "Observación"
        DgvPedidos.Columns.AddRange(New DataGridViewColumn() {Column1, Column2, Column3, Column4, Column5, Column6, Column7, Column8, Column9, Column10, Column11})
        DgvPedidos.Dock = DockStyle.Fill : GroupBox6.Controls.Add(DgvPedidos)
        GroupBox7.SetBounds(5, 225, 770, 70) : GroupBox3.Controls.Add(GroupBox7)
        Pon(GroupBox7, Label13, 5, 20, 50, "Neto") : Pon(GroupBox7, TxtNeto, 60, 17, 110) : Pon(GroupBox7, TextBox2, 60, 42, 110)
        Pon(GroupBox7, Label15, 180, 20, 60, "Impuesto") : Pon(GroupBox7, TxtImpuesto, 245, 17, 110) : Pon(GroupBox7, TextBox5, 245, 42, 110)
        Pon(GroupBox7, Label16, 365, 20, 40, "Total") : Pon(GroupBox7, TxtTotal, 410, 17, 110) : Pon(GroupBox7, TextBox6, 410, 42, 110)
        Pon(GroupBox7, Label17, 530, 20, 230, "") : Pon(GroupBox7, Label18, 530, 45, 230, "")
        GroupBox4.SetBounds(5, 565, 780, 40) : Pon(GroupBox4, Label14, 5, 15, 380, "")

        'mensajes
        pnlMsg.Dock = DockStyle.Bottom : pnlMsg.Height = 30
        Pon(pnlMsg, PictureBox2, 5, 5, 20) : PictureBox2.Height = 20 : Pon(pnlMsg, LblInfo, 30, 8, 740, "")

        Me.ClientSize = New Size(790, 650)
        Me.Controls.AddRange(New Control() {GroupBox2, GroupBox1, GroupBox3, GroupBox4, pnlMsg, Panel1})
        Me.Name = "FrmTes01"
        Me.Text = "Tesorería"
        Me.ResumeLayout(False)
    End Sub
End Class
