' Builds the levels of the bill-of-materials tree below each root node that estructura adds, and
' handles closing the form and confirming a chosen structure. recursiveHijo adds one child node
' per component row of a structure code. For sub-assemblies (comp_mt 1, 2 or 4) it recurses with
' the multiplied quantity; for the other components it fills the required quantity, stock and
' buildable-ratio columns that llenarGrid later scans. It shares iRen, iRenPadre, dCostoComp,
' iIdMolde and the warehouse filter sFiltroExist with the other files, so the form's Load must
' have run before a tree is built.
Imports System.Data.SqlClient
Imports AdvancedDataGridView
Partial Public Class FrmIng24
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' codigoP is the structure code whose children are listed, and dCanPadre is the quantity
    ''' accumulated from the root down, which is 1 at the top level. nodoP receives the new nodes.
    ''' </summary>
    Private Sub recursiveHijo(ByRef codigoP As String, ByRef padreHijo As String, ByRef dCanPadre As Double, ByRef nodoP As TreeGridNode)
        Dim dtsRecursiva As DataTable
        Dim clave, codigoPR, nombreProd, unidad, ImageIndex, clavesTot As String
        Dim nodoR As TreeGridNode = New TreeGridNode()
        Dim fuente As New System.Drawing.Font(tgvListaMat.DefaultCellStyle.Font, FontStyle.Bold)
        Dim daCantidad, daCanPadre, daCanPadre2, mCostoCompuesto As Double

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Rows with comp_mt '7' are left out. Ordering by comp_mt descending sets the order in
            ' which siblings appear under nodoP.
            dtsRecursiva = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, '' as ccodigoprod, '' as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.n_optimo as n_optimo, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" & codigoP & "' and comp_mt<>'7' order by EP.comp_mt desc", 0).Tables(0)
        Else
            dtsRecursiva = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, '' as ccodigoprod, '' as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.n_optimo as n_optimo, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" & codigoP & "' and comp_mt<>'7' order by EP.comp_mt desc", 1).Tables(0)
        End If


        For ii As Integer = 0 To (dtsRecursiva.Rows.Count - 1)
            ' The process key comes from the component's own optimal root structure, not from this
            ' child row. A "NULL" result becomes a blank so the later Trim and the cell still get
            ' text.
            clave = ICLSDevuelveDts.DevuelveValor("procesos.clave", "ESTRUC_PRODUCTO INNER JOIN procesos ON estruc_producto.proceso=procesos.clave", "WHERE idprodu01=" & dtsRecursiva(ii).Item("cidproducto") & " AND padre='0' and n_optimo=1", "S").Trim
            If clave = "NULL" Then
                clave = " "
            End If
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                codigoPR = ICLSDevuelveDts.DevuelveValor("Ccodigop01", "MGW10005", "WHERE CIDPRODU01=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                nombreProd = ICLSDevuelveDts.DevuelveValor("Cnombrep01", "MGW10005", "WHERE CIDPRODU01=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                unidad = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & dtsRecursiva(ii).Item("cidproducto"), "S")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                codigoPR = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                nombreProd = ICLSDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                unidad = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & dtsRecursiva(ii).Item("cidproducto"), "S")
            Else
                codigoPR = ICLSDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductID=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                nombreProd = ICLSDevuelveDts.DevuelveValor("ProductName", "orgProduct", "WHERE ProductID=" & dtsRecursiva(ii).Item("cidproducto"), "S").Trim
                unidad = ICLSDevuelveDts.DevuelveValor("ItemValue", "orgProduct INNER JOIN engRefCombo ON orgProduct.Unit=engRefCombo.ItemValue", "WHERE ProductID=" & dtsRecursiva(ii).Item("cidproducto"), "S")
            End If

            ' A product with a conversion factor shows both units, base and structure, for example
            ' "kg/pz".
            If ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim, "I") <> 0 Then
                Dim UMFAC As String = ""
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    UMFAC = ICLSDevuelveDts.DevuelveValor("um.CABREVIA01", "mgw10026 um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & dtsRecursiva(ii).Item("cidproducto").ToString.Trim, "S")
                Else
                    UMFAC = ICLSDevuelveDts.DevuelveValor("um.CABREVIATURA", "admUnidadesMedidaPeso um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & dtsRecursiva(ii).Item("cidproducto").ToString.Trim, "S")
                End If

                unidad = Trim(unidad) & "/" & Trim(UMFAC)
            End If
            daCantidad = 0


            Dim dFactorConv As Double
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' A factor is applied only when the structure row's unit differs from the
                ' product's base unit. Otherwise dFactorConv is 0 and the raw quantity is kept.
                If ICLSDevuelveDts.DevuelveValor("IIF ((unidad<>CIDUNIDA01),1,0)", "estruc_producto EP inner join MGW10005 M05 on EP.idprodu01=M05.CIDPRODU01", "where idprodu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim & " and padre='" & codigoP & "'", "I") = 1 Then
                    dFactorConv = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim, "I")
                Else
                    dFactorConv = 0
                End If
            Else
                If ICLSDevuelveDts.DevuelveValor("case when (unidad<>CIDUNIDADBASE) then 1 else 0 end", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO", "where idprodu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim & " and padre='" & codigoP & "'", "I") Then
                    dFactorConv = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", " where cidprodu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim, "I")
                Else
                    dFactorConv = 0
                End If
            End If

            ' For example, cantidad 2 with FactConv 3 gives daCantidad 6. Without a factor it
            ' stays 2.
            If dFactorConv > 0 Then
                daCantidad = dFactorConv * dtsRecursiva(ii).Item("cantidad")
            Else
                daCantidad = dtsRecursiva(ii).Item("cantidad")
            End If

            Dim Fecha As Date = Now
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Stock on hand is the sum of movements up to today: unit type 1 adds cUnidades,
                ' type 2 subtracts them, and any other type counts as 0. Only warehouses in
                ' sFiltroExist are counted, and the sum is rounded to iDecimalesUnidades.
                daCanPadre2 = FormatNumber(ICLSDevuelveDts.DevuelveValor("sum(IIF(cAfectae01=1,cUnidades,IIF(cAfectae01=2,0-cUnidades,0)))", "mgw10010", "where cIdProdu01=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim & " And (CAFECTAD02 = 1) and cfecha<={^" & Fecha.ToString("yyyy/MM/dd") & "} and " & sFiltroExist, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
            Else
                daCanPadre2 = FormatNumber(ICLSDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos", "where cIdProducto=" & dtsRecursiva(ii).Item("cidproducto").ToString.Trim & " And (cAfectadoInventario = 1) and cfecha<='" & Fecha.ToString("yyyyMMdd") & "' and " & sFiltroExist, "I"), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
            End If

            ' Sub-assembly rows (comp_mt 4, 2 or 1) are shown bold and highlighted with their own
            ' per-unit quantity and no stock cells. Their requirement is carried into the
            ' recursion instead.
            If dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "4" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "2" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "1" Then
                Dim nodo As TreeGridNode = nodoP.Nodes.Add(codigoPR, nombreProd, clave.Trim, unidad, FormatNumber(daCantidad, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False), "", "", codigoP, dtsRecursiva(ii).Item("cidproducto").ToString.Trim, dtsRecursiva(ii).Item("comp_mt").ToString.Trim)
                nodoR = nodo
                nodoR.DefaultCellStyle.BackColor = Color.LightSteelBlue
                nodoR.DefaultCellStyle.ForeColor = Color.Blue
                nodoR.DefaultCellStyle.Font = fuente
            Else
                ' Columns are code, name, process, unit, required quantity, stock, buildable
                ' units, parent code, product ID and comp_mt. Required is daCantidad times
                ' dCanPadre. For example, stock 10 with quantity 2 under a parent factor of 3
                ' gives required 6 and 10 / 6 = 1.67 in column 6, which llenarGrid uses as the
                ' limiting count.
                Dim nodo As TreeGridNode = nodoP.Nodes.Add(codigoPR, nombreProd, clave.Trim, unidad, FormatNumber(daCantidad * dCanPadre, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False), FormatNumber(daCanPadre2, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False), FormatNumber(daCanPadre2 / (daCantidad * dCanPadre), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False), codigoP, dtsRecursiva(ii).Item("cidproducto").ToString.Trim, dtsRecursiva(ii).Item("comp_mt").ToString.Trim)
                nodoR = nodo

            End If

            If dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "4" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "2" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "1" Then
            Else
                mCostoCompuesto = mCostoCompuesto + daCantidad * daCanPadre
            End If
            ' comp_mt text doubles as the image index, and an empty value uses image 12.
            ' Non-numeric text would throw here, and nothing in this method catches it.
            ImageIndex = dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim
            If ImageIndex = "" Then
                nodoR.ImageIndex = 12
            Else
                nodoR.ImageIndex = ImageIndex
            End If
            ' iRen counts every row added, so it stays equal to the index of the last row in the
            ' tree.
            iRen = iRen + 1
            If dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "4" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "2" Or dtsRecursiva.Rows(ii).Item("comp_mt").ToString.Trim = "1" Then
                ' The sub-assembly's children belong to its own optimal root structure, so that
                ' structure's code becomes the next codigoP.
                clavesTot = ICLSDevuelveDts.DevuelveValor("codigo", "ESTRUC_PRODUCTO", "WHERE Idprodu01=" & Trim(dtsRecursiva.Rows(ii).Item("cidproducto")) & " and N_Optimo=1  and padre='0'", "S").Trim
                nodoR.Expand()
                iRenPadre = iRen - 1
                ' Quantities cascade down the levels. If a sub-assembly needs 2 per parent at
                ' factor 3, each of its components is multiplied by 6.
                Dim dCanHijo As Double = dCanPadre * daCantidad
                recursiveHijo(clavesTot, dtsRecursiva.Rows(ii).Item("ccodigoprod").ToString.Trim, dCanHijo, nodoR)
                ' The amount collected at this level is added to the form-wide dCostoComp after
                ' the sub-tree returns. It is then reset so it is not counted again for the next
                ' sub-assembly.
                dCostoComp = dCostoComp + mCostoCompuesto
                mCostoCompuesto = 0
            End If
        Next

    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub FrmIng24_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposing is skipped when the form is already being disposed, so Dispose is not entered
        ' twice from this handler.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Confirms the structure choice from the panel opened by ConProducto. The menu and tree are
    ''' enabled again before the grid is rebuilt for the chosen mould.
    ''' </summary>
    Private Sub btnAceptarEstru_Click(sender As Object, e As EventArgs) Handles btnAceptarEstru.Click
        pnlEstructura.Visible = True
        pnlBuscaProd.Enabled = False
        pnlMenu.Enabled = True
        tgvListaMat.Enabled = True


        ' The chosen row is the first one whose cell 9 reads "SI". Its cell 6 holds the mould ID
        ' added by llenaGridEstructura.
        Dim filaElegida As DataGridViewRow = dgvEstructura.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) Convert.ToString(r.Cells(9).Value) = "SI")
        If filaElegida IsNot Nothing Then
            iIdMolde = filaElegida.Cells(6).Value
        Else
            ' With no row chosen, the optimal root's mould is used. Empty or non-numeric product
            ' IDs make Long.Parse throw, and this handler has no Catch.
            Dim lIdProd As Long = Long.Parse(txtIdProd.Text.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
            iIdMolde = ICLSDevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & lIdProd.ToString(Globalization.CultureInfo.InvariantCulture) & " and N_optimo=1 AND padre='0'", "I ")
        End If

        ' llenarGrid rebuilds the tree through cargarExplosion using the new iIdMolde, then
        ' recomputes the units that can be built.
        Call llenarGrid()
    End Sub

End Class
