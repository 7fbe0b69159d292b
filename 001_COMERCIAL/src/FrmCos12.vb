Imports CompModMayor
Imports CompModProd
Imports ExpandableGridView
Imports System.ServiceModel.Channels
Imports System.ServiceModel
Imports Microsoft.Reporting.WinForms
Imports TreeListView
Imports System.ComponentModel
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCos12
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Clases 

    'Variables
    ''' <summary>
    ''' These Integer fields stay at zero until assigned.
    ''' </summary>
    Dim iNumMes As Integer
    Dim iTotalProges As Integer
    Dim sCampo As String

End Class
