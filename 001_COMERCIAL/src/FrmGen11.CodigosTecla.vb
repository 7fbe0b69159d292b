' Nombres que sólo usa FrmGen11 (hoja de producto / etiquetas).
Partial Public Class FrmGen11
    Inherits System.Windows.Forms.Form

    'códigos de tecla (asterisco, Enter, F3)
    Private NotInheritable Class AsciiConverter
        Public Const CODE_Ast As Byte = 42
        Public Const CODE_Enter As Byte = 13
        Public Const CODE_F3 As Byte = 114
    End Class
End Class
