' Pieza que faltaba de FrmRptDsj03: filtros activos de operario y proceso, y el modo de consulta.
Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    ' El reporte se filtra por rango de operarios (1 a 2) y de procesos (1 a 2).
    Private bOpe1 As Boolean = True
    Private bOpe2 As Boolean = True
    Private bProc1 As Boolean = True
    Private bProc2 As Boolean = True
    ' estatus de CLSdevuelveDts.DevuelveDTS.
    Private Const iIdSubC As Byte = 0
End Class
