' Private helper objects and an empty estDistribucion list, reachable from every part of this
' partial class, with a constructor that builds the form's controls.
Imports Newtonsoft.Json.Linq
Imports ObviLio
Imports Newtonsoft.Json
Imports System.Math
Imports LORLEREL
Imports LORLEREL.Distribuidas
Imports System.Drawing.Printing

Partial Public Class FrmCos10

    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iclsFuncionesSDK As New ClsFuncionesSDK

    Dim lstDistribucion As New List(Of estDistribucion)

    ''' <summary>
    ''' Field initializers above have already run when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
