' Declares part of a Windows Forms form class: helper-class instances plus string and integer
' values, visible to every partial declaration of the class and none assigned here.
Imports System.ComponentModel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These reference fields start as Nothing and must be created before use.
    ''' </summary>
    Dim iclsDevuelveDts As CLSdevuelveDts
    Dim IClsConfiguraControl As CLSConfiguraControl
    Dim ICLSLlenacontrol As CLSLlenaControl
    Dim iclsFuncionesSDK As ClsFuncionesSDK
    Dim iclsManttoTablas As ClsManttoTablas
    Dim iclsFuncionesTk As ClsFuncionesTK
    ''' <summary>
    ''' Public, unlike the other fields, so code outside the form can read or set it.
    ''' </summary>
    Public sIdAlmacen As String

#Disable Warning IDE1006 ' Estilos de nombres
    Dim iRenEnter As Integer
#Enable Warning IDE1006 ' Estilos de nombres

    Dim sTipoCapa As String
End Class
