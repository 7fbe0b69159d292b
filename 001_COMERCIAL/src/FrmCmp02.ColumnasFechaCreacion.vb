' Pieza que faltaba de FrmCmp02: columnas de las rejillas por posición, banderas y la revisión
' del rango de fechas antes de leer las materias primas.
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    Private Const kTRUE As Boolean = True
    Private Const kFALSE As Boolean = False
    ' Tipo de mensaje al terminar la carga (0 = información, limpia el renglón).
    Private Const mostrando As Short = 0

    ' dgvMateriasPrimas: value, ident, cidmovim, idmat, codigo, Materia, cantidad, idcomp, ...,
    ' salida_act (Consumos) en la columna 14.
    Private Const nICOLUMNMATERIASPRIMASSELECCIONADO As Integer = 0
    Private Const nICOLUMNMATERIASPRIMASCODIGO As Integer = 4
    Private Const nICOLUMNMATERIASPRIMASNUMEROPASTA As Integer = 4
    Private Const nICOLUMNMATERIASPRIMASNOMBRE As Integer = 5
    Private Const nICOLUMNMATERIASPRIMASTOTALPASTA As Integer = 6
    Private Const nICOLUMNMATERIASPRIMASCANTIDADNECESARIA As Integer = 14

    ' dgvResumen: Codigo, Materia, Cantidad, Consumidos, Existencias, Máximos, Mínimos, Transito,
    ' Sugerido, Selec. (en el orden de fillResumen).
    Private Const nICOLUMNRESUMENETIQUETAMATERIA As Integer = 0
    Private Const nICOLUMNRESUMENNECESARIATOTAL As Integer = 2
    Private Const nICOLUMNRESUMENCANTIDADNECESARIA As Integer = 3
    Private Const nICOLUMNRESUMENOCUPADOPARATRABAJO As Integer = 3
    Private Const nICOLUMNRESUMENDISPONIBLE As Integer = 4
    Private Const nICOLUMNRESUMENENTRANSITO As Integer = 7
    Private Const nICOLUMNRESUMENNECESARIO As Integer = 8

    ''' <summary>
    ''' Las consultas por fecha leen las órdenes creadas entre dtp1 y dtp2: si el inicio quedó
    ''' después del fin se intercambian.
    ''' </summary>
    Private Sub getProductoFechaCreacion()
        If rdbFecha.Checked AndAlso dtp1.Value.Date > dtp2.Value.Date Then
            Dim dInicio As Date = dtp2.Value
            dtp2.Value = dtp1.Value
            dtp1.Value = dInicio
        End If
    End Sub
End Class
