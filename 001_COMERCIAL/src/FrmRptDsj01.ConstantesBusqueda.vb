' Argumentos de la búsqueda F3 de operarios.
Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form

    ' Ventana de búsqueda abajo del campo y modo de consulta de DevuelveDTS.
    Private Const gby As Byte = cFND_grdEncima
    ' La búsqueda muestra la tabla de operarios que se le pasa.
    Private Const gRetDepartamento As Byte = cFND_muestraMiDT
End Class
