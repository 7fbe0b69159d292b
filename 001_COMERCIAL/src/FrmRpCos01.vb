' Declares form-level fields of a partial Windows Forms class: helper object references, flags,
' text and number values, and three DataTables the class shares.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Librerias
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These object references start as Nothing until assigned.
    ''' </summary>
    Dim ICLSConfiguraControl As CLSConfiguraControl
    Dim iCLSdevuelveDts As CLSdevuelveDts
    Dim iclsFuncionesTK As ClsFuncionesTK
    Dim validaAnexo As Boolean
    Dim validaPlaneacion As Boolean
    Dim cclavesat As String
    Dim producir As String
    Dim sIdConcep As Integer

    ''' <summary>
    ''' Each DataTable starts as Nothing, so it must be assigned before rows are read.
    ''' </summary>
    Dim dtOrdProd As DataTable
    Dim dtOrdProdTodo As DataTable
    Dim dtDestino As DataTable

End Class
