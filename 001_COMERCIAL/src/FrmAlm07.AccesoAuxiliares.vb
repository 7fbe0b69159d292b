' Nombres que el código usa y ningún otro archivo declara.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ' estatus de DevuelveDTS: las consultas de esta forma no llevan SELECT en los campos.
    Private Const ConexionModo As Byte = 0
    Private Enum Permisos As Short
        Actualizar = 0
    End Enum

    ''' <summary>
    ''' Acceso del usuario a una parte de la forma, por el menú ya ajustado a sus permisos
    ''' (configuraMenu): 1 si la opción de ese título está deshabilitada, 0 si no.
    ''' </summary>
    Private Function gFun_AccesoFrm(nombreForma As String) As Integer
        For Each item As ToolStripItem In FrmPrincipal.tsmPrincipal.Items
            Dim opcion As ToolStripItem = buscaOpcionMenu(item, nombreForma)
            If opcion IsNot Nothing Then Return If(opcion.Enabled, 0, 1)
        Next
        Return 0
    End Function

    Private Function buscaOpcionMenu(item As ToolStripItem, texto As String) As ToolStripItem
        If item.Text = texto Then Return item
        If TypeOf item Is ToolStripMenuItem Then
            For Each hijo As ToolStripItem In CType(item, ToolStripMenuItem).DropDownItems
                Dim opcion As ToolStripItem = buscaOpcionMenu(hijo, texto)
                If opcion IsNot Nothing Then Return opcion
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>Sin empresa abierta (la sesión terminó) la forma se cierra.</summary>
    Private Sub ValidaTimeOutSistema()
        If FrmPrincipal.PRutaEmpresa = "" Then Me.Close()
    End Sub

    ''' <summary>Redondea cada cantidad distribuida a los decimales de unidades.</summary>
    Private Sub quitaDecimales()
        For x As Integer = 0 To dgvDistribucion.Rows.Count - 1
            dgvDistribucion.Item("cantidadProMP", x).Value = FormatNumber(Val(Convert.ToString(dgvDistribucion.Item("cantidadProMP", x).Value).Replace(",", "")), iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
        Next
    End Sub

    ''' <summary>Deja la cuadrícula de capas vacía antes de llenarla.</summary>
    Private Sub cargaConfiguracion()
        dgvCapas.Rows.Clear()
    End Sub

    ''' <summary>Quita los colores de aviso de los renglones de capas.</summary>
    Private Sub limpiaColores()
        For Each fila As DataGridViewRow In dgvCapas.Rows
            fila.DefaultCellStyle.BackColor = Color.Empty
        Next
        For Each fila As DataGridViewRow In dgvCapaMulti.Rows
            fila.DefaultCellStyle.BackColor = Color.Empty
        Next
    End Sub
End Class
