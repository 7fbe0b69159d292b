' Builds one level of a product's bill-of-materials tree and recurses into deeper levels. For a
' parent structure code it reads the ESTRUC_PRODUCTO rows beneath it, then resolves each
' component's code, name and unit from the catalog of the active backend (sTipoSistema). It works
' out the quantity and unit cost, appends a row to the shared resultado table and adds a child
' node under the given tree node. Sub-assemblies (comp_mt 1, 2 or 4) recurse with their own
' quantity as multiplier. The shared counters iRen and iRenPadre, the total dCostoComp and
' sProcesoMerma are updated as rows are added, so calls must run in tree order.
Imports AdvancedDataGridView

Partial Public Class FrmIng13
    Inherits Form
#Region "Variables a usar en toda la forma"
    ''' <summary>
    ''' Expands the components whose padre is codigoP into child nodes of nodoP and into rows of
    ''' resultado. It calls itself for every sub-assembly (comp_mt 1, 2 or 4), so the tree depth
    ''' follows the structure depth. Returns the cost of the components of the level it expands.
    ''' </summary>
    Private Function recursiveHijo(ByRef codigoP As String, ByRef padreHijo As String, ByRef dCanPadre As Double, ByRef nodoP As TreeGridNode) As Double
        Dim ds As DataTable
        Dim cnomgto As String
        Dim cnomproducto As String
        Dim unidad As String
        Dim nodo As New TreeGridNode
        Dim fuenteDR As Font
        ' Single quotes are doubled so the code can sit inside the quoted SQL literals built
        ' below.
        Dim sCodigoP As String = Replace(codigoP, "'", "''")

        ' Regular-weight copy of the grid font, applied later only to sub-assembly nodes.
        fuenteDR = New Font(tgvListaMat.DefaultCellStyle.Font, FontStyle.Regular)
        Dim dCostoCompHijo As Double
        Dim dCostoCompNodo As Double = 0
        Dim dCostoCompSumado As Double = 0
        Dim codigo As String

        ' Both branches issue the same query; rows come back ordered by comp_mt descending.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            ds = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, '' as ccodigoprod, '' as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.n_optimo as n_optimo, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" & sCodigoP & "' order by EP.comp_mt desc", 0).Tables(0)
        Else

            ds = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, '' as ccodigoprod, '' as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.n_optimo as n_optimo, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP", "WHERE EP.padre='" & sCodigoP & "' order by EP.comp_mt desc", 0).Tables(0)
        End If
        Dim iCan As Integer
        Dim iRowCant As Integer
        ' With no child rows this is -1, the loop never runs and the function returns 0.
        iRowCant = ds.Rows.Count - 1

        For iCan = 0 To iRowCant
            Dim cnombre As String

            ' Looks up the process key of the component's own top-level optimal structure (padre
            ' '0', n_optimo 1); "NULL" comes back when there is none.
            cnombre = ICLSDevuelveDts.DevuelveValor("procesos.clave",
                                             "ESTRUC_PRODUCTO INNER JOIN procesos ON estruc_producto.proceso=procesos.clave",
                                             "WHERE idprodu01=" & ds(iCan).Item("cidproducto") & " AND padre='0' and n_optimo=1", "S").Trim

            ' Only comp_mt below 3 keeps a process name, and it also becomes the shared
            ' sProcesoMerma. Later rows with comp_mt 3 or more clear cnombre but still carry the
            ' last stored sProcesoMerma into their nodes.
            If ds.Rows(iCan).Item("comp_mt") < 3 Then
                If cnombre = "NULL" Then cnombre = "" Else sProcesoMerma = cnombre
            Else
                cnombre = ""
            End If

            'nombres
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' PROD-1 and PROD-2 rows are resolved from tblgextras by idgtoext instead of from
                ' the product catalog; the same split repeats for each backend.
                If ds(iCan).Item("nombreproc").ToString.Trim = "PROD-1" Or ds(iCan).Item("nombreproc").ToString.Trim = "PROD-2" Then
                    cnomgto = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    unidad = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "tblgextras INNER JOIN mgw10026 ON tblgextras.iunigtoext=mgw10026.cidunidad", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                Else
                    cnomgto = ICLSDevuelveDts.DevuelveValor("Ccodigop01", "MGW10005", "WHERE CIDPRODU01=" & ds(iCan).Item("cidproducto"), "S").Trim
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("Cnombrep01", "MGW10005", "WHERE CIDPRODU01=" & ds(iCan).Item("cidproducto"), "S").Trim
                    unidad = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & ds(iCan).Item("cidproducto"), "S")
                End If
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                If ds(iCan).Item("nombreproc").ToString.Trim = "PROD-1" Or ds(iCan).Item("nombreproc").ToString.Trim = "PROD-2" Then
                    cnomgto = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    unidad = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "tblgextras INNER JOIN admUnidadesMedidaPeso ON tblgextras.iunigtoext=admUnidadesMedidaPeso.cidunidad", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                Else
                    cnomgto = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & ds(iCan).Item("cidproducto"), "S").Trim
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & ds(iCan).Item("cidproducto"), "S").Trim
                    unidad = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & ds(iCan).Item("cidproducto"), "S")
                End If
            Else
                If ds(iCan).Item("nombreproc").ToString.Trim = "PROD-1" Or ds(iCan).Item("nombreproc").ToString.Trim = "PROD-2" Then
                    cnomgto = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                    unidad = ICLSDevuelveDts.DevuelveValor("ItemValue", "tblgextras INNER JOIN engRefCombo ON tblgextras.iunigtoext=engRefCombo.ComboID", "WHERE idgtoext=" & ds(iCan).Item("cidproducto"), "S")
                Else
                    cnomgto = ICLSDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductID=" & ds(iCan).Item("cidproducto"), "S").Trim
                    cnomproducto = ICLSDevuelveDts.DevuelveValor("ProductName", "orgProduct", "WHERE ProductID=" & ds(iCan).Item("cidproducto"), "S").Trim
                    unidad = ICLSDevuelveDts.DevuelveValor("ItemValue", "orgProduct INNER JOIN engRefCombo ON orgProduct.Unit=engRefCombo.ItemValue", "WHERE ProductID=" & ds(iCan).Item("cidproducto"), "S")
                End If
            End If

            'verificar unidades de conversión
            If ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & ds(iCan).Item("cidproducto").ToString.Trim, "I") <> 0 Then
                Dim unidades As String = ""

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    unidades = ICLSDevuelveDts.DevuelveValor("um.CABREVIA01", "mgw10026 um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & ds(iCan).Item("cidproducto").ToString.Trim, "S")
                Else
                    unidades = ICLSDevuelveDts.DevuelveValor("um.CABREVIATURA", "admUnidadesMedidaPeso um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & ds(iCan).Item("cidproducto").ToString.Trim, "S")
                End If

                unidad = Trim(unidad) & "/" & Trim(unidades)
            End If

            Dim iCan1 As Double = 0
            Dim dCanGto As Double
            'verificar presentaciones
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' A nonzero dCanGto means the structure stores this component in a unit other than
                ' the product's base unit; it then holds the FactConv factor, otherwise 0.
                If ICLSDevuelveDts.DevuelveValor("IIF ((unidad<>CIDUNIDA01),1,0)", "estruc_producto EP inner join MGW10005 M05 on EP.idprodu01=M05.CIDPRODU01", "where idprodu01=" & ds(iCan).Item("cidproducto").ToString.Trim & " and padre='" & sCodigoP & "'", "I") = 1 Then
                    dCanGto = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & ds(iCan).Item("cidproducto").ToString.Trim, "I")
                Else
                    dCanGto = 0
                End If
            Else
                dCanGto = ICLSDevuelveDts.DevuelveValor("case when (unidad<>CIDUNIDADBASE) then (select FactConv from unidad_conversion where cidprodu01=EP.idprodu01) else 0 end", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO", "where idprodu01=" & ds(iCan).Item("cidproducto").ToString.Trim & " and padre='" & sCodigoP & "'", "I")
            End If

            'dCanGto<>0 => presentaciones
            Dim iCodProcd As String
            ' With a factor the unit cost is scaled: dCostoProd 10 and factor 12 give 120. The
            ' quantity is taken the same way in both branches.
            If dCanGto <> 0 Then
                iCan1 = ds(iCan).Item("cantidad")
                iCodProcd = ds(iCan).Item("cidproducto").ToString.Trim
                dCostoCompHijo = dCostoProd(iCodProcd) * dCanGto
            Else
                iCan1 = ds(iCan).Item("cantidad")
                iCodProcd = ds(iCan).Item("cidproducto").ToString.Trim
                dCostoCompHijo = dCostoProd(iCodProcd)
            End If

            ' Sub-assemblies carry no cost of their own here; their cost is the subtotal returned
            ' by the recursive call further down.
            If ds.Rows(iCan).Item("comp_mt").ToString.Trim = "4" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "2" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "1" Then
                dCostoCompHijo = 0
            End If

            'obtener código del producto
            Dim cCodigo As String
            ' cCodigo is the product code of the assembly whose top-level structure has codigo =
            ' codigoP, so it is the same for every row of this level.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                cCodigo = ICLSDevuelveDts.DevuelveValor("M5.CCODIGOP01",
                                                        "ESTRUC_PRODUCTO as EP INNER JOIN MGW10005 as M5 ON EP.idprodu01=M5.CIDPRODU01",
                                                        "where EP.codigo = '" & sCodigoP & "' and EP.padre = '0' and EP.n_optimo = 1", "S").Trim
            Else
                cCodigo = ICLSDevuelveDts.DevuelveValor("M5.CCODIGOPRODUCTO",
                                                        "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO",
                                                        "where EP.codigo = '" & sCodigoP & "' and EP.padre = '0' and EP.n_optimo = 1", "S").Trim
            End If

            ' COM-2 and PROD-2 rows take quantity 1 and their own codigo, and skip the
            ' parent-quantity scaling below.
            If ds(iCan).Item("nombreproc").ToString.Trim = "COM-2" Or ds(iCan).Item("nombreproc").ToString.Trim = "PROD-2" Then
                iCan1 = 1
                codigo = ds(iCan)("codigo").ToString.Trim
                GoTo recol
            End If

            ' For sub-assemblies the multiplier is read back from resultado, not from dCanPadre.
            ' The loop scans for rows whose codigo (column 9) equals this row's padre and whose
            ' process column is filled. The scan runs backward without exiting, so the earliest
            ' matching row's quantity (column 5) is the one kept.
            If ds.Rows(iCan).Item("comp_mt").ToString.Trim = "4" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "2" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "1" Then
                Dim rowDemas As Integer
                Dim xIdPadre As String
                Dim xIdHijo As String
                Dim dCanPadre1 As Double
                rowDemas = resultado.Rows.Count
                xIdPadre = ds(iCan).Item("padre").ToString.Trim
                ' codigo becomes the sub-assembly's own top-level structure code, which later rows
                ' look up in column 9.
                codigo = ICLSDevuelveDts.DevuelveValor("codigo", "ESTRUC_PRODUCTO", "WHERE Idprodu01=" & Trim(ds.Rows(iCan)("cidproducto")) & " and N_Optimo=1  and padre='0'", "S").Trim
                For rowDemas = rowDemas - 1 To 0 Step -1
                    xIdHijo = resultado(rowDemas)(9).ToString.Trim
                    If xIdPadre = xIdHijo And resultado(rowDemas)(0).ToString.Trim <> "" Then
                        dCanPadre1 = resultado(rowDemas)(5)
                    End If
                Next
                iCan1 = iCan1 * dCanPadre1
            Else
                ' Ordinary components scale by the caller's quantity: 2 per unit under a parent
                ' quantity of 3 gives 6.
                iCan1 = iCan1 * dCanPadre
                codigo = ds(iCan)("codigo").ToString.Trim
            End If
recol:
            ' Column order matters: 0 process, 1 assembly code, 2 component code, 3 name, 4 unit,
            ' 5 quantity, 6 padre, 7 unit cost, 8 line total, 9 codigo. The backward scan above
            ' reads columns 0, 5 and 9.
            resultado.Rows.Add(cnombre, cCodigo, cnomgto, cnomproducto, unidad, FormatNumber(iCan1, OdbConnection.iDecimalesUnidades), ds(iCan).Item("padre").ToString.Trim, FormatNumber(dCostoCompHijo, OdbConnection.iDecimalesUnidades), FormatNumber(iCan1 * dCostoCompHijo, OdbConnection.iDecimalesUnidades), codigo)

            ' The node gets display columns followed by data for later handlers: parent code,
            ' product id, comp_mt, sProcesoMerma and codigo.
            nodo = nodoP.Nodes.Add(cnomgto, cnomproducto, cnombre.Trim, unidad, FormatNumber(iCan1, OdbConnection.iDecimalesUnidades), FormatNumber(dCostoCompHijo, OdbConnection.iDecimalesUnidades), FormatNumber(iCan1 * dCostoCompHijo, OdbConnection.iDecimalesUnidades), codigoP, ds(iCan)("cidproducto").ToString.Trim, ds(iCan)("comp_mt").ToString.Trim, sProcesoMerma, codigo)

            'sustituciones
            If ICLSDevuelveDts.DevuelveValor("Max(idprodp)", "sustitucionmulti", "where idprodp=" & ds(iCan).Item("cidproducto").ToString.Trim, "I") <> 0 Then

                'otra sustitucíon
                nodo.Expand()
                ' productoDummy adds the substitution entries under the node. The id held after
                ' the call is written back into the row, and the codigo lookup for sub-assemblies
                ' reads that row.
                Dim rowSust As DataRow
                rowSust = ds.Rows(iCan)
                Dim iCodProcd1 As Integer
                iCodProcd1 = rowSust.Item("cidproducto")
                productoDummy(nodo, iCodProcd1, cnomgto, codigoP)
                rowSust.Item("cidproducto") = iCodProcd1

            End If

            ' Sub-assemblies are only restyled. All other rows add quantity × unit cost to this
            ' level's subtotal, so 6 × 120 adds 720.
            If ds.Rows(iCan).Item("comp_mt").ToString.Trim = "4" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "2" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "1" Then
                nodo.DefaultCellStyle.BackColor = Color.LightSteelBlue
                nodo.DefaultCellStyle.ForeColor = Color.Blue
                nodo.DefaultCellStyle.Font = fuenteDR
            Else
                dCostoCompNodo = dCostoCompNodo + (iCan1 * dCostoCompHijo)
            End If

            Dim icom As String
            Dim iProc As Integer
            Dim icommt As Integer
            ' comp_mt doubles as the node's image index.
            icommt = ds.Rows(iCan).Item("comp_mt").ToString.Trim
            icom = icommt
            If icom = "" Then
                iProc = vbNull
            Else
                iProc = icom
            End If


            nodo.ImageIndex = iProc

            ' iRen counts rows added so far, so iRen - 1 below is the grid row of the node just
            ' added.
            iRen = iRen + 1

            If ds.Rows(iCan).Item("comp_mt").ToString.Trim = "4" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "2" Or ds.Rows(iCan).Item("comp_mt").ToString.Trim = "1" Then
                Dim dCanHijo As Double = iCan1
                codigo = ICLSDevuelveDts.DevuelveValor("codigo", "ESTRUC_PRODUCTO", "WHERE Idprodu01=" & Trim(ds.Rows(iCan)("cidproducto")) & " and N_Optimo=1  and padre='0'", "S").Trim
                ' The node is expanded before recursing so its children are laid out as grid rows
                ' beneath it.
                nodo.Expand()
                iRenPadre = iRen - 1
                Dim ccodP As String
                ccodP = ds.Rows(iCan).Item("ccodigoprod").ToString.Trim
                ' dCanHijo makes every child quantity a multiple of this sub-assembly's quantity.
                ' The returned child subtotal is written into column 5 of the parent's grid row.
                Dim dCostoCompHijos As Double = recursiveHijo(codigo, ccodP, dCanHijo, nodo)
                tgvListaMat.Item(5, iRenPadre).Value = FormatNumber(dCostoCompHijos, OdbConnection.iDecimalesUnidades)
                ' Only the part of this level's subtotal not yet counted goes into the global
                ' total. With subtotal 50 at the first sub-assembly, 50 is added. If it reaches 80
                ' by the next one, only 30 is added.
                dCostoComp = dCostoComp + dCostoCompNodo - dCostoCompSumado
                dCostoCompSumado = dCostoCompNodo
            End If
        Next
        ' Returns the sum of quantity × unit cost over the non-sub-assembly rows of this level
        ' only.
        Return dCostoCompNodo
    End Function

#End Region

End Class
