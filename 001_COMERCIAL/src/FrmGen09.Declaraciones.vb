Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''Inicializamos los componentes para saber si se inicializaron o no correctamente
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice

    'Declaramos un dt
    Dim dtseries As New Data.DataTable

    Dim filtro As String = ""
    Dim datCargados As Byte = 0
    Dim datExportados As Byte = 0
    ''ficha de datos 
    Dim fichaDatos As Short = 0

    ''' <summary>
    ''' Read once when the form is built, before New runs; with two unit decimals this gives "0.00"
    ''' (leading zero, no grouping) in the current culture's separator.
    ''' </summary>
    Dim sFormato As String = FormatNumber(0, iDecimalesUnidades, TriState.True, TriState.False, TriState.False)

    Public Sub New()
        InitializeComponent()
        cmbÓrdenesProd = cmbàrdenesProd
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even when disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
