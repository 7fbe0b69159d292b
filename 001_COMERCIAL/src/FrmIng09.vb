''' <summary>
''' Consulta de ciclos de producción (opened from FrmIng05 "Consultar"): the rows of
''' moldes_maquina with the product, mould and work center they join, read only.
''' </summary>
Public Class FrmIng09
    Inherits System.Windows.Forms.Form
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Friend WithEvents dgvCiclos As New DataGridView
    Friend WithEvents tsbSalir As New ToolStripButton("Salir")

    Public Sub New()
        Dim barra As New ToolStrip
        barra.Items.Add(tsbSalir)
        dgvCiclos.Dock = DockStyle.Fill
        ' Read-only with no new-row line, so the grid only displays the query result.
        dgvCiclos.ReadOnly = True
        dgvCiclos.AllowUserToAddRows = False
        Me.ClientSize = New Size(900, 450)
        Me.Controls.Add(dgvCiclos)
        ' Added after the grid so the toolbar, docked at the top by default, is laid out first and
        ' the filling grid takes only the space below it.
        Me.Controls.Add(barra)
        Me.Text = "Consulta de ciclos de producción"
    End Sub

    Private Sub FrmIng09_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure in setup or in the query is shown as a message, and the grid then stays empty.
        Try
            ICLSConfiguraControl.InicializaForm(Me, "Consulta de ciclos de producción")
            dgvCiclos.DataSource = CargaCiclos()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Product columns come from admProductos, or from mgw10005 when sTipoSistema is "AdminPAQ".
    ''' The LEFT JOINs keep every moldes_maquina row, leaving product or mould columns empty where
    ''' nothing matches. Rows are sorted by product, mould and machine level.
    ''' </summary>
    Friend Function CargaCiclos() As DataTable
        Dim sProductos As String = "admProductos P ON MM.idprodu01 = P.CIDPRODUCTO"
        Dim sCampos As String = "P.CCODIGOPRODUCTO AS Codigo, P.CNOMBREPRODUCTO AS Producto"
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sProductos = "mgw10005 P ON MM.idprodu01 = P.CIDPRODU01"
            sCampos = "P.CCODIGOP01 AS Codigo, P.CNOMBREP01 AS Producto"
        End If
        Return ICLSDevuelveDts.DevuelveDTS(sCampos & ", M.codigo_m AS Molde, M.nombre AS NombreMolde, MM.cve_maq AS Maquina, MM.nivel_maq AS Nivel, MM.ciclo AS Ciclo, MM.p_hora AS PiezasHora, MM.lote AS Lote",
                                           "moldes_maquina MM LEFT JOIN " & sProductos & " LEFT JOIN moldes M ON MM.cve_molde = M.id_molde",
                                           "ORDER BY MM.idprodu01, MM.cve_molde, MM.nivel_maq").Tables(0)
    End Function

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
