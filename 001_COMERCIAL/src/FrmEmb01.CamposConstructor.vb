' Creates the form's per-instance helper objects and counters, builds its designer controls when
' constructed, and on disposal releases the designer component container before the base form
' cleans up.
Imports System.Data.SqlClient
Imports AlriniaDLL.libreria
Imports System.Math
Imports Newtonsoft.Json

Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim IClsDevuelveDts As New CLSdevuelveDts
    Dim IClsLlenaControl As New CLSLlenaControl
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim bandera As Byte = 0
    Dim banderaAgregar As Integer = 0
    Dim totalReg = 0
    Dim ContMov = 0
    Dim partida As Byte = 0
    Dim renAnt As Integer = 0
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds 5001 strings, indexed 0 through 5000.
    ''' </summary>
    Dim parciales(5000) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
