Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    Private WithEvents grb06 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnexo20 As System.Windows.Forms.CheckBox
    Private WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Private WithEvents ptbOpc6 As System.Windows.Forms.PictureBox

    Private WithEvents grb07 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtComidaJue As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaDom As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaMir As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaSab As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaMar As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaVir As System.Windows.Forms.TextBox
    Friend WithEvents txtComidaLun As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtJornadaJue As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaDom As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaMir As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaSab As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaMar As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaVir As System.Windows.Forms.TextBox
    Friend WithEvents txtJornadaLun As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents TxtUltFolCupones As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents TxtFolCupones As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Private WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents ptbOpc7 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents chkPedido As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
