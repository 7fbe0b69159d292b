' Nombres que sólo usa FrmVts01 (Liberación de pedido) y que no están en las demás piezas.
Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    'valor de bandera cuando la carga ya terminó (el GotFocus puede limpiar el mensaje)
    Private Const NO As Byte = 0

    'modo de consulta que se pasa a DevuelveDTS (estatus); Replica bloquea la forma
    Private Enum TIpoConsulta As Byte
        Consulta = 0
        SinConsulta = 0
        SinLigar = 0
        Replica = 1
    End Enum

    'longitud máxima del número de pedido
    Private Enum TipoLetra
        Numeros = 10
    End Enum

    'tras buscar un pedido queda habilitado el grupo del motivo de cancelación
    Private Const ActualizaCambioMoneda As Boolean = True

    'nivel del usuario (autoproces de tbl00001tk, en la base de los usuarios como la clave de Load); sólo el
    'nivel 5 captura la contraseña de liberación
    Private ReadOnly Property vgNivelUsuario As Integer
        Get
            Dim rutaEmpresa As String = FrmPrincipal.PRutaEmpresa
            Try
                CreaConnection(If(sTipoSistema = "AdminPAQ", Mid(rutaEmpresa, 1, rutaEmpresa.LastIndexOf("\")), "CompacWAdmin"), sTipoSistema)
                Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT autoproces FROM tbl00001tk WHERE iduser = @p0", FrmPrincipal.Usuario)
                If dt.Rows.Count > 0 Then Return CInt(Val(dt.Rows(0)(0).ToString))
            Catch ex As Exception
            Finally
                CreaConnection(rutaEmpresa, sTipoSistema)
            End Try
            Return 0
        End Get
    End Property

    'antes de liberar, vuelve a leer el estado vigente del pedido cargado
    Private Sub releeEstadoPedido()
        Dim folio As Long
        If Not Long.TryParse(Trim(TxtNoPedido.Text), folio) Then Exit Sub
        Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT Estado FROM seguimiento WHERE cfolio = @p0", folio)
        If dt.Rows.Count > 0 Then estatusPedido = CInt(dt.Rows(0)(0))
    End Sub
End Class
