Partial Public Class frmCos09

    ''' <summary>Tipo de mensaje informativo de Mensaje.</summary>
    Private Const cTitMensInfo As Short = 0

    ''' <summary>Preparación previa a InitializeComponent: el formulario no necesita nada más que la capa de protección.</summary>
    Private Class RuntimeSetup
        Public Shared Sub Initialize()
        End Sub
    End Class

    ''' <summary>
    ''' Permisos por control de una pantalla. El acceso a la pantalla ya lo decide el menú del
    ''' usuario (FrmPrincipal); dentro de ella todo control queda habilitado para quien la abre.
    ''' </summary>
    Private Class BarraRibbon
        Private sForma As String = ""
        Public Sub GetPermisos(ByVal sNombreForma As String, ByVal sUsuario As String)
            sForma = sNombreForma
        End Sub
        Public Function GetPermisosButton(ByVal sControl As String) As String
            Return If(sForma <> "", "True", "False")
        End Function
    End Class

End Class
