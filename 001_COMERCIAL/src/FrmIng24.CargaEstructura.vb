' Fills the form's product-structure views for the product shown in its text boxes.
' llenaGridEstructura lists the product's top-level mold and process rows in dgvEstructura.
' cargarExplosion checks that an optimal structure exists for the product id and the form-level
' iIdMolde, and compares its unit with the product's base unit from whichever backend sTipoSistema
' names. When the units differ, it requires a conversion factor before calling estructura.
' estructura rebuilds tgvListaMat with one bold root node per top-level row and passes each node
' to recursiveHijo, using the shared iRen row counter and the sCodPadre code.
Imports System.Data.SqlClient
Partial Public Class FrmIng24
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the molds and processes of the product whose code is in txtCodigoP, keeping only
    ''' structure rows whose padre is '0'.
    ''' </summary>
    Private Sub llenaGridEstructura()
        Dim dtrowsEstructura As DataTable
        ' Single quotes in the typed code are doubled so the text stays one SQL string literal;
        ' the other queries in this class concatenate numeric ids directly.
        dtrowsEstructura = ICLSDevuelveDts.DevuelveDTS("cve_molde,EP.nombre,clave,PR.nombre,MO.id_molde", "estruc_producto EP inner join moldes MO  on EP.id_molde=MO.id_molde" _
                                               & " inner join procesos PR on trim(EP.proceso)=trim(PR.clave) inner join admProductos PO on EP.idprodu01=PO.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & Me.txtCodigoP.Text.Replace("'", "''") & "' and padre='0'").Tables(0)
        ' Each cell array follows the query's column order: mold key, structure name, process key,
        ' process name. Then come the blank image, a False flag cell, and the mold id in the last
        ' column.
        Me.dgvEstructura.Rows.Clear()
        For i As Integer = 0 To dtrowsEstructura.Rows.Count - 1 Step 1
            Me.dgvEstructura.Rows.Add(New Object() {dtrowsEstructura(i).Item(0), dtrowsEstructura(i).Item(1), dtrowsEstructura(i).Item(2), dtrowsEstructura(i).Item(3), My.Resources.nada, False, dtrowsEstructura(i).Item(4)})
        Next

        ' The first returned row gets the tick image, and its third cell is overwritten with the
        ' "Producto Optimo" label.
        Me.dgvEstructura(0, 0).Value = My.Resources.tick
        Me.dgvEstructura(2, 0).Value = "Producto Optimo"
    End Sub

    ''' <summary>
    ''' Runs before the material tree is built. It stops early when no optimal structure exists for
    ''' the product and mold, or when the units differ and no conversion factor is found. Only the
    ''' success path reaches estructura and unlocks the form.
    ''' </summary>
    Private Sub cargarExplosion()
        Try
            Dim sCadUnidad As String
            Dim sCadUnidadMolde As String
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Procesando estructura ....")
            ' A blank or non-numeric id makes CInt throw, and the Catch below shows that message.
            Dim iidProdu01 As Integer = CInt(Me.txtIdProd.Text)
            ' Reads the unit stored on the optimal top-level structure row (PADRE '0', N_OPTIMO 1)
            ' for this product and the currently selected mold.
            sCadUnidad = ICLSDevuelveDts.DevuelveValor("unidad", "estruc_producto", "where idprodu01=" & iidProdu01 & " AND PADRE='0' AND N_OPTIMO=1 and id_molde=" & iIdMolde, "S")

            'VALIDA SI EXISTE LA ESTRUCTURA DEL PRODUCTO COMO OPTIMO
            If sCadUnidad = "" Or sCadUnidad = "NULL" Then
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No existe una estructura optima para este producto...", 16)
                Exit Sub
            End If

            ' Round-tripping through CInt turns the stored unit into integer text, so it can be
            ' concatenated into the conversion queries below.
            sCadUnidad = CInt(sCadUnidad)


            ' Each backend stores the product's base unit in a different table. In the final
            ' branch, the unit id is found by joining the product's Unit text to engRefCombo.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCadUnidadMolde = ICLSDevuelveDts.DevuelveValor("M5.CIDUNIDA01", "MGW10005 M5", " Where cidprodu01=" & iidProdu01, "I")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                sCadUnidadMolde = ICLSDevuelveDts.DevuelveValor("M5.CIDUNIDADBASE", "admProductos M5", " Where CIDPRODUCTO=" & iidProdu01, "I")
            Else
                sCadUnidadMolde = ICLSDevuelveDts.DevuelveValor("er.ComboID", "engRefCombo er inner join orgProduct op on er.ItemValue = op.Unit", " Where  op.ProductID =" & iidProdu01, "I")
            End If

            Dim iFactor As String

            ' No lookup is needed when the structure already uses the product's base unit, for
            ' example unit 3 on both sides.
            If CDbl(sCadUnidad) <> sCadUnidadMolde Then
                Dim sCadenaFactor As String

                Dim sCveUnidadE As String
                Dim sCveUnidadA As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The factor row is matched with the structure's unit as CIDUNIDAD2 and the
                    ' product's base unit as CIDUNIDAD1.
                    sCadenaFactor = ICLSDevuelveDts.DevuelveValor("CFACTORC01", "MGW10027", "WHERE CIDUNIDAD2=" & sCadUnidad & " AND CIDUNIDAD1=" & sCadUnidadMolde, "S")

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    sCadenaFactor = ICLSDevuelveDts.DevuelveValor("CFACTORCONVERSION", "admConversionesUnidad", "WHERE CIDUNIDAD2=" & sCadUnidad & " AND CIDUNIDAD1=" & sCadUnidadMolde, "S")

                Else
                    ' This backend keys conversions by unit text rather than id, so both ComboIDs
                    ' are first translated to their ItemValue under the 'ProductUnits' group.
                    sCveUnidadE = ICLSDevuelveDts.DevuelveValor("ItemValue", "engRefCombo", "WHERE CboGroupName = 'ProductUnits' and ComboID=" & sCadUnidad, "S")

                    sCveUnidadA = ICLSDevuelveDts.DevuelveValor("ItemValue", "engRefCombo", "WHERE CboGroupName = 'ProductUnits' and ComboID=" & sCadUnidadMolde, "S")

                    sCadenaFactor = ICLSDevuelveDts.DevuelveValor("UnitQty2", "orgProductUnitConversion", "WHERE Unit1='" & sCveUnidadE & "' AND Unit2='" & sCveUnidadA & "'", "S")

                End If

                ' A missing factor clears the status message, locks the form's controls and
                ' returns without building the tree.
                If sCadenaFactor = "" Or sCadenaFactor = "NULL" Then
                    MessageBox.Show("La unidad de medida seleccionada en la estructura no corresponde a ninguna relacionada en AdminPaq" & vbCr & vbCr &
                                    "Modifique la unidad de medida de la estructura o genere su factor de conversión en AdminPaq", "Atención",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 24)
                    ICLSLlenaControl.BloqueaControl(Me, True)
                    Exit Sub
                Else
                    iFactor *= sCadenaFactor
                End If
            End If
            If Me.txtIdProd.Text = "" Then Exit Sub
            estructura(iidProdu01)
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "")
            ICLSLlenaControl.BloqueaControl(Me, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds tgvListaMat from the optimal top-level structure rows of the product. It adds one
    ''' bold root node per row and delegates the children of each row to recursiveHijo.
    ''' </summary>
    Private Sub estructura(ByRef idProdu As Integer)
        Try

            Dim nodo As AdvancedDataGridView.TreeGridNode
            nodo = New AdvancedDataGridView.TreeGridNode
            Dim dtPadre As DataTable

            Dim ccodigoprod As String
            Dim cnombreprod As String
            Dim cunidadmed As String
            ' One bold font instance is reused for the style of every root node.
            Dim efecto As Font = New Font(Me.tgvListaMat.DefaultCellStyle.Font,
                                          FontStyle.Bold)

            ' All three queries return the same column aliases, so the loop below reads rows the
            ' same way for every backend.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtPadre = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, " _
                                                  & "M5.Ccodigop01 as ccodigoprod, M5.Cnombrep01 as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, " _
                                                  & "comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN Mgw10005 as M5 ON EP.idprodu01=M5.Cidprodu01", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1 and id_molde=" & iIdMolde).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtPadre = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, " _
                                 & "M5.CCODIGOPRODUCTO as ccodigoprod, M5.CNOMBREPRODUCTO as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, " _
                                 & "comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1 and id_molde=" & iIdMolde).Tables(0)

            Else
                ' Unlike the two branches above, this query does not filter on iIdMolde, so it
                ' returns optimal top-level rows for every mold of the product.
                dtPadre = ICLSDevuelveDts.DevuelveDTS("EP.padre as padre, EP.codigo as codigo, EP.producto as producto, EP.idprodu01 as cidproducto, " _
                                  & "M5.ProductKey as ccodigoprod, M5.ProductName as cnombreprod, EP.Comp_mt as comp_mt, EP.Cantidad as cantidad, EP.Id_Molde as id_molde, EP.Rh as rh, " _
                                  & "comp_mt as comp_mt, EP.Proceso as proceso, EP.nombre as nombreproc", "ESTRUC_PRODUCTO as EP INNER JOIN orgProduct as M5 ON EP.idprodu01=M5.ProductID", "WHERE idprodu01=" & idProdu & "  AND Padre='0' AND N_optimo=1").Tables(0)

            End If

            ' iRen starts at -1, so the increment after adding the first node makes it 0, the
            ' index of the last added row.
            Me.tgvListaMat.Rows.Clear()
            Me.iRen = -1
            Dim ccodigosubprod As String
            Dim cnombresubprod As String
            Dim cabreviaturasubprod As String
            If dtPadre.Rows.Count > 0 Then
                ' The code of the first top-level row is taken once and passed to recursiveHijo
                ' for every row in the loop.
                Dim ccodigosxd As String = (Trim(dtPadre.Rows(0).Item("codigo")))
                For i As Integer = 0 To dtPadre.Rows.Count - 1 Step 1
                    Dim iTipo As String
                    ' Code, name and unit abbreviation are looked up again per row from the
                    ' backend's own product table. The unit comes from the unit table in the first
                    ' two branches, and from the combo ItemValue in the final branch.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ccodigoprod = ICLSDevuelveDts.DevuelveValor("Ccodigop01", "MGW10005", "WHERE CIDPRODU01=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cnombreprod = ICLSDevuelveDts.DevuelveValor("Cnombrep01", "MGW10005", "WHERE CIDPRODU01=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cabreviaturasubprod = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & dtPadre.Rows(i).Item("cidproducto"), "S")
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        ccodigoprod = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cnombreprod = ICLSDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cabreviaturasubprod = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & dtPadre.Rows(i).Item("cidproducto"), "S")
                    Else
                        ccodigoprod = ICLSDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductID=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cnombreprod = ICLSDevuelveDts.DevuelveValor("ProductName", "orgProduct", "WHERE ProductID=" & dtPadre.Rows(i).Item("cidproducto"), "S").Trim()

                        cabreviaturasubprod = ICLSDevuelveDts.DevuelveValor("ItemValue", "orgProduct INNER JOIN engRefCombo ON orgProduct.Unit=engRefCombo.ItemValue", "WHERE ProductID=" & dtPadre.Rows(i).Item("cidproducto"), "S")

                    End If

                    ' Assigning 0 to these strings stores the text "0".
                    ccodigosubprod = 0
                    cnombresubprod = 0
                    Dim factorConv As Double = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & dtPadre.Rows(i).Item("cidproducto").ToString.Trim, "I")

                    'Esta variable sirve para pasar al recursivo la cantidad que le correspondesi hubiera otro componente con la misma clave, no lo sume y lo duplique
                    sCodPadre = dtPadre.Rows(i).Item("ccodigoprod").ToString.Trim
                    'Esta instruccion inserta el renglon del padre 
                    nodo = Me.tgvListaMat.Nodes.Add(ccodigoprod, cnombreprod, dtPadre.Rows(i).Item("proceso").ToString.Trim, cabreviaturasubprod, FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True), "", "", My.Resources.nada, dtPadre.Rows(i).Item("cidproducto").ToString.Trim, dtPadre.Rows(i).Item("comp_mt").ToString.Trim)
                    ' The counter advances once per root node added.
                    Me.iRen += 1
                    ' Root nodes are set apart from their children by this light steel blue
                    ' background and blue bold text.
                    nodo.DefaultCellStyle.BackColor = Color.LightSteelBlue
                    nodo.DefaultCellStyle.ForeColor = Color.Blue
                    nodo.DefaultCellStyle.Font = efecto
                    ' The rh column selects the node's image: empty text gives image 0, and any
                    ' other text must convert to an integer or the Catch reports the error.
                    iTipo = dtPadre.Rows(i).Item("rh").ToString.Trim
                    Dim ImagenIdx As Integer
                    If iTipo = "" Then
                        ImagenIdx = 0
                    Else
                        ImagenIdx = iTipo
                    End If
                    nodo.ImageIndex = ImagenIdx


                    ' The node is expanded before its children are added, so the first level of
                    ' the structure is visible at once.
                    nodo.Expand()

                    'Manda a llamar al procedimiento recursivo 
                    recursiveHijo(ccodigosxd, dtPadre.Rows(i).Item("ccodigoprod").ToString.Trim, 1, nodo)
                Next
            Else
                ' Reached when no optimal top-level row matches the product, and the mold as well
                ' in the first two branches.
                MsgBox("El producto no cuenta con estructura", vbCritical + vbOKOnly)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
