Partial Public Class FrmGen13
    Inherits System.Windows.Forms.Form

    'estatus de DevuelveDTS de cada consulta del calendario (consulta normal)
    Private Const CALENDARIO1 As Byte = 0
    Private Const Calendario_Prod As Byte = 0
    Private Const Auxiliar As Byte = 0
    Private Const Unidades_Producción As Byte = 0
End Class
