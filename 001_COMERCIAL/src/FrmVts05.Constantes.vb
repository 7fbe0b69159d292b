' Nombres que sólo usa FrmVts05 (Lista de precios con % de ajuste) y que no están en las demás piezas.
Partial Public Class FrmVts05
    Inherits System.Windows.Forms.Form

    'tipo de mensaje (tipoMsn de CLSLlenaControl.Mensaje)
    Private Enum TipoImagen As Short
        Exito = 0
        Ninguno = 0
    End Enum
    Private Const CDgGreen As Short = 0
    Private Const ImporeMax As Short = 3

    'primera tabla del DataSet de DevuelveDTS; estado "sin datos" de datCargados
    Private Const CERO As Integer = 0
    'datCargados cuando la lista del cliente ya se cargó
    Private Const US As Byte = 1

    'modo (estatus) de DevuelveDTS y posición/carga de BuscaF3
    Private Const codString As Byte = 0
    Private Const codInt As Byte = 0
    Private Const CINT8BYTES As Byte = 0
    Private Const CINTSOFTRESTAURANT As Byte = 0

    'longitud máxima del % de ajuste
    Private Const CINT6BYTES As Integer = 6

    'precio con el que se limpia la caja al cambiar de producto o al rechazar el % de ajuste
    Private Const numero As Double = 0
    Private Const NoRegistros As Double = 0

    'resultado de las validaciones de tstAgregar (ValFalso = sin errores, se guarda)
    Private Const ValFalso As Integer = 0
    Private Const ValVerdadero As Integer = 1
    Private Const gValor2 As Integer = 1

    'la revisión contra el costo estándar sólo corre con la bandera de margen de utilidad activa (MUdP = 1)
    Private Const IntConsulOFF As Integer = 1
    'método de costeo "costo estándar" del producto (CMETODOCOSTEO)
    Private Const CostEstn As Integer = 7

    Private Class Enumeraciones
        'resultado de ClsAutomatizacionOffice.EnvioCorreoElectronico
        Enum TipoCorreo
            Correcta = 0
            [Error] = 1
        End Enum
    End Class
End Class
