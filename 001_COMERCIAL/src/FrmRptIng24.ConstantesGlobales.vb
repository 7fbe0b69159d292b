Partial Public Class FrmRptIng24

    ' DevuelveDTS estatus of the report queries (FoxPro tables / server)
    Private Enum ModoConexion As Byte
        Visual = 0
        Servidor = 1
    End Enum

    ' Globals this report reads: history-close flag (0 = no closed history, range panel hidden);
    ' nothing in the program clears it, so the range panel shows.
    Private NotInheritable Class clsVariablesGlobales
        Public Shared iHis_CIERRE As Integer = 1
    End Class
End Class
