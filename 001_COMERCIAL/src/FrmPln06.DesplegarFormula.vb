' Handles product rows in the DgvPedidos grid. Picking a row either opens Frmvts09 through
' catalogoF3 to capture a quantity or falls back to desplegarVentana. It also lays out the formula
' variables of the selected row in dgvValorFormula and totals the quantity column. Every database
' read goes through iClsDevuelveDts, and sTipoSistema picks which of two table and column naming
' schemes (mgw10005 or admProductos) goes into the SQL text. Product codes and the series are
' embedded in that text with single quotes doubled. desplegarFormula fills and then parses
' lstFormulas, a form-level list that is cleared on each call.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        Try
            If DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value <> "" Then


                ' Reads the control field of the product whose code is in column 2. Only a value
                ' of 3 sends the row through Frmvts09; any other value calls desplegarVentana with
                ' the row's column 1.
                If iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), "WHERE " & IIf(sTipoSistema = "AdminPAQ", "ccodigop01='", "ccodigoproducto='") & Replace(DgvPedidos(2, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "I") = 3.0 Then
                    Dim dblCantidad As Double

                    Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index
                    ' banderaG tells Frmvts09 whether the row comes before the last grid row (1)
                    ' or is the last one (2). With 4 rows, index 3 is not below 3, so it gets 2.
                    If DgvPedidos.CurrentRow.Index < DgvPedidos.RowCount - 1 Then
                        Frmvts09.banderaG = 1
                    Else
                        Frmvts09.banderaG = 2
                    End If


                    Frmvts09.Label1.Text = DgvPedidos(5, DgvPedidos.CurrentRow.Index).Value


                    ' Both branches fill the characteristic list the same way and differ only in
                    ' the second argument to llenarLista: "0" when column 6 is empty, otherwise
                    ' the row's column 4 value. The list is filled only while lstCaracteristicas
                    ' is empty and buscarLista does not find the column 0 code.
                    If DgvPedidos(6, DgvPedidos.CurrentRow.Index).Value = "" Then

                        If lstCaracteristicas.Count = 0 Then 'Apenas voy a llenar la caracteristica cuando se utilice en ventas autorizadas



                            If buscarLista(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value) = False Then
                                llenarLista(iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Replace(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "I"), "0")
                            End If
                        End If

                    Else

                        If lstCaracteristicas.Count = 0 Then 'Apenas voy a llenar la caracteristica cuando se utilice en ventas autorizadas


                            If buscarLista(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value) = False Then
                                llenarLista(iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Replace(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "I"), DgvPedidos(4, DgvPedidos.CurrentRow.Index).Value)
                            End If


                        End If
                    End If

                    Frmvts09.lblElimina.Visible = True

                    ' catalogoF3 gets empty filters and Frmvts09 as its form. Only a positive
                    ' result is written back, so zero or a negative value leaves the quantity cell
                    ' unchanged.
                    dblCantidad = catalogoF3("", "", "", "", "", Frmvts09)
                    If dblCantidad > 0 Then
                        ' Uses iDecimalesUnidades decimals with digit grouping and no forced
                        ' leading zero, so 0.5 with 2 decimals shows as .50.
                        DgvPedidos(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(dblCantidad, iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.True)
                    End If
                Else

                    desplegarVentana(DgvPedidos(1, DgvPedidos.CurrentRow.Index).Value)
                End If
            Else
                ' An empty code in column 0 opens desplegarVentana with an empty string.
                desplegarVentana("")
            End If


        Catch ex As Exception
            ' Any exception, including one from a missing current row, only shows its message, and
            ' nothing after the failing step runs.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when configuration ident 77 for document type 102 has validar set. Each formula
    ''' line has the shape code!name!3!formula!ident and becomes one row of dgvValorFormula.
    ''' </summary>
    Private Sub desplegarFormula()

        If iClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=77 and ctipodoc=102", "B") Then
            ' strIdent is the codigo of the product's root structure entry (padre='0'). It is used
            ' only when the document has no stored formulas.
            Dim strIdent As String = iClsDevuelveDts.DevuelveValor("codigo", "estruc_producto EP inner join " & IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M05 on EP.idprodu01=M05." & IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "CIDPRODUCTO"), "where " & IIf(sTipoSistema = "AdminPAQ", "CCODIGOP01='", "CCODIGOPRODUCTO='") & Replace(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "' and padre='0'", "S")

            lstFormulas.Clear()
            ' Rows are matched by folio, type OP, series and partida, which is 1-based, so grid
            ' row index 0 maps to partida 1. Val turns a non-numeric folio into 0.
            Dim dtsFormulas As DataTable = If(sTipoSistema = "AdminPAQ", iClsDevuelveDts.DevuelveDTS("CCODIGOP01 + '!' + CNOMBREP01 + '!3!' + rtrim(formula)" & " + '!' + codigo", "tblformulaDocto TFM inner join mgw10005 M05 on TFM.idprodu=M05.CIDPRODU01", "where folio=" & Val(txtFolio.Text) & " and tipo='OP' and serie='" & Replace(Txtserie.Text, "'", "''") & "'" & " and partida=" & DgvPedidos.CurrentRow.Index + 1, 0).Tables(0), iClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO + '!' + CNOMBREPRODUCTO + '!3!' + rtrim(formula)" & " + '!' + codigo", "tblformulaDocto TFM inner join admProductos M05 on TFM.idprodu=M05.CIDPRODUCTO", "where folio=" & Val(txtFolio.Text) & " and tipo='OP' and serie='" & Replace(Txtserie.Text, "'", "''") & "'" & " and partida=" & DgvPedidos.CurrentRow.Index + 1, 0).Tables(0))

            If dtsFormulas.Rows.Count = 0 Then
                formulas(strIdent)

            Else
                Dim intContador As Integer
                For intContador = 0 To dtsFormulas.Rows.Count - 1
                    lstFormulas.Add(dtsFormulas(intContador).Item(0))
                Next
            End If

            ' Editing starts enabled and is disabled below only for a non-empty status other than
            ' Lista de Materiales, so an empty status keeps it enabled.
            ToolStripButton2.Enabled = True
            Label12.Text = "Modificar valores de las fómulas"
            dgvValorFormula.Rows.Clear()

            If lstFormulas.Count > 0 Then
                If lblEstado.Text <> "" Then
                    If lblEstado.Text <> "Lista de Materiales" Then
                        ToolStripButton2.Enabled = False
                        Label12.Text = "No se pueden modificar las formulas de las Órdenes que se encuentren en un estatus diferente al de lista de materiales"
                    End If
                End If

                pnlFormulas.Visible = True

                grbDetalle.Enabled = True
                grbEncabezado.Enabled = True
                ToolStrip1.Enabled = True

                ' Columns are built only when the grid has none. They are sized for the formulas
                ' present on the first display and kept on later calls, while rows are cleared
                ' each time.
                If dgvValorFormula.Columns.Count = 0 Then
                    Dim intNumeroColumnas As Integer = 0

                    For intContador As Integer = 0 To lstFormulas.Count - 1
                        Dim intColumn As Integer = 0
                        ' Counts every '[' in the fourth field, text before the colon included,
                        ' and keeps the largest count across all formulas.
                        For Each chrCaracter As Char In lstFormulas.Item(intContador).Split("!"c)(3)
                            If chrCaracter = "[" Then
                                intColumn += 1
                            End If
                        Next
                        If intColumn > intNumeroColumnas Then
                            intNumeroColumnas = intColumn
                        End If
                        intColumn = 0
                    Next
                    ' With at most N brackets this creates 2N+1 columns, colVal0 to colVal(2N).
                    ' For N=2 that is colVal0 to colVal4: even ones editable and centred, odd ones
                    ' read-only, then the hidden ident column last.
                    For intColumnas As Integer = 0 To intNumeroColumnas * 2
                        Dim dgvTxtCol = New DataGridViewTextBoxColumn()

                        dgvTxtCol.Name = "colVal" & intColumnas
                        If intColumnas Mod 2 = 0 Then
                            dgvTxtCol.HeaderText = "VALOR"
                            dgvTxtCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Else
                            dgvTxtCol.HeaderText = "VARIABLE"
                            dgvTxtCol.ReadOnly = True

                        End If

                        dgvValorFormula.Columns.Add(dgvTxtCol)

                    Next

                    Dim dgvTxtColIdent = New DataGridViewTextBoxColumn()


                    dgvTxtColIdent.Name = "ident"
                    dgvTxtColIdent.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvTxtColIdent.HeaderText = "IdentCodigo"
                    dgvTxtColIdent.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    dgvTxtColIdent.Visible = False

                    dgvValorFormula.Columns.Add(dgvTxtColIdent)

                End If


                Dim intContadorCol As Integer = 0

                For intContador As Integer = 0 To lstFormulas.Count - 1
                    Dim lstTexto() As String = lstFormulas.Item(intContador).Split("!"c)

                    ' The row starts with the code and the third field, but intContadorCol starts
                    ' at 0, so the first bracket pair writes over these two cells.
                    dgvValorFormula.Rows.Add(lstTexto(0), lstTexto(2))

                    Dim strFormulaChar As String = "", strValores As String = ""
                    Dim charDentroFormula As Boolean = False
                    ' Only text after the first colon is parsed. Without a colon IndexOf returns
                    ' -1 and the whole field is used.
                    Dim chrFormula() As Char = lstTexto(3).Substring(lstTexto(3).IndexOf(":") + 1).ToArray()

                    ' Characters outside brackets are skipped; inside, they are collected until
                    ' the closing ']'.
                    For intCaracter As Integer = 0 To chrFormula.Length - 1
                        If chrFormula(intCaracter) = "[" Then
                            charDentroFormula = True
                        ElseIf chrFormula(intCaracter) <> "]" Then
                            If charDentroFormula Then
                                strFormulaChar += chrFormula(intCaracter)
                            End If
                        ElseIf chrFormula(intCaracter) = "]" Then
                            charDentroFormula = False
                            ' Bracket content is split at the first '=': for [a=1], a goes to the
                            ' even column and 1 to the next odd one. Content without '=' makes the
                            ' second Substring throw.
                            strValores = strFormulaChar.Substring(strFormulaChar.IndexOf("=") + 1)
                            strFormulaChar = strFormulaChar.Substring(0, strFormulaChar.IndexOf("="))

                            dgvValorFormula.Item(intContadorCol, dgvValorFormula.Rows.Count - 1).Value = strFormulaChar
                            intContadorCol += 1

                            dgvValorFormula.Item(intContadorCol, dgvValorFormula.Rows.Count - 1).Value = strValores
                            intContadorCol += 1

                            strValores = ""
                            strFormulaChar = ""


                        End If


                    Next
                    ' Resets the column cursor so each formula row fills from column 0. For
                    ' example, X:[a=1]+[b=2] fills columns 0 to 3 with a, 1, b and 2.
                    intContadorCol = 0
                    ' The last column is always the hidden ident, which gets the trimmed fifth
                    ' field.
                    dgvValorFormula.Item(dgvValorFormula.Columns.Count - 1, dgvValorFormula.Rows.Count - 1).Value = lstTexto(4).Trim()

                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums the Ccantidad column over every grid row and shows the total with decCantidad decimals,
    ''' a leading zero, parentheses for negatives and no grouping.
    ''' </summary>
    Private Sub totalProd()

        Dim decImporte As Double
        Dim intContador As Integer

        For intContador = 0 To DgvPedidos.RowCount - 1
            decImporte += Me.DgvPedidos.Item("Ccantidad", intContador).Value

            ' The text is rewritten on each pass, so it ends holding the full sum. With no rows
            ' the loop does not run and the previous text stays.
            Me.txtTotalProd.Text = FormatNumber(decImporte, Me.decCantidad, TriState.True, TriState.True, TriState.False)
        Next

    End Sub

End Class
