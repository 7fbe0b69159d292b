' Loads the substitute products recorded for one product and adds each as a highlighted child row
' under a tree-grid node, choosing AdminPAQ or other table and column names from the system type.
Imports Microsoft.VisualBasic.Compatibility
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports atmcfdi
Imports constante

Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one query for the substitute list, then one more query per substitute to fetch its unit
    ''' abbreviation. If no rows match, the node gets no children. The quantity column starts at
    ''' zero, formatted with the configured unit decimals (0.00 when that setting is 2).
    ''' </summary>
    Private Sub productoDummy(ByRef nodoD As AdvancedDataGridView.TreeGridNode, ByRef iIdProdu As Integer, ByVal compMt As String, ByVal sCodigoPadre As String)
        Dim dtComponentes As DataTable
        Dim nodosHijos As New AdvancedDataGridView.TreeGridNode
        Dim sUnidadNombre As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Column 2 (idprodh) is the substitute's product id. It is reused below for the unit
            ' lookup and stored trimmed in the node.
            dtComponentes = ICLSDevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,idprodh", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01", "where idprodp=" & iIdProdu).Tables(0)
        Else
            dtComponentes = ICLSDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,idprodh", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO", "where idprodp=" & iIdProdu).Tables(0)
        End If
        For i = 0 To dtComponentes.Rows.Count - 1
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sUnidadNombre = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & CInt(dtComponentes(i)(2)), "S")
            Else
                sUnidadNombre = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & CInt(dtComponentes(i)(2)), "S")
            End If
            'UNIDAD BASE--------------------------------------------------->
            nodosHijos = nodoD.Nodes.Add(dtComponentes(i)(0), dtComponentes(i)(1), "", sUnidadNombre, FormatNumber(0, OdbConnection.iDecimalesUnidades), 0, 0, sCodigoPadre, dtComponentes(i)(2).ToString.Trim, compMt, 1)
            ' The background is set on the node that Add returns.
            nodosHijos.DefaultCellStyle.BackColor = Color.Azure
        Next
    End Sub

End Class
