<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen18
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGen18))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblBoton = New System.Windows.Forms.Label()
        Me.lblComer = New System.Windows.Forms.Label()
        Me.lblAdmin = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 68)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblBoton)
        Me.Panel2.Controls.Add(Me.lblComer)
        Me.Panel2.Controls.Add(Me.lblAdmin)
        Me.Panel2.Location = New System.Drawing.Point(10, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 188)
        Me.Panel2.TabIndex = 17
        '
        'lblBoton
        '
        Me.lblBoton.Image = Global.COMERCIAL.My.Resources.Resources.AceptarSys
        Me.lblBoton.Location = New System.Drawing.Point(5, 10)
        Me.lblBoton.Name = "lblBoton"
        ' Texto visible mientras las imágenes de los botones son marcadores en blanco (no están en las fuentes).
        Me.lblBoton.Text = "Aceptar"
        Me.lblBoton.Size = New System.Drawing.Size(65, 65)
        Me.lblBoton.TabIndex = 38
        '
        'lblComer
        '
        Me.lblComer.Image = Global.COMERCIAL.My.Resources.Resources.btnComer
        Me.lblComer.Location = New System.Drawing.Point(210, 90)
        Me.lblComer.Name = "lblComer"
        Me.lblComer.Text = "LORLEREL i COMERCIAL"
        Me.lblComer.Size = New System.Drawing.Size(200, 93)
        Me.lblComer.TabIndex = 37
        '
        'lblAdmin
        '
        Me.lblAdmin.Image = Global.COMERCIAL.My.Resources.Resources.btnAdmin
        Me.lblAdmin.Location = New System.Drawing.Point(10, 90)
        Me.lblAdmin.Name = "lblAdmin"
        Me.lblAdmin.Text = "AdminPAQ"
        Me.lblAdmin.Size = New System.Drawing.Size(200, 93)
        Me.lblAdmin.TabIndex = 36
        '
        'FrmGen18
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(440, 266)
        Me.ControlBox = True
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.SteelBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmGen18"
        Me.ShowIcon = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar sistema de gestión"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblAdmin As System.Windows.Forms.Label
    Friend WithEvents lblComer As System.Windows.Forms.Label
    Friend WithEvents lblBoton As System.Windows.Forms.Label
End Class
