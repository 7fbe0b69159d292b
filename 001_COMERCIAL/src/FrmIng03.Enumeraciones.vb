Partial Class FrmIng03
    ' Message kinds passed as tipoMsn of CLSLlenaControl.Mensaje (0 info, 1 alert, 2 error)
    Private Enum ClsLetrasMsg As Short
        Informacion = 0
        Advertencia = 1
        Error_ = 2
        Vacio = 0
    End Enum

    ' Longitud (max digits) of the integer fields
    Private Enum ClsTeclas As Integer
        Enteros = 9
    End Enum
End Class
