Partial Public Class frmRptCopper

    ''' <summary>Tipos de mensaje de esta pantalla: en proceso, limpiar, sin resultado.</summary>
    Private Enum Estatus As Short
        Vacio = 0
        Falso = 2
        proceso = 3
    End Enum

End Class
