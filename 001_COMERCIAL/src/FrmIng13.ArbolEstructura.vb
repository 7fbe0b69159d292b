' Builds the material tree for a product: it reads the product's top-level structure rows, adds
' each one to the tgvListaMat tree and to the resultado table, and then hands each node to
' recursiveHijo to fill in its children. The query set is chosen by OdbConnection.sTipoSistema,
' and each branch reads product code, name and unit from different tables. Quantities are scaled
' by a unit-conversion factor and by the amount in txtCantidad. The method also leaves form-level
' state behind (iRen, sCodPadre, sProcesoMerma) for other code of the form to read.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports CONSTRUCCION.Conexion
Imports CONSTRUCCION.MtoConfiguracionComponentes
Imports Newtonsoft.Json
Imports VELRILOR.FrmHerramientasLiberadas
Imports CONSTRUCCION.FrmLiberaHerramientas
Imports System.ServiceModel.Configuration

Partial Public Class FrmIng13
    Inherits Form

    ''' <summary>
    ''' Loads the root rows (Padre='0', N_optimo=1) of the structure for idProdu and turns each into
    ''' a bold, expanded root node before its children are added recursively. idProdu is ByRef, but
    ''' this method only reads it.
    ''' </summary>
    Private Sub estructura(ByRef idProdu As Integer)
        Try
            Dim row As New AdvancedDataGridView.TreeGridNode
            Dim DtsEstruct As DataTable
            Dim sCodigo, sCodProduc, sNomProduc, sUnidad As String


            ' One bold font is built once from the grid's default style and reused for every root
            ' node.
            Dim fuente_negrita As Font = New Font(tgvListaMat.DefaultCellStyle.Font, FontStyle.Bold)
            ' The back end is chosen by sTipoSistema. Only the AdminPAQ and LORLEREL I COMERCIAL
            ' queries also filter by iIdMolde.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                DtsEstruct = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, M5.Ccodigop01 as ccodigoprod, M5.Cnombrep01 as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN Mgw10005 as M5 ON EP.idprodu01=M5.Cidprodu01", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1 and id_molde=" & iIdMolde).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                DtsEstruct = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, M5.CCODIGOPRODUCTO as ccodigoprod, M5.CNOMBREPRODUCTO as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1 and id_molde=" & iIdMolde).Tables(0)
            Else
                ' In this fallback branch product data comes from orgProduct, and no id_molde
                ' filter is applied, so rows for all molds are returned.
                DtsEstruct = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, M5.ProductKey as ccodigoprod, M5.ProductName as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN orgProduct as M5 ON EP.idprodu01=M5.ProductID", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1").Tables(0)
            End If

            ' The grid is emptied and iRen is reset before filling, so iRen ends as the number of
            ' root nodes added in this call. Rows are appended to resultado without clearing it
            ' here.
            tgvListaMat.Rows.Clear()
            iRen = 0
            If DtsEstruct.Rows.Count > 0 Then
                ' sCodigo comes from the first root row only and is passed unchanged to
                ' recursiveHijo for every root row.
                sCodigo = Trim(DtsEstruct.Rows(0)("codigo"))


                For i = 0 To DtsEstruct.Rows.Count - 1
                    Dim unidad As Double, costo As Double
                    Dim UniFactor As Double
                    Dim sImagen As String
                    Dim iImagen As Integer

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' For rows whose process name is PROD-1 or PROD-2, cidproducto is used as
                        ' an idgtoext key into tblgextras rather than as a product id. Code, name
                        ' and unit are read from there instead of from the product table.
                        If DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-1" Or DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-2" Then
                            Dim codGtoExt As String

                            Dim nombreGtoExt As String
                            Dim uniGtoExt As String
                            codGtoExt = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            nombreGtoExt = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            uniGtoExt = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "tblgextras INNER JOIN mgw10026 ON tblgextras.iunigtoext=mgw10026.cidunidad", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            sCodProduc = codGtoExt
                            sNomProduc = nombreGtoExt
                            sUnidad = uniGtoExt
                        Else
                            sCodProduc = ICLSDevuelveDts.DevuelveValor("Ccodigop01", "MGW10005", "WHERE CIDPRODU01=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            sNomProduc = ICLSDevuelveDts.DevuelveValor("Cnombrep01", "MGW10005", "WHERE CIDPRODU01=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            sUnidad = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & DtsEstruct(i)("cidproducto"), "S")
                        End If
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        If DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-1" Or DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-2" Then
                            Dim codGtoExt As String
                            Dim nombreGtoExt As String
                            Dim uniGtoExt As String
                            codGtoExt = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            nombreGtoExt = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            uniGtoExt = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "tblgextras INNER JOIN admUnidadesMedidaPeso ON tblgextras.iunigtoext=admUnidadesMedidaPeso.cidunidad", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            sCodProduc = codGtoExt
                            sNomProduc = nombreGtoExt
                            sUnidad = uniGtoExt
                        Else
                            sCodProduc = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            sNomProduc = ICLSDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            sUnidad = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & DtsEstruct(i)("cidproducto"), "S")
                        End If
                    Else
                        If DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-1" Or DtsEstruct(i)("nombreproc").ToString.Trim = "PROD-2" Then
                            Dim codGtoExt As String
                            Dim nombreGtoExt As String
                            Dim uniGtoExt As String
                            codGtoExt = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            nombreGtoExt = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            uniGtoExt = ICLSDevuelveDts.DevuelveValor("ItemValue", "tblgextras INNER JOIN engRefCombo ON tblgextras.iunigtoext=engRefCombo.ComboID", "WHERE idgtoext=" & DtsEstruct(i)("cidproducto"), "S")
                            sCodProduc = codGtoExt
                            sNomProduc = nombreGtoExt
                            sUnidad = uniGtoExt
                        Else
                            sCodProduc = ICLSDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductID=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            sNomProduc = ICLSDevuelveDts.DevuelveValor("ProductName", "orgProduct", "WHERE ProductID=" & DtsEstruct(i)("cidproducto"), "S").Trim
                            ' Here the unit is the ItemValue from engRefCombo, matched on the
                            ' product's Unit field.
                            sUnidad = ICLSDevuelveDts.DevuelveValor("ItemValue", "orgProduct INNER JOIN engRefCombo ON orgProduct.Unit=engRefCombo.ItemValue", "WHERE ProductID=" & DtsEstruct(i)("cidproducto"), "S")
                        End If
                    End If

                    ' A nonzero FactConv in unidad_conversion makes the unit label compound. It
                    ' becomes the base abbreviation, a slash, then the conversion unit's
                    ' abbreviation, e.g. "KG" and "PZA" give "KG/PZA".
                    If ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & DtsEstruct(i)("cidproducto").ToString.Trim, "I") <> 0 Then
                        Dim um As String = ""
                        ' Only the first back-end value reads mgw10026. Both other back ends take
                        ' the else branch and read admUnidadesMedidaPeso.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            um = ICLSDevuelveDts.DevuelveValor("um.CABREVIA01", "mgw10026 um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & DtsEstruct(i)("cidproducto").ToString.Trim, "S")
                        Else
                            um = ICLSDevuelveDts.DevuelveValor("um.CABREVIATURA", "admUnidadesMedidaPeso um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & DtsEstruct(i)("cidproducto").ToString.Trim, "S")
                        End If
                        sUnidad = Trim(sUnidad) & "/" & Trim(um)
                    End If
                    unidad = 0
                    costo = 0

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The factor is used only when the structure row's unidad differs from the
                        ' product's own unit. The database evaluates the IIF and returns 1 or 0.
                        If ICLSDevuelveDts.DevuelveValor("IIF ((unidad<>CIDUNIDA01),1,0)", "estruc_producto EP inner join MGW10005 M05 on EP.idprodu01=M05.CIDPRODU01", "where idprodu01=" & DtsEstruct(i)("cidproducto").ToString.Trim & " and padre='0'", "I") = 1 Then
                            'existe conversión
                            UniFactor = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & DtsEstruct(i)("cidproducto").ToString.Trim, "I")
                        Else
                            UniFactor = 0
                        End If
                    Else
                        ' For every other back end, the same decision is made inside a SQL CASE.
                        ' It returns FactConv when the units differ and 0 when they match.
                        UniFactor = ICLSDevuelveDts.DevuelveValor("case when (unidad<>CIDUNIDADBASE) then (select FactConv from unidad_conversion where cidprodu01=EP.idprodu01) else 0 end", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO", "where idprodu01=" & DtsEstruct(i)("cidproducto").ToString.Trim & " and padre='0'", "I")
                    End If

                    ' Both branches get costo the same way and differ only in unidad, which is
                    ' either the factor or 1. With UniFactor 12 and txtCantidad "5", unidad
                    ' becomes 60; with no factor it becomes 5.
                    If UniFactor <> 0 Then
                        unidad = 1 * UniFactor
                        costo = dCostoProd(DtsEstruct(i)("cidproducto").ToString.Trim)
                    Else
                        unidad = 1
                        costo = dCostoProd(DtsEstruct(i)("cidproducto").ToString.Trim)
                    End If
                    ' txtCantidad.Text is converted implicitly. Text that is not numeric throws,
                    ' and the Catch ends the loop with the remaining rows unprocessed.
                    unidad = unidad * txtCantidad.Text
                    ' sCodPadre and sProcesoMerma are overwritten on each pass, so after the loop
                    ' they hold the values of the last root row.
                    sCodPadre = DtsEstruct(i)("ccodigoprod").ToString.Trim


                    ' Each root adds a resultado row holding process, parent code, code, name,
                    ' unit, quantity, padre, unit cost, total cost and codigo. The total is unidad
                    ' times costo, e.g. 60 × 2.5 = 150, and every number is formatted to
                    ' OdbConnection.iDecimalesUnidades decimals.
                    resultado.Rows.Add(DtsEstruct(i)("proceso").ToString.Trim, DtsEstruct(i)("ccodigoprod").ToString.Trim, sCodProduc, sNomProduc, sUnidad, FormatNumber(unidad, OdbConnection.iDecimalesUnidades, True, False, True), DtsEstruct(i)("padre").ToString.Trim, FormatNumber(costo, OdbConnection.iDecimalesUnidades, vbFalse, vbFalse, vbFalse), FormatNumber(unidad * costo, OdbConnection.iDecimalesUnidades, True, False, TriState.UseDefault), DtsEstruct(i)("codigo").ToString.Trim)
                    ' The node's cells take the code, name, process, unit and formatted quantity,
                    ' then the fixed values False and 0, mig.maxDec, and finally the product id,
                    ' comp_mt, process and codigo. The returned node is kept in row for styling
                    ' and for the child calls.
                    row = tgvListaMat.Nodes.Add(sCodProduc, sNomProduc, DtsEstruct(i)("proceso").ToString.Trim, sUnidad,
                                                                FormatNumber(unidad, OdbConnection.iDecimalesUnidades, True, False, True),
                                                                False, 0, mig.maxDec, DtsEstruct(i)("cidproducto").ToString.Trim, DtsEstruct(i)("comp_mt").ToString.Trim, DtsEstruct(i)("proceso").ToString.Trim, DtsEstruct(i)("codigo").ToString.Trim)
                    sProcesoMerma = DtsEstruct(i)("proceso").ToString.Trim
                    iRen = iRen + 1

                    row.DefaultCellStyle.BackColor = Color.LightSteelBlue
                    row.DefaultCellStyle.ForeColor = Color.Blue
                    row.DefaultCellStyle.Font = fuente_negrita
                    ' The image index is read from a fourteenth column only when the result has
                    ' more than 13 columns; otherwise it defaults to 12. A non-empty value that is
                    ' not numeric would fail its conversion to Integer.
                    If DtsEstruct.Columns.Count > 13 Then
                        sImagen = DtsEstruct.Rows(i)(13).ToString.Trim
                    Else
                        sImagen = ""
                    End If
                    If sImagen = "" Then
                        iImagen = 12
                    Else
                        iImagen = sImagen
                    End If
                    row.ImageIndex = iImagen

                    ' The node is expanded before recursiveHijo runs, so children added under it
                    ' show without user action.
                    row.Expand()

                    ' When configuration entry 42 equals 2 and sustitucionmulti has a nonzero
                    ' Max(idprodp) for this product, productoDummy gets the node and the id by
                    ' reference. Any id it returns is written back into DtsEstruct. The remaining
                    ' code in this pass reads ccodigoprod, not cidproducto.
                    If ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident=42", "I") = 2 Then
                        If ICLSDevuelveDts.DevuelveValor("Max(idprodp)", "sustitucionmulti", "where idprodp=" & DtsEstruct(i)("cidproducto").ToString.Trim, "I") <> 0 Then
                            Dim idProdDummy As Integer = DtsEstruct(i)("cidproducto")
                            productoDummy(row, idProdDummy, sCodProduc, 0)
                            DtsEstruct(i)("cidproducto") = idProdDummy
                        End If
                    End If

                    ' Children are built from the shared sCodigo, this row's product code, the raw
                    ' quantity text and this node as parent.
                    recursiveHijo(sCodigo, DtsEstruct.Rows(i)("ccodigoprod").ToString.Trim, txtCantidad.Text, row)
                Next

            Else
                ' With no root rows, the grid has already been cleared and only this warning is
                ' shown.
                MsgBox("El producto no cuenta con estructura", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' Any exception shows just its message. Nodes and resultado rows added before the
            ' failure stay in place.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
