' Nombres que sólo usa FrmGen05 (Estado de pedidos).
Partial Public Class FrmGen05
    Inherits System.Windows.Forms.Form

    'tipo de mensaje (tipoMsn de CLSLlenaControl.Mensaje)
    Private Enum enumMensaje As Short
        Ninguno = 0
        Correcto = 0
        Avertencia = 1
    End Enum
End Class
