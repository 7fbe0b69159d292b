' Fills the dtvPlanea tree grid with the component structure of the production order in sOrdProdG.
' obtenProducto loads the top-level rows (Padre '0') and fills the header text boxes from the
' first one. For each of those rows it adds a root node and passes that row's codigo to
' recursiveHijo, which adds the matching child rows under it and goes deeper for qualifying rows.
' Both methods share the cached bold font and the iTotalNodos counter, which obtenProducto resets
' before the walk starts.
Imports System.Data.SqlClient
Imports vb = Microsoft.VisualBasic


Imports Newtonsoft.Json
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Security.Cryptography


Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bold copy of the grid's default font, built on the first obtenProducto call and reused
    ''' afterwards; recursiveHijo only reads it, so it relies on obtenProducto having run first.
    ''' </summary>
    Private fontNegritaHijo As System.Drawing.Font

    ''' <summary>
    ''' Rebuilds the whole tree. Any exception, including one raised inside the recursion, is shown
    ''' in a message box, and nodes added before it stay in the grid.
    ''' </summary>
    Private Sub obtenProducto()
        Try
            Dim oNodo As New AdvancedDataGridView.TreeGridNode
            Dim dts As Data.DataTable
            ' The "AdminPAQ" branch uses that back-end's table and column names. Both column lists
            ' keep the same order, so the item indexes below mean the same thing on either
            ' back-end. sOrdProdG must equal the order number plus the folio, trimmed. Quotes
            ' are doubled so they fit inside the SQL literal.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dts = ICLSdevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,Cantidad,Salida_act,Cnombreu01,padre,codigo,seccion,Ident,Seccion", "planea_produccion INNER JOIN Mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01  INNER JOIN Mgw10026 ON planea_produccion.unidad=Mgw10026.Cidunidad", "WHERE alltrim(str(orden)) + allTRIM(folio) = '" & sOrdProdG.Replace("'", "''") & "' AND Padre='0'", 0).Tables(0)
            Else
                dts = ICLSdevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,Cantidad,Salida_act,CNOMBREUNIDAD,padre,codigo,seccion,Ident,Seccion", "planea_produccion INNER JOIN admProductos M5 ON planea_produccion.idprodu01=M5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso M26 ON planea_produccion.unidad=M26.Cidunidad", "WHERE RTRIM(LTRIM(str(orden)))+RTRIM(LTRIM(folio))='" & sOrdProdG.Replace("'", "''") & "' AND Padre='0'", 0).Tables(0)
            End If

            ' Clearing first keeps a repeated call from stacking a second copy of the tree.
            dtvPlanea.Nodes.Clear()

            Dim codigoP As String = Nothing
            If fontNegritaHijo Is Nothing Then fontNegritaHijo = New System.Drawing.Font(dtvPlanea.DefaultCellStyle.Font, FontStyle.Bold)
            Dim font = fontNegritaHijo
            ' Reset only here; recursiveHijo keeps incrementing it, so after the walk it holds the
            ' node count at every depth.
            iTotalNodos = 0
            For i As Integer = 0 To dts.Rows.Count - 1 Step 1
                Dim codigo As String = Nothing
                Dim seccion As String = Nothing
                ' Header fields come from the first top-level row only; with no rows the loop
                ' never runs and they keep their previous values.
                If i = 0 Then
                    txtCodigoP.Text = dts.Rows(i).Item(0).ToString.Trim
                    txtNombreP.Text = dts.Rows(i).Item(1).ToString.Trim
                    idProd = dts.Rows(i).Item(2).ToString.Trim
                    ' COALESCE turns "no optimal top-level entry in estruc_producto" into 0, so
                    ' CInt never receives a null.
                    iIdMolde = CInt(ClsFuncionesTK.ConsultaParametros("SELECT COALESCE(MAX(id_molde), 0) FROM estruc_producto WHERE idprodu01 = @p0 AND N_optimo = 1 AND padre = '0'", idProd).Rows(0)(0))
                    ' Example: a quantity of 1234.5 with txtDecimal "2" gives "1234.50", since
                    ' grouping and parentheses are switched off.
                    txtCantidad.Text = FormatNumber(dts.Rows(i).Item(3).ToString.Trim, txtDecimal.Text, TriState.UseDefault, TriState.False, TriState.False)
                    txtTotalProd.Text = FormatNumber(dts.Rows(i).Item(4).ToString.Trim, txtDecimal.Text, TriState.UseDefault, TriState.False, TriState.False)

                    ' This is the product's base unit from the catalog, which may differ from the
                    ' planned row's unit shown in each node.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        TxtUnid.Text = ICLSdevuelveDts.DevuelveValor("Cnombreu01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01 = mgw10026.cidunidad", "WHERE Cidprodu01=" & idProd, "S").Trim
                    Else
                        TxtUnid.Text = ICLSdevuelveDts.DevuelveValor("CNOMBREUNIDAD", "admProductos M5 INNER JOIN admUnidadesMedidaPeso M26 ON M5.CIDUNIDADBASE=M26.cidunidad", "WHERE CIDPRODUCTO=" & idProd, "S").Trim
                    End If

                End If

                ' codigo and seccion start as Nothing; whatever costo leaves in them fills the
                ' last two cells of the full node below.
                costo(dts.Rows(i).Item(2).ToString.Trim, codigo, seccion, dts.Rows(i).Item(4))


                ' Rows whose product id is below 1 get only code and name, highlighted with colors
                ' and the bold font; the rest also show unit, formatted quantity, codigo and
                ' seccion.
                If dts.Rows(i).Item(2) < 1 Then
                    oNodo = dtvPlanea.Nodes.Add(dts.Rows(i).Item(0).ToString.Trim, dts.Rows(i).Item(1).ToString.Trim, "", "", "", "")
                    iTotalNodos += 1
                    oNodo.DefaultCellStyle.BackColor = Color.LightSteelBlue
                    oNodo.DefaultCellStyle.ForeColor = Color.OrangeRed
                    oNodo.DefaultCellStyle.Font = font
                Else
                    oNodo = dtvPlanea.Nodes.Add(dts.Rows(i).Item(0).ToString.Trim, dts.Rows(i).Item(1).ToString.Trim, dts.Rows(i).Item(5).ToString.Trim, FormatNumber(dts.Rows(i).Item(3).ToString.Trim, txtDecimal.Text, TriState.UseDefault, TriState.False, TriState.False), codigo, seccion)
                    iTotalNodos += 1
                End If

                ' Root nodes use image 3, child nodes image 1.
                oNodo.ImageIndex = 3
                Dim b As Boolean = oNodo.Expand()
                ' Column 7 (codigo) is the value that child rows hold in their Padre column.
                codigoP = dts.Rows(i).Item(7).ToString.Trim
                recursiveHijo(codigoP, oNodo)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds under nodoP one node per planned row of the current order whose Padre equals padre,
    ''' using the same layout as the roots.
    ''' </summary>
    Private Sub recursiveHijo(ByRef padre As String, ByRef nodoP As AdvancedDataGridView.TreeGridNode)
        Dim oNodo As New AdvancedDataGridView.TreeGridNode
        Dim dts As Data.DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dts = ICLSdevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,Mgw10005.Cidprodu01,Cantidad,Salida_act,Cnombreu01,padre,codigo,seccion,Ident,Seccion", "planea_produccion INNER JOIN Mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01  INNER JOIN Mgw10026 ON planea_produccion.unidad=Mgw10026.Cidunidad", "WHERE alltrim(str(orden)) + allTRIM(folio) = '" & sOrdProdG.Replace("'", "''") & "' AND Padre='" & padre.Replace("'", "''") & "'", 0).Tables(0)
        Else
            dts = ICLSdevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO,Cantidad,Salida_act,CNOMBREUNIDAD,padre,codigo,seccion,Ident,Seccion", "planea_produccion INNER JOIN admProductos M5 ON planea_produccion.idprodu01 = M5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso M26 ON planea_produccion.unidad=M26.Cidunidad", "WHERE RTRIM(LTRIM(str(orden)))+RTRIM(LTRIM(folio))='" & sOrdProdG.Replace("'", "''") & "' AND Padre='" & padre.Replace("'", "''") & "'", 0).Tables(0)
        End If
        Dim codigoP As String = Nothing
        Dim font = fontNegritaHijo
        For i As Integer = 0 To dts.Rows.Count - 1 Step 1
            Dim padre2 As String = dts.Rows(i).Item(0).ToString.Trim
            Dim codigo As String = Nothing
            Dim seccion As String = Nothing
            Dim costo2 As String = dts.Rows(i).Item(2).ToString.Trim
            costo(costo2, codigo, seccion, dts.Rows(i).Item(4))
            ' Same split as in obtenProducto: a product id below 1 yields a highlighted node with
            ' code and name only.
            If dts.Rows(i).Item(2) < 1 Then
                oNodo = nodoP.Nodes.Add(dts.Rows(i).Item(0).ToString.Trim, dts.Rows(i).Item(1).ToString.Trim, "", "", "", "")
                iTotalNodos += 1
                oNodo.DefaultCellStyle.BackColor = Color.LightSteelBlue
                oNodo.DefaultCellStyle.ForeColor = Color.OrangeRed
                oNodo.DefaultCellStyle.Font = font
            Else
                oNodo = nodoP.Nodes.Add(dts.Rows(i).Item(0).ToString.Trim, dts.Rows(i).Item(1).ToString.Trim, dts.Rows(i).Item(5).ToString.Trim, FormatNumber(dts.Rows(i).Item(3).ToString.Trim, txtDecimal.Text, TriState.UseDefault, TriState.False, TriState.False), codigo, seccion)
                iTotalNodos += 1
            End If
            oNodo.ImageIndex = 1
            oNodo.Expand()
            codigoP = dts.Rows(i).Item(7).ToString.Trim
            ' Only rows with Ident 4, column 10 equal to 2, or column 8 equal to 1 are searched
            ' for children; other rows stay leaves even if some row names them as Padre. Each
            ' search costs one more query, and Or evaluates all three tests.
            If dts.Rows(i).Item(9).ToString.Trim = "4" Or dts.Rows(i).Item(10).ToString.Trim = "2" Or dts.Rows(i).Item(8).ToString.Trim = "1" Then
                recursiveHijo(codigoP, oNodo)
            End If
        Next
    End Sub

End Class
