' Posición y carga de la búsqueda de tipos de movimiento (BuscaF3).
Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    Private Const Gcodtipomov As Byte = cFND_grdEncima
    Private Const Gcodtipomov2 As Byte = cFND_noCargaMiDT
End Class
