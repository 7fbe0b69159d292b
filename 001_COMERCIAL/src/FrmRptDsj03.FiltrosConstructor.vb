' Filtros activos de operario y proceso, el modo de consulta y
' la creación de sus ayudantes.
Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    ' El reporte se filtra por rango de operarios (1 a 2) y de procesos (1 a 2).
    Private bOpe1 As Boolean = True
    Private bOpe2 As Boolean = True
    Private bProc1 As Boolean = True
    Private bProc2 As Boolean = True
    ' estatus de CLSdevuelveDts.DevuelveDTS.
    Private Const iIdSubC As Byte = 0

    ''' <summary>Crea el diseño, los ayudantes de datos y de controles y el renglón de Excel (columnas 0 a 28) y los días.</summary>
    Public Sub New()
        InitializeComponent()
        iclsConfiguraControl = New CLSConfiguraControl()
        iCLSdevuelveDts = New CLSdevuelveDts()
        iCLSLlenaControl = New CLSLlenaControl()
        iClsManttoTablas = New ClsManttoTablas()
        ReDim sCol(28)
        ' Encabezados de los días en la rejilla, de lunes a domingo (Weekday con lunes = 1).
        sDia = New String() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"}
    End Sub
End Class
