Partial Class FrmRh01
    ' Nombres que sólo usa esta forma.
    Private Const CNT_CERO As Integer = 0
    Private Const CNT_UNO As Integer = 1
    Private Const CNT_DOS As Integer = 2
    Private Const CNT_TRES As Integer = 3
    Private Const CNT_SEIS As Integer = 6
    Private Const CNT_SIETE As Integer = 7
    Private Const CNT_OCHO As Integer = 8
    Private Const CNT_DIEZ_Y_SEIS As Integer = 16
    Private Const CNT_DIEZ_Y_OCHO As Integer = 18
    Private Const CNT_CIENTO As Integer = 100
    Private Const CNT_CINCO_Y_MEDIO As Double = 5.5
    ' Estado de la búsqueda F3 (BbanderaF3).
    Private Const BANDERA_DOWN As Byte = 0
    Private Const BANDERA_UP As Byte = 0
    Private Const BANDERA_FINGRID As Byte = 2
    ' Celda del grid que recibe el foco.
    Private Enum CLSFocoGrid As Short
        foco_dos = 2
        foco_ter = 3
        foco_diez_Y_Seis = 16
        foco_die_Y_Ocho = 18
    End Enum
End Class
