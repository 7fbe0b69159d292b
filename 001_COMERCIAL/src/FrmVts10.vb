' FrmVts10: confirmación que FrmVts07 muestra antes de facturar los pedidos marcados.
' estatusFrm = 0 sigue con la factura; cualquier otro valor la cancela.
Public Class FrmVts10
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label and buttons are created in the constructor instead of a designer file, so this is
    ''' where their text, positions and the form's layout are set.
    ''' </summary>
    Friend WithEvents lblPregunta As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    ''' <summary>
    ''' A value of 1 means cancel, and only btnAceptar sets 0, so closing with the title bar, Escape
    ''' or Cancelar all leave the cancel value.
    ''' </summary>
    Public estatusFrm As Integer = 1

    Public Sub New()
        ' Fixed positions are used inside a 290 by 90 client area, and the label's AutoSize lets
        ' the question set its own width.
        lblPregunta = New System.Windows.Forms.Label With {.Text = "¿Desea facturar los pedidos seleccionados?", .AutoSize = True, .Location = New System.Drawing.Point(12, 15)}
        btnAceptar = New System.Windows.Forms.Button With {.Text = "Aceptar", .Location = New System.Drawing.Point(60, 50)}
        btnCancelar = New System.Windows.Forms.Button With {.Text = "Cancelar", .Location = New System.Drawing.Point(150, 50)}
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lblPregunta, btnAceptar, btnCancelar})
        Me.Text = "Facturación"
        Me.ClientSize = New System.Drawing.Size(290, 90)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        ' Enter runs btnAceptar's Click and Escape runs btnCancelar's Click through these two
        ' properties, so both keys reach the same handlers as the mouse.
        Me.AcceptButton = btnAceptar
        Me.CancelButton = btnCancelar
    End Sub

    Private Sub FrmVts10_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The status is reset on every showing, so a reused instance that was accepted before
        ' starts again at cancel.
        estatusFrm = 1
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        estatusFrm = 0
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        estatusFrm = 1
        Me.Close()
    End Sub
End Class
