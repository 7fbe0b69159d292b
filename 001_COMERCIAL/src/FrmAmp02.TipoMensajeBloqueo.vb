' Clases de mensaje y el bloqueo de la forma mientras carga.
Partial Public Class FrmAmp02
    Inherits System.Windows.Forms.Form

    Private Enum TipoMensaje As Short
        Informacion = 0
        Advertencia = 1
        Falla = 2
    End Enum
    Private Const gBloqueaFormulario As Boolean = True
End Class
