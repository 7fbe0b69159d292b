' A toggle button shows or hides a panel with a tree grid that traces the product structure of the
' production order picked in CmbOrdPro. seguimiento flips the button caption, places the panel
' according to sTipo and loads the order's root product from planea_produccion, joined to the
' product table that OdbConnection.sTipoSistema selects. It passes that row to AgregarNodo, which
' adds the top node, finds the product's root structure code and hands it to recursiveHijo.
' recursiveHijo then adds child rows depth-first, but recurses only in "General" mode. The key
' handlers call LimpiarMEM, and on Insert they record a row for ponerCapa.
Imports AdvancedDataGridView
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing.PrintDocument
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports ClasesCOMPAC

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    '///Seguimiento
    Private Sub seguimiento(btnSegui As Button, sTipo As String)
        MenuDoble()
        ' The caption holds the panel state: ">>" means the panel is hidden, so this click opens
        ' it and rebuilds the tree.
        If btnSegui.Text = ">>" = True Then
            btnSegui.Text = "<<"
            Dim dtAxProd As DataTable
            ' The panel's position depends on the mode.
            If sTipo = "General" = True Then
                pnlSeguimiento.Location = New Point(655, 183)
            Else
                pnlSeguimiento.Location = New Point(228, 496)
            End If
            pnlSeguimiento.Visible = True
            TreeGridView1.Nodes.Clear()
            If sTipo = "General" = True Then
                ' The order key is built as orden, folio, "->", tipodoc, then "_" and seriedoc
                ' only when seriedoc is non-empty. For example, orden 12, folio A5, tipodoc PED
                ' and an empty serie give "12A5->PED", which must equal the trimmed combo text.
                ' Quotes in the text are doubled before it goes into the SQL.
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    ' General mode takes cantidad as the consumption column and keeps only rows
                    ' with padre='0'. The other mode takes salida_act and filters by the code in
                    ' TxtProd.
                    dtAxProd = iclsDevuelveDts.DevuelveDTS("CCODIGOP01,mgw10005.CNOMBREP01,cantidad,ent_prod", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01", "where IIF(SERIEDOC='' or SERIEDOC IS NULL,LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' and padre='0'").Tables(0)
                Else
                    ' This is the same query for the other system: it uses CASE instead of IIF,
                    ' plus the admProductos column names.
                    dtAxProd = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,cantidad,ent_prod", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "where case when SERIEDOC='' or SERIEDOC IS NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else RTRIM(LTRIM(str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' and padre='0'").Tables(0)
                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    dtAxProd = iclsDevuelveDts.DevuelveDTS("CCODIGOP01,mgw10005.CNOMBREP01,salida_act,ent_prod", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01", "where IIF(SERIEDOC='' or SERIEDOC IS NULL,LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' and ccodigop01='" & Replace(TxtProd.Text, "'", "''") & "'").Tables(0)
                Else
                    dtAxProd = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,salida_act,ent_prod", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "where case when SERIEDOC='' or SERIEDOC IS NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else RTRIM(LTRIM(str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' and ccodigoproducto='" & Replace(TxtProd.Text, "'", "''") & "'").Tables(0)
                End If
            End If

            ' Only the first returned row is used; when no row returns, no tree is built.
            If dtAxProd.Rows.Count > 0 Then
                ' The columns are passed by position: code, name, consumption, delivered. iTipoSec
                ' 1 lets AgregarNodo go on to load the children.
                AgregarNodo(1, dtAxProd(0)(0), dtAxProd(0)(1), dtAxProd(0)(2), dtAxProd(0)(3), sTipo)
            End If
        Else
            ' Closing only hides the panel. The tree keeps its nodes until the next opening clears
            ' them.
            btnSegui.Text = ">>"
            pnlSeguimiento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The top node's columns are code, description, consumption, delivered and their difference:
    ''' consumption 10 and delivered 4 give 6. All are formatted to OdbConnection.iDecimalesUnidades
    ''' decimals. The node is stored in the form field nodoP, and children are loaded only when
    ''' iTipoSec is below 2.
    ''' </summary>
    Private Sub AgregarNodo(ByVal iTipoSec As Integer, ByVal sCodigo As String, ByVal sDescrip As String, ByVal dConsumo As Double, ByVal dEntrega As Double, sTipo As String)
        LimpiarMEM()
        nodoP = TreeGridView1.Nodes.Add(sCodigo, sDescrip, FormatNumber(dConsumo, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault), FormatNumber(dEntrega, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.True), FormatNumber(dConsumo - dEntrega, OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.UseDefault))
        nodoP.ImageIndex = iTipoSec
        nodoP.Expand()
        If iTipoSec < 2 Then
            Dim sCodigoPadre As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' This looks up the structure code of the product's root entry (padre='0'). That
                ' code is the padre key for the first level of children.
                sCodigoPadre = iclsDevuelveDts.DevuelveValor("codigo", "estruc_producto EP inner join mgw10005 M05 on EP.idprodu01=M05.CIDPRODU01", "where CCODIGOP01='" & Replace(sCodigo, "'", "''") & "' and padre='0'", "S").Trim
            Else
                sCodigoPadre = iclsDevuelveDts.DevuelveValor("codigo", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & Replace(sCodigo, "'", "''") & "' and padre='0'", "S").Trim
            End If
            recursiveHijo(sCodigoPadre, sCodigo, nodoP, sTipo)
        End If
    End Sub

    '//Recursividad para el grid
    Private Sub recursiveHijo(ByRef codigoP As String, ByRef padreHijo As String, ByRef nodoP As TreeGridNode, sTipo As String)
        LimpiarMEM()
        Dim nodo As TreeGridNode
        Dim dtProd As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtProd = iclsDevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,Ccodigop01,M05.Cnombrep01,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre,totalprod,salida_act,totalprod-salida_act saldo,ent_prod,totalprod-ent_prod entregado,producir", "ESTRUC_PRODUCTO as EP INNER JOIN mgw10005 M05 ON EP.idprodu01=M05.cidprodu01 INNER JOIN planea_produccion PP ON EP.codigo=PP.codigo", "WHERE EP.padre='" & Replace(codigoP, "'", "''") & "' AND IIF(SERIEDOC='' or SERIEDOC IS NULL,LTRIM(rtrim( str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),rtrim(ltrim(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "'").Tables(0)
        Else
            dtProd = iclsDevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,CCODIGOPRODUCTO,M05.CNOMBREPRODUCTO,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre,totalprod,salida_act,totalprod-salida_act saldo,ent_prod,totalprod-ent_prod entregado,producir", "ESTRUC_PRODUCTO as EP INNER JOIN admproductos M05 ON EP.idprodu01=M05.cidproducto INNER JOIN planea_produccion PP ON EP.codigo=PP.codigo", "WHERE EP.padre='" & Replace(codigoP, "'", "''") & "' and case when SERIEDOC='' or SERIEDOC IS NULL then LTRIM(rtrim( str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else rtrim(ltrim(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "'").Tables(0)
        End If
        ' When this configuration flag is true, consumption shows cantidad and pending shows
        ' totalprod-ent_prod. Otherwise they show producir and saldo (totalprod-salida_act).
        Dim band As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=44", "B")
        For f = 0 To dtProd.Rows.Count - 1
            nodo = Nothing
            Dim lcodigoP As String = dtProd.Rows(f)("codigo")
            Dim bandera As String = Nothing
            Dim add As String = Nothing
            ' Comp_mt text in exponent form is rewritten as "0.", then exponent-minus-one zeros,
            ' then the mantissa digits without the point. For example, "2.5E2" gives "0.025".
            Dim compMt As String = dtProd.Rows(f)("Comp_mt").ToString.Trim
            Dim formatCmp As String
            If compMt.Contains("E") Then
                Dim nuevoString As String = compMt.Substring(0, compMt.IndexOf("E"))
                ' The text after "E" is parsed with CDbl and narrowed to Integer, and it serves as
                ' the count of leading digits.
                Dim digitos As Integer = CDbl(compMt.Substring(compMt.IndexOf("E") + 1))
                If nuevoString.Contains(".") Then
                    nuevoString = nuevoString.Replace(".", "")
                End If
                Dim cadena As String = "0."
                For type As Integer = 1 To digitos - 1
                    cadena += "0"
                Next
                cadena += nuevoString
                compMt = cadena
            End If
            If sTipo = "General" = True Then
                ' In General mode only rows whose n_optimo is 1, 2 or 4 get a node. Other rows
                ' leave nodo as Nothing.
                If dtProd.Rows(f)("n_optimo").ToString.Trim = "4" = True Or dtProd.Rows(f)("n_optimo").ToString.Trim = "2" = True Or dtProd.Rows(f)("n_optimo").ToString.Trim = "1" = True Then
                    nodo = nodoP.Nodes.Add(dtProd.Rows(f)("padre").ToString.Trim, dtProd.Rows(f)("codigo").ToString.Trim, FormatNumber(IIf(band, dtProd.Rows(f)("cantidad"), dtProd.Rows(f)("producir")), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.UseDefault), FormatNumber(dtProd.Rows(f)("ent_prod"), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.True), FormatNumber(IIf(band, dtProd.Rows(f)("totalprod") - dtProd.Rows(f)("ent_prod"), dtProd.Rows(f)("saldo")), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.UseDefault))
                End If
            Else
                ' Outside General mode every row is added, but none recurses, so the tree has just
                ' one level of children.
                nodo = nodoP.Nodes.Add(dtProd.Rows(f)("padre").ToString.Trim, dtProd.Rows(f)("codigo").ToString.Trim, FormatNumber(IIf(band, dtProd.Rows(f)("cantidad"), dtProd.Rows(f)("producir")), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.True), FormatNumber(dtProd.Rows(f)("ent_prod"), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.UseDefault), FormatNumber(IIf(band, dtProd.Rows(f)("totalprod") - dtProd.Rows(f)("ent_prod"), dtProd.Rows(f)("saldo")), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.False))
            End If
            ' The nombre column holds the node's image index. An empty value maps to 0, and any
            ' other text is converted to an integer implicitly.
            bandera = dtProd.Rows(f)("nombre").ToString.Trim
            Dim iTipoBandera As Integer
            If bandera = "" Then
                iTipoBandera = 0
            Else
                iTipoBandera = bandera
            End If
            ' This guard is needed because rows skipped in General mode have no node.
            If nodo IsNot Nothing Then nodo.ImageIndex = iTipoBandera
            If sTipo = "General" = True Then
                If dtProd.Rows(f)("n_optimo").ToString.Trim = "4" = True Or dtProd.Rows(f)("n_optimo").ToString.Trim = "2" = True Or dtProd.Rows(f)("n_optimo").ToString.Trim = "1" = True Then
                    ' This finds the root structure entry (N_Optimo=1, padre='0') of the child's
                    ' own product. Its code becomes the padre key for the next level down.
                    codigoP = iclsDevuelveDts.DevuelveValor("codigo", "ESTRUC_PRODUCTO", "WHERE Idprodu01=" & Trim(dtProd.Rows(f)("Idprodu01")) & " and N_Optimo=1 and padre='0'", "S").Trim
                    nodo.Expand()
                    ' The descent is depth-first and ends when a level returns no rows.
                    recursiveHijo(codigoP, dtProd.Rows(f)("codigo").ToString.Trim, nodo, sTipo)
                End If
            End If
        Next
    End Sub

    Private Sub txtCodConcep_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodConcep.KeyUp
        LimpiarMEM()
    End Sub

    Private Sub dgvSubProd_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSubProd.KeyDown
        MenuDoble()
        ' Insert in column 4 saves the current row index in iRenSub before ponerCapa runs.
        If dgvSubProd.CurrentCell.ColumnIndex = 4 = True Then
            If e.KeyCode = Keys.Insert = True Then
                Me.iRenSub = Me.dgvSubProd.CurrentRow.Index
                ponerCapa()
            End If
        End If
    End Sub
End Class
