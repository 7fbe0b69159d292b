Partial Public Class FrmIng22

    ' Named literals of this form (the declarations are not in the sources).
    Private Const NUMERO_CERO As Integer = 0
    Private Const NUMERO_UNO As Integer = 1
    Private Const NUMERO_DOS As Integer = 2
    Private Const NUMERO_TRES As Integer = 3
    Private Const NUMERO_CUATRO As Integer = 4
    Private Const NUMERO_SEIS As Integer = 6
    Private Const NUMERO_DIEZ As Integer = 10
    Private Const NUMERO_DOCE As Integer = 12
    Private Const ENTERO_SIETE As Integer = 7
    Private Const ENTERO_ONCE As Integer = 11
    Private Const ENTERO_TRECE As Integer = 13
    Private Const NUMERO_NO_SE_ENCONTRO As Integer = 0
    ' KeyPress filter of the digit boxes: Backspace also gets through
    Private Const KEY_BUTTON As Integer = 8

    ' tipoMsn of CLSLlenaControl.Mensaje (0 info, 1 alert, 2 error)
    Private Const TIPO_MENSAJE_CELESTE As Short = 0
    Private Const TIPO_MENSAJE_MECENTA As Short = 0
    Private Const TIPO_MENSAJE_AMARILLO As Short = 1
    Private Const TIPO_MENSAJE_OCRE As Short = 1
    Private Const TIPO_MENSAJE_ROJO As Short = 2
    Private Const TIPO_MENSAJE_MORADO As Short = 2

    ' Column indexes of DgvCupones (0 cod_barra ... 14 cCantImp); the number in the name is the index
    Private Const A00 As Integer = 0
    Private Const A01 As Integer = 1
    Private Const A02 As Integer = 2
    Private Const A04 As Integer = 4
    Private Const A05 As Integer = 5
    Private Const A07 As Integer = 7
    Private Const A09 As Integer = 9
    Private Const A14 As Integer = 14
    ' Printed flag (0 = not printed yet) and the column the printed branch locks: "impreso"
    Private Const X0001 As Integer = 8
    Private Const A20 As Integer = 8
    Private Const A22 As Integer = 8
End Class
