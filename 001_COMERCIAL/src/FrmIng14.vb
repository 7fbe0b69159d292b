' Builds a product structure tree in TreeGridView1 from the ESTRUC_PRODUCTO table. Product codes
' and names come from the catalog that OdbConnection.sTipoSistema selects: Mgw10005, admProductos
' or orgProduct. estructura finds the product ID for Gcodigo, loads its top-level rows (padre '0')
' for optimum GCampo1 and mold GCampo3, and adds them as root nodes. recursiveHijo then adds child
' rows under each node and descends into components that have a structure of their own. Both
' methods share the padre field, which must hold the parent code before each recursiveHijo call.
Imports System.Data.Odbc
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IdentityModel.Tokens.Jwt
Imports AdvancedDataGridView

Public Class FrmIng14
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsFuncionesTK As New ClsFuncionesTK

    ''' <summary>
    ''' Parent code that recursiveHijo filters on; estructura and recursiveHijo overwrite it before
    ''' each descent.
    ''' </summary>
    Dim padre As String
    ''' <summary>
    ''' Product code whose structure estructura loads; it is also reachable through DCodigo.
    ''' </summary>
    Public Gcodigo As String
    ''' <summary>
    ''' Parallel to grSize: entry i belongs to the picture box whose name ends in digit i+1 and
    ''' records whether its group is expanded.
    ''' </summary>
    Private expanded As New List(Of Boolean)
    ''' <summary>
    ''' Expanded size of each group, restored by pic1_Click; same indexing as expanded.
    ''' </summary>
    Private grSize As New List(Of Size)

    Private pic As PictureBox
    Private expanderPanel As Panel
    Private expanderGroup As GroupBox

    Public Sub New()
        InitializeComponent()
        ' Wires the Load event in code, so FrmIng14_Load runs on load.
        AddHandler Me.Load, AddressOf FrmIng14_Load
    End Sub

    Public Property DCodigo() As String
        Get
            Return Gcodigo
        End Get
        Set(ByVal value As String)
            Gcodigo = value
        End Set
    End Property
    ''' <summary>
    ''' When the window handle goes away outside a Dispose call, the form disposes itself and
    ''' closes.
    ''' </summary>
    Private Sub FrmIng14_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
        If Not Disposing Then Me.Close()
    End Sub

    ''' <summary>
    ''' Returns 1 if any row of dgvProceso has proceso in column 2, otherwise 0; the result is
    ''' untyped, so it comes back as Object.
    ''' </summary>
    Function buscaPro(ByRef proceso As String)
        Dim RHValor
        RHValor = 0
        For p As Integer = 0 To dgvProceso.RowCount - 1
            If dgvProceso.Item(2, p).Value = proceso Then
                RHValor = 1
            End If
        Next
        Return RHValor
    End Function

    ''' <summary>
    ''' Reads its rows by the padre field rather than codigoP, so the caller must set padre first.
    ''' All rows are fetched into DTtemporal before the loop, so the nested calls that overwrite
    ''' padre do not change which rows this level walks.
    ''' </summary>
    Private Sub recursiveHijo(ByRef codigoP As String, ByRef padreHijo As String, ByRef nodoP As TreeGridNode)
        Dim nodo As New TreeGridNode
        Dim font As New Font(Me.TreeGridView1.DefaultCellStyle.Font, FontStyle.Italic)

        Dim DTtemporal As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Column order matters below: 0 padre, 1 codigo, 2 producto, 3 idprodu01, 6 Comp_mt, 7
            ' Cantidad, 9 Rh, 11 Proceso, 12 n_optimo, 13 nombre; columns 4 and 5 are empty
            ' literals. The rows are sorted by Comp_mt descending.
            DTtemporal = iCLSdevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,'' Ccodigop01,'' Cnombrep01,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" + Replace(padre, "'", "''") + "' ORDER BY EP.Comp_mt desc", 0).Tables(0)
        Else
            DTtemporal = iCLSdevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,'' CCODIGOPRODUCTO ,'' CNOMBREPRODUCTO,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" + Replace(padre, "'", "''") + "' ORDER BY EP.Comp_mt desc", 0).Tables(0)
        End If
        Dim ganancia As String
        Dim productoNombre As String
        Dim ddgtoext As String
        Dim nomext As String
        Dim ccodigoP As String
        Dim CNOMBREP As String
        Dim [endif] As Integer
        For p As Integer = 0 To DTtemporal.Rows.Count - 1
            ccodigoP = DTtemporal.Rows(p)(2)
            ' Process name comes from the child product's own top-level structure row (padre '0',
            ' same optimum GCampo1) joined to procesos.
            productoNombre = iCLSdevuelveDts.DevuelveValor("procesos.nombre", "ESTRUC_PRODUCTO INNER JOIN procesos ON estruc_producto.proceso=procesos.clave", "WHERE idprodu01=" & DTtemporal.Rows(p)(3) & " AND padre='0' and n_optimo=" & OdbConnection.GCampo1, "S").Trim
            If productoNombre = "NULL" Then
                productoNombre = "N/A"
            End If
            ddgtoext = Nothing
            nomext = Nothing
            ' Rows marked PROD-1 in nombre or PROD-2 in column 12 take their code and name from
            ' tblgextras and show no process.
            If DTtemporal(p).Item(13).ToString().Trim = "PROD-1" Or DTtemporal(p).Item(12).ToString().Trim = "PROD-2" Then
                ddgtoext = iCLSdevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & DTtemporal(p).Item(4), "S").Trim
                nomext = iCLSdevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & DTtemporal(p).Item(3), "S").Trim
                productoNombre = "N/A"
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ddgtoext = iCLSdevuelveDts.DevuelveValor("ccodigop01", "mgw10005", "where cidprodu01=" & DTtemporal(p).Item(3), "S").Trim
                    nomext = iCLSdevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "where cidprodu01=" & DTtemporal(p).Item(3), "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ddgtoext = iCLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "where CIDPRODUCTO=" & DTtemporal(p).Item(3), "S").Trim
                    nomext = iCLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CIDPRODUCTO=" & DTtemporal(p).Item(3), "S").Trim
                Else
                    ' The orgProduct branch keys on column 2 (producto), while the other catalogs
                    ' key on column 3 (idprodu01).
                    ddgtoext = iCLSdevuelveDts.DevuelveValor("ProductKey", "orgProduct", "where ProductID=" & DTtemporal(p).Item(2), "S").Trim
                    nomext = iCLSdevuelveDts.DevuelveValor("ProductName", "orgProduct", "where ProductID=" & DTtemporal(p).Item(2), "S").Trim
                End If
            End If
            CNOMBREP = DTtemporal.Rows(p).Item(7).ToString().Trim
            ' Rewrites a quantity in exponent form as a plain decimal. For "1.5E-05", Number
            ' becomes "15", exponent is -5, four zeros are added, and the result is "0.000015".
            ' The exponent is used through its absolute value.
            If CNOMBREP.Contains("E") Then
                Dim Number As String = CNOMBREP.Substring(0, CNOMBREP.IndexOf("E"))
                Dim exponent As Integer = CInt(CNOMBREP.Substring(CNOMBREP.IndexOf("E") + 1))
                Dim HeadOfNumber As String = CNOMBREP.Substring(CNOMBREP.IndexOf("E") + 1, 1)
                If Number.Contains(".") Then
                    Number = Number.Replace(".", "")
                End If
                Dim Result As String
                Result = "0."
                For loop1 As Integer = 1 To Math.Abs(exponent) - 1
                    Result = Result & "0"
                Next
                Result = Result & Number
                CNOMBREP = Result
            End If
            ' Node columns are code, name, quantity, process name and process key. FormatNumber
            ' uses iDecimalesUnidades decimals, with no digit grouping and no leading zero before
            ' the decimal point.
            nodo = nodoP.Nodes.Add(ddgtoext, nomext, FormatNumber(CNOMBREP, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False), productoNombre.Trim, DTtemporal.Rows(p).Item(11).ToString().Trim)
            ganancia = DTtemporal.Rows(p).Item(9).ToString().Trim
            ' Rh picks the node icon: empty gives 0, and values above 5 drop by 5, so 7 becomes 2.
            If ganancia = "" Then
                [endif] = 0
            Else
                [endif] = CInt(ganancia)
            End If
            If ([endif] > 5) Then
                [endif] = [endif] - 5
            End If
            nodo.ImageIndex = [endif]

            ' Comp_mt values 4, 2 and 1 mark components with a structure of their own. Their
            ' top-level codigo becomes the new padre, and the child's subtree is built under this
            ' node.
            If DTtemporal.Rows(p).Item(6).ToString().Trim = "4" Or _
            DTtemporal.Rows(p).Item(6).ToString().Trim = "2" Or _
            DTtemporal.Rows(p).Item(6).ToString().Trim = "1" Then
                Me.padre = iCLSdevuelveDts.DevuelveValor("codigo", "ESTRUC_PRODUCTO", _
                                    "WHERE Idprodu01=" + Trim(DTtemporal.Rows(p).Item(3)) + " and N_Optimo=" + OdbConnection.GCampo1 + " and padre='0'", "S").Trim
                nodo.Expand()
                recursiveHijo(Me.padre, _
                             DTtemporal.Rows(p).Item(1).ToString().Trim, _
                             nodo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing also disposes the bgwEstructura background worker and the form.
    ''' </summary>
    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
        bgwEstructura.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the root level of the tree for Gcodigo. It reports "no structure" and clears GCampo2
    ''' when nothing matches, and shows any exception message instead of throwing.
    ''' </summary>
    Private Sub estructura()
        Try
            Dim nodo As New TreeGridNode
            Dim CodigoOptimo As String

            Dim productoNombre As String
            CodigoOptimo = OdbConnection.GCampo1
            Dim font As New Font(Me.TreeGridView1.DefaultCellStyle.Font, FontStyle.Italic)
            Dim DTtemporal As DataTable
            Dim ddId As String
            ' Converts the product code into the catalog's numeric ID; quotes are doubled because
            ' the code is inlined into SQL.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ddId = iCLSdevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" + Replace(Me.Gcodigo, "'", "''") + "'", "S")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ddId = iCLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" + Replace(Me.Gcodigo, "'", "''") + "'", "S")
            Else
                ddId = iCLSdevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" + Replace(Me.Gcodigo, "'", "''") + "'", "S")
            End If
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Column order here differs from recursiveHijo: 4 and 5 are the catalog code and
                ' name, 11 is Proceso and 12 is nombre.
                DTtemporal = iCLSdevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,M5.Ccodigop01,M5.Cnombrep01,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.nombre", "ESTRUC_PRODUCTO as EP INNER JOIN Mgw10005 as M5 ON EP.idprodu01=M5.Cidprodu01", "WHERE idprodu01=" + ddId + "  AND Padre='0' AND N_optimo=" + CodigoOptimo + " and id_molde=" + OdbConnection.GCampo3, 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                DTtemporal = iCLSdevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.nombre", "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO", "WHERE idprodu01=" + ddId + "  AND Padre='0' AND N_optimo=" + CodigoOptimo + " and id_molde=" + OdbConnection.GCampo3, 0).Tables(0)
            Else
                DTtemporal = iCLSdevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,M5.ProductKey,M5.ProductName,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.nombre", "ESTRUC_PRODUCTO as EP INNER JOIN orgProduct as M5 ON EP.idprodu01=M5.ProductID", "WHERE idprodu01=" + ddId + "  AND Padre='0' AND N_optimo=" + CodigoOptimo + " and id_molde=" + OdbConnection.GCampo3, 0).Tables(0)
            End If
            If (DTtemporal.Rows.Count > 0) Then
                ' padre is taken from the first root row only, before any recursion changes it.
                Me.padre = Trim(DTtemporal.Rows(0).Item(1))
                For p As Integer = 0 To DTtemporal.Rows.Count - 1
                    productoNombre = iCLSdevuelveDts.DevuelveValor("nombre", "procesos", "WHERE clave='" & Replace(DTtemporal.Rows(p).Item(11).ToString(), "'", "''") & "'", "S").Trim
                    If productoNombre = "NULL" Then
                        productoNombre = "N/A"
                    End If
                    ' GCampo2 is a shared global; after the loop it holds the product name of the
                    ' last root row.
                    OdbConnection.GCampo2 = DTtemporal.Rows(p).Item(5).ToString().Trim
                    Dim CNOMBREP As String
                    CNOMBREP = DTtemporal.Rows(p).Item(7).ToString().Trim
                    ' Same exponent-to-decimal rewrite as in recursiveHijo, e.g. "2E-03" becomes
                    ' "0.002".
                    If CNOMBREP.Contains("E") Then
                        Dim Number As String = CNOMBREP.Substring(0, CNOMBREP.IndexOf("E"))
                        Dim exponent As Integer = CInt(CNOMBREP.Substring(CNOMBREP.IndexOf("E") + 1))
                        Dim HeadOfNumber As String = CNOMBREP.Substring(CNOMBREP.IndexOf("E") + 1, 1)
                        If Number.Contains(".") Then
                            Number = Number.Replace(".", "")
                        End If
                        Dim Result As String
                        Result = "0."
                        For loop1 As Integer = 1 To Math.Abs(exponent) - 1
                            Result = Result & "0"
                        Next
                        Result = Result & Number
                        CNOMBREP = Result
                    End If
                    nodo = Me.TreeGridView1.Nodes.Add(
                        DTtemporal.Rows(p).Item(4).ToString().Trim,
                        DTtemporal.Rows(p).Item(5).ToString().Trim,
                        FormatNumber(CNOMBREP, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False),
                        productoNombre.Trim,
                        DTtemporal.Rows(p).Item(11).ToString().Trim
                        )
                    Dim ganancia As String
                    ganancia = DTtemporal.Rows(p).Item(9).ToString().Trim
                    Dim [endif] As Integer
                    ' Root icons use Rh as-is; unlike child nodes, values above 5 are not reduced.
                    If ganancia = "" Then
                        [endif] = 0
                    Else
                        [endif] = CInt(ganancia)
                    End If
                    nodo.ImageIndex = [endif]
                    nodo.Expand()
                    ' Each root node is expanded, and its children are added from the rows whose
                    ' padre matches the current padre field.
                    recursiveHijo(Me.padre, _
                              DTtemporal.Rows(p).Item(0).ToString().Trim, _
                              nodo)
                Next
                Dim CAPCERO As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    CAPCERO = iCLSdevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & Replace(DTtemporal(0).Item(4).ToString(), "'", "''") & "'", "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    CAPCERO = iCLSdevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & Replace(DTtemporal(0).Item(4).ToString(), "'", "''") & "'", "S").Trim
                Else
                    CAPCERO = 0
                End If
                If CAPCERO = "1" Then
                End If

            Else
                MsgBox("El producto no cuenta con estructura", MsgBoxStyle.Exclamation)
                OdbConnection.GCampo2 = ""
            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

    End Sub


#Region "Funciones del grupo"

    ''' <summary>
    ''' Copies any number of arguments of one type into a new List(Of T).
    ''' </summary>
    Private Function crearLista(Of T)(ByVal ParamArray valores() As T) As List(Of T)
        Dim vals As New List(Of T)
        vals.AddRange(valores)
        Return vals
    End Function

    ''' <summary>
    ''' Shared by pic1, pic2 and pic3. The clicked picture must sit in a Panel inside a GroupBox,
    ''' otherwise nothing happens. The index comes from the last character of its name, so pic2 uses
    ''' entry 1, and expanded and grSize must already hold that entry.
    ''' </summary>
    Private Sub pic1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pic1.Click, pic2.Click, pic3.Click
        pic = TryCast(sender, PictureBox)
        If pic Is Nothing Then
            Exit Sub
        End If
        expanderPanel = TryCast(pic.Parent, Panel)
        If expanderPanel Is Nothing Then
            Exit Sub
        End If
        expanderGroup = TryCast(expanderPanel.Parent, GroupBox)
        If expanderGroup Is Nothing Then
            Exit Sub
        End If
        Dim indice As Integer = CInt(Microsoft.VisualBasic.Right(pic.Name, 1)) - 1
        Dim isExpanded As Boolean = expanded.Item(indice)
        Dim lastSize As Size = grSize.Item(indice)
        ' Flips the stored state, which converts back to Boolean. True restores the saved size
        ' with the up arrow; false shrinks the group to its panel with the down arrow. The saved
        ' size itself is never updated here.
        isExpanded = If(isExpanded, 0, 1)
        If isExpanded Then
            pic.Image = My.Resources.ExpanderUp
            expanderGroup.Size = lastSize
        Else
            pic.Image = My.Resources.ExpanderDown
            expanderGroup.Size = expanderPanel.Size
        End If
        expanded.Item(indice) = isExpanded
    End Sub

#End Region

    Private Sub TreeGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TreeGridView1.CellContentClick

    End Sub

End Class
