' Designer-generated partial Windows Forms class declaring one toolbar button and private fields
' for helper objects, operation ids, a minutes total, day strings, label lists and a date string.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton

#Region "Declaracion de varibles globales"

    Private iclsConfiguraControl As CLSConfiguraControl
    Private iCLSdevuelveDts As CLSdevuelveDts
    Private iCLSLlenaControl As CLSLlenaControl
    Private iClsManttoTablas As ClsManttoTablas
    Dim iIdOper As Integer
    Private dTotalMinCup As Double
    Private idOperacion As Integer
    Private sDia() As String
    ''' <summary>
    ''' One statement declares all three lists, each Nothing until assigned.
    ''' </summary>
    Private lblDst1, lblDst2, lblDst3 As List(Of Label)
    Private lblFte1 As List(Of Label)
    Private sFechaLab As String

#End Region

End Class
