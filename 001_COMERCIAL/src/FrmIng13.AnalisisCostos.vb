' Works out the cost breakdown of a product from its structure grid, and fills a grid with the
' product's root structure rows and molds. When Analizar is clicked, the explosion grid is
' cleared, a fresh result table is built, cargarExplosion loads the material list, and calcular
' then reworks tgvListaMat in place. calcular runs in stages over the same grid rows: it reassigns
' parents, adds each component's scrap share (merma), rolls child totals up into their parents,
' adds component costs to process rows, and finally turns process totals back into unit costs.
' Each stage reads the cCostoTot, cCostoUni and cPadre values left by the stage before it, so
' their order matters.
Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    Private Sub llenaGridEstructura()
        Dim resultado As DataTable, fila As DataRow

        ' Single quotes in the typed code are doubled so that they stay inside the SQL literal,
        ' and padre='0' keeps only the top-level rows of the structure.
        resultado = ICLSDevuelveDts.DevuelveDTS("cve_molde,EP.nombre,clave,PR.nombre,MO.id_molde", "estruc_producto EP " &
                                                                                  "inner join moldes MO  on EP.id_molde=MO.id_molde " &
                                                                                  "inner join procesos PR on Rtrim(ltrim(EP.proceso))=rtrim(ltrim(PR.clave)) " &
                                                                                  "inner join admProductos PO on EP.idprodu01=PO.CIDPRODUCTO", "where CCODIGOPRODUCTO='" + Me.txtCodigoP.Text.Replace("'", "''") + "' and padre='0'", 0).Tables(0)
        dgvEstructura.Rows.Clear()
        'Llenado DataGridView de la estructura del producto y del molde. 
        For i = 0 To resultado.Rows.Count - 1
            ' Each row holds the mold code, structure name, process code, process name, an empty
            ' image, an unchecked flag and the mold id, in the grid's column order.
            dgvEstructura.Rows.Add(resultado(i).Item(0), resultado(i).Item(1), resultado(i).Item(2), resultado(i).Item(3), My.Resources.nada, False, resultado(i).Item(4))
        Next
        ' The first row is shown ticked and flagged as selected. This step reads row 0, so it
        ' expects the query to return at least one row.
        dgvEstructura.Item(4, 0).Value = My.Resources.tick
        dgvEstructura.Item(5, 0).Value = True
    End Sub
    Private Sub tstAnalizar_Click(sender As Object, e As EventArgs) Handles tstAnalizar.Click
        Try
            limpiar_grid()
            crea_dt()
            ' Both fields must hold text. Because And does not short-circuit, both tests are
            ' always evaluated.
            If txtCodigoP.Text <> "" And txtCantidad.Text <> "" Then
                cargarExplosion()
                calcular()
            Else
                Me.ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Código y cantidad son necesarios, no debe de estar en blanco", 7)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub calcular()
        Try
            Dim CostoTotal, CostoProceso As Double
            CostoTotal = 0
            CostoProceso = 0
            Dim DblTotUnit As Double = 0
            Dim sEq As String = Nothing
            'se construye la cadena de todos los ingredientes (descendencia)
            For i = 0 To tgvListaMat.Rows.Count - 1
                ' Builds a list such as "A1,B2,", and the trailing comma is cut off below. If no
                ' row has a code, sEq stays Nothing and the Substring call throws, which the Catch
                ' reports.
                If tgvListaMat.Item("cCodProd", i).Value <> "" Then sEq &= tgvListaMat.Item("cCodProd", i).Value & ","
            Next

            sEq = sEq.Substring(0, sEq.Length - 1)
            Dim delimitador As Char = ","c
            Dim subCads As String() = sEq.Split(delimitador)
            ' The loop over subCads below splits each entry at "=" into a code and a merma value,
            ' so the entries are expected in that form after this call.
            IClsFuncionesTK.arregloMerma(Me.txtIdProd.Text, subCads)

            'Hasta aqui la construccion del arreglo de merma

            For x = 0 To tgvListaMat.Rows.Count - 1
                If tgvListaMat.Item("cPadre", x).Value <> "" Then
                    Dim strCodigoPapa As String = tgvListaMat.Item("cPadre", x).Value
                    Dim DtFam As DataTable
                    ' IIf picks the table and column names for each system type. AdminPAQ uses
                    ' MGW10005, CIDPRODU01 and CCODIGOP01, and wraps comp_mt in VAL because the
                    ' comparison is numeric. The query returns the codes of the direct children of
                    ' the row's product.
                    DtFam = ICLSDevuelveDts.DevuelveDTS(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "M052.CCODIGOP01", "M052.CCODIGOPRODUCTO"), "estruc_producto EP1 " &
                                "inner join estruc_producto EP2 on EP1.codigo=EP2.padre " &
                                "inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admProductos") & " M05 " & "on EP1.idprodu01=M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO") & " " &
                                "inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admProductos") & " M052 " & "on EP2.idprodu01=M052." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO"), "where M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01", "CCODIGOPRODUCTO") & "='" & (tgvListaMat.Item(0, x).Value & "").Replace("'", "''") & "' and EP1.padre='0' and " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "VAL(EP2.comp_mt)<3", "EP2.comp_mt<3"), 4).Tables(0)
                    For i = 0 To DtFam.Rows.Count - 1
                        For j = 0 To tgvListaMat.Rows.Count - 1
                            ' Only the first grid row with a matching code is re-parented to
                            ' strCodigoPapa.
                            If DtFam(i)(0) = tgvListaMat.Item("cCodProd", j).Value Then
                                tgvListaMat.Item("cPadre", j).Value = strCodigoPapa
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next

            'aqui se buscan las mermas 
            For i = 0 To tgvListaMat.Rows.Count - 1
                'se busca el codigo padre y se obtiene la merma ahora
                Dim strCodigoHijo As String
                strCodigoHijo = tgvListaMat.Item("cCodProd", i).Value
                'se lee el array 
                For c = 0 To subCads.Length - 1

                    Dim strComp As String
                    strComp = subCads(c).Substring(0, subCads(c).IndexOf("="))
                    If strCodigoHijo = strComp Then
                        Dim DblMerma As Double
                        DblMerma = subCads(c).Substring(subCads(c).IndexOf("=") + 1)
                        DblMerma = (DblMerma)

                        Dim xcantidad2 As Double
                        ' The merma is applied as a fraction of the total: a total of 100 with
                        ' merma 0.05 adds 5, giving 105.
                        xcantidad2 = tgvListaMat.Item("cCostoTot", i).Value * DblMerma
                        tgvListaMat.Item("cCostoTot", i).Value = FormatNumber(tgvListaMat.Item("cCostoTot", i).Value + xcantidad2, OdbConnection.iDecimalesUnidades)
                        FormatNumber(tgvListaMat.Item("cCostoTot", i).Value = (tgvListaMat.Item("cCostoUni", i).Value * tgvListaMat.Item("cReque", i).Value), OdbConnection.iDecimalesUnidades)
                        Exit For
                    End If
                Next
            Next
            'aqui termina la busqueda de mermas
            If tgvListaMat.Rows.Count > 1 Then
                ' CostoTotal is still zero at this point. The label is replaced with row 0's total
                ' at the end of this block.
                Me.lblCosto.Text = FormatNumber(CostoTotal, OdbConnection.iDecimalesUnidades)
                'aqui es el proceso de acumulacion
                CostoProceso = 0
                Dim parcial, maximo As Integer
                maximo = tgvListaMat.Rows.Count - 1
                ' Walks from the last row up to row 1, adding cCostoTot over runs of consecutive
                ' rows that share cPadre. When the parent changes, the sum is written to the unit
                ' cost of the row above. Example with rows 0 to 3, where rows 2 and 3 share a
                ' parent: at row 3 the sum is tot3. At row 2 the sum becomes tot3+tot2, it is
                ' written to cCostoUni(1), and the sum resets. At row 1 the sum is tot1, and it
                ' goes into row 0.
                For parcial = maximo To 1 Step -1
                    Dim ind As Integer
                    ind = parcial - 1
                    If ind > 0 Then
                        If tgvListaMat.Item("cPadre", parcial).Value = tgvListaMat.Item("cPadre", ind).Value Then

                            CostoProceso = FormatNumber(CostoProceso + tgvListaMat.Item("cCostoTot", parcial).Value, OdbConnection.iDecimalesUnidades)
                        Else
                            'carga Acumulado
                            CostoProceso = FormatNumber(CostoProceso + tgvListaMat.Item("cCostoTot", parcial).Value, OdbConnection.iDecimalesUnidades)
                            ' A zero or negative sum leaves the parent's unit cost unchanged, but
                            ' the sum still resets.
                            If CostoProceso > 0 Then
                                tgvListaMat.Item("cCostoUni", ind).Value = FormatNumber(CostoProceso, OdbConnection.iDecimalesUnidades)
                            End If
                            CostoProceso = 0
                        End If
                    Else
                        ' Reached only when ind is 0, so the row-1 total is always written into
                        ' row 0.
                        If parcial > 0 Then
                            CostoProceso = FormatNumber(CostoProceso + tgvListaMat.Item("cCostoTot", parcial).Value, OdbConnection.iDecimalesUnidades)
                            tgvListaMat.Item("cCostoUni", ind).Value = FormatNumber(CostoProceso, OdbConnection.iDecimalesUnidades)
                        End If
                    End If
                Next
                'Aqui es el proceso de la mano de obra
                Dim contprocesos As Integer = 0
                Dim parcial2, maximo2 As Integer
                maximo2 = tgvListaMat.Rows.Count - 1
                ' Goes from the bottom row to the top, so that lower process rows are finished
                ' before the rows above them are handled.
                For parcial2 = maximo2 To 0 Step -1
                    If tgvListaMat.Item("cProce", parcial2).Value <> "" Then
                        contprocesos = parcial2
                        Dim RsTemp As DataTable
                        'calculando la suma total de los componentes en caso de que sea uno solo quede de la misma manera
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The AdminPAQ query matches by the row's numeric cCodigo without
                            ' quotes and keeps only comp_mt values 1 and 2. The other system
                            ' matches by cCodigoPadre with comp_mt below 3.
                            RsTemp = Me.ICLSDevuelveDts.DevuelveDTS("CCODIGOP01", "estruc_producto EP1 " &
                            "inner join estruc_producto EP2 on EP1.codigo=EP2.padre " &
                            "inner join MGW10005 M05 " &
                            "on ep2.idprodu01=M05.CIDPRODU01", "where EP1.idprodu01=" & tgvListaMat.Item("cCodigo", parcial2).Value & " and EP1.padre='0' and (EP2.comp_mt='1' OR EP2.comp_mt='2')", 1).Tables(0)
                        Else
                            RsTemp = Me.ICLSDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO", "estruc_producto EP1 inner join admProductos M05 on EP1.idprodu01=M05.CIDPRODUCTO", "where EP1.comp_mt<3 and EP1.padre='" & (tgvListaMat.Item("cCodigoPadre", parcial2).Value & "").Replace("'", "''") & "'", 4).Tables(0)
                        End If

                        If RsTemp.Rows.Count > 0 Then
                            For p = 0 To RsTemp.Rows.Count - 1
                                Dim q As Integer
                                ' Only rows at or below the current process row are searched,
                                ' starting from the bottom. The first match for each component
                                ' code adds its unit cost.
                                For q = tgvListaMat.Rows.Count - 1 To contprocesos Step -1
                                    If q >= 0 Then
                                        If RsTemp(p).Item(0) = tgvListaMat.Item("cCodProd", q).Value Then
                                            DblTotUnit = DblTotUnit + tgvListaMat.Item("cCostoUni", q).Value
                                            Exit For
                                        End If
                                    End If
                                Next
                            Next
                            ' DblTotUnit is cleared after each process row, so component sums
                            ' never carry over into the next process.
                            tgvListaMat.Item("cCostoUni", contprocesos).Value = FormatNumber(CDbl(tgvListaMat.Item("cCostoUni", contprocesos).Value) + DblTotUnit, OdbConnection.iDecimalesUnidades)
                            DblTotUnit = 0
                        End If
                    End If
                Next

                For y = 0 To tgvListaMat.Rows.Count - 1
                    If tgvListaMat.Item("cProce", y).Value <> "" Then
                        ' For process rows, the accumulated unit cost becomes the total, and the
                        ' unit cost is set to total divided by cReque. A total of 50 with cReque 2
                        ' gives 25. A cReque of zero makes this division fail, and the Catch
                        ' reports it.
                        tgvListaMat.Item("cCostoTot", y).Value = tgvListaMat.Item("cCostoUni", y).Value
                        tgvListaMat.Item("cCostoUni", y).Value = FormatNumber((tgvListaMat.Item("cCostoTot", y).Value / tgvListaMat.Item("cReque", y).Value), OdbConnection.iDecimalesUnidades)
                    End If
                Next

                ' The top row holds the rolled-up cost of the whole product.
                Me.lblCosto.Text = tgvListaMat.Item("cCostoTot", 0).Value
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the form-level result table with ten untyped columns, so every value stored in it
    ''' is a String.
    ''' </summary>
    Private Sub crea_dt()
        resultado = New DataTable
        resultado.Columns.Add("grdProceso")
        resultado.Columns.Add("GrdCodPadre")
        resultado.Columns.Add("grdCodigo2")
        resultado.Columns.Add("grdNombreP")
        resultado.Columns.Add("grdUnidad")
        resultado.Columns.Add("grdCantidad")
        resultado.Columns.Add("GrdPadre")
        resultado.Columns.Add("cCostoProd")
        resultado.Columns.Add("cCostoTotal")
        resultado.Columns.Add("grdCodigo")
    End Sub
    ''' <summary>
    ''' With one row or none, nothing is removed. Otherwise, each pass removes the current row, and
    ''' the number of passes equals the row count taken at the start.
    ''' </summary>
    Private Sub limpiar_grid()
        If grdExplosion.RowCount > 1 Then
            For i = 0 To grdExplosion.Rows.Count - 1
                grdExplosion.Rows.Remove(grdExplosion.CurrentRow)
            Next
        End If
    End Sub
End Class
