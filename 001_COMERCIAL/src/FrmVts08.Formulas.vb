' Handles order-line tools on FrmVts08: splitting one DgvPedidos line into several lines by the
' quantities in dgvDivPart, storing a note on a line, and showing the formula variables of a
' line's product for editing. A double-click on DgvPedidos calls desplegarFormula, which fills the
' shared lstFormulas. It takes the formulas already stored for this document line or, when there
' are none, gets them from formulas(), which walks the product structure recursively. Each entry
' is a '!'-separated string of code, name, comp_mt, formula text and structure code, and
' dgvValorFormula is built from those entries. Every database read here goes through
' IClsDevuelveDts, with table and column names chosen by OdbConnection.sTipoSistema.
Imports System.Data
Imports System.Data.Odbc

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spreads the product over the quantities in dgvDivPart, one grid line per dgvDivPart row.
    ''' calculo and totalProd run again after each line, so line amounts and the order total follow
    ''' each new quantity. An exception ends the loop where it happened and leaves any lines already
    ''' added in place.
    ''' </summary>
    Private Sub ToolStripButton9_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Try
            ' The empty trailing row is removed; the first split quantity goes into the product's
            ' row 0 and the split lines after it copy row 0.
            If DgvPedidos.Item(Ccodigo.Index, DgvPedidos.RowCount - 1).Value = "" Then
                DgvPedidos.Rows.RemoveAt(DgvPedidos.RowCount - 1)
            End If
            For i As Integer = 0 To Me.dgvDivPart.RowCount - 1
                If i = 0 Then
                    DgvPedidos.Item(Ccantidad.Index, i).Value = dgvDivPart.Item(1, i).Value
                    calculo(i)
                    totalProd()
                Else
                    ' Rows.Add takes values by position, so this argument list must follow the
                    ' column order of DgvPedidos. Every split line after the first copies grid row
                    ' 0 and takes only its quantity from column 1 of dgvDivPart.
                    Me.DgvPedidos.Rows.Add(Me.DgvPedidos.Item(Ccodigo.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cnombre.Index, 0).Value,
                                           Me.DgvPedidos.Item(Calmacen.Index, 0).Value,
                                           dgvDivPart.Item(1, i).Value,
                                           Me.DgvPedidos.Item(Cunidad.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cexistencias.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cprecio.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cneto.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cdescuento1.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cdescuento2.Index, 0).Value,
                                           Me.DgvPedidos.Item(CporcenIva.Index, 0).Value,
                                           Me.DgvPedidos.Item(CIva.Index, 0).Value,
                                           Me.DgvPedidos.Item(Ctotal.Index, 0).Value,
                                           Me.DgvPedidos.Item(CReferencia.Index, 0).Value,
                                           Me.DgvPedidos.Item(CcomVenta.Index, 0).Value,
                                           Me.DgvPedidos.Item(Ctexto1.Index, 0).Value,
                                           Me.DgvPedidos.Item(Ctexto2.Index, 0).Value,
                                           Me.DgvPedidos.Item(Ctexto3.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cfechaext.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cimporte1.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cimporte2.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cimporte3.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cimporte4.Index, 0).Value,
                                           Me.DgvPedidos.Item(Csegcont.Index, 0).Value,
                                           Me.DgvPedidos.Item(Cobserv.Index, 0).Value)
                    ' calculo(i) works on grid row i. That is the row just appended only when
                    ' DgvPedidos held only row 0 before the loop, because each Add goes to the
                    ' end.
                    calculo(i)
                    totalProd()
                End If
            Next
            ' The panel is hidden and EstadoGrp(True) is called only when every split line was
            ' added, because an exception jumps past these steps.
            pnlDivCap.Visible = False
            Me.DgvPedidos.PerformLayout()
            EstadoGrp(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Labels the box as a quantity and resets it to 1.0. Checked is not tested, so this also runs
    ''' when the button is being unchecked.
    ''' </summary>
    Private Sub rdbPzaOrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPzaOrd.CheckedChanged
        Label40.Text = "Cantidad"
        txtDivPart.Clear()
        txtDivPart.Text = "1.0"
    End Sub

    ''' <summary>
    ''' Labels the box as a number of lines and resets it to a whole 1.
    ''' </summary>
    Private Sub rdbDivOrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDivOrd.CheckedChanged
        Label40.Text = "Partidas"
        txtDivPart.Clear()
        txtDivPart.Text = "1"
    End Sub
    Private Sub txtObservDet_KeyUp(sender As Object, e As KeyEventArgs) Handles txtObservDet.KeyUp
        ' Escape stores the note on the current line and closes the panel.
        If e.KeyCode = Keys.Escape Then
            ' Needs a current row; with no CurrentRow this line throws.
            Me.DgvPedidos.Item(Cobserv.Index, Me.DgvPedidos.CurrentRow.Index).Value = txtObservDet.Text
            pnlObserv.Visible = False
            Me.DgvPedidos.Focus()
        End If
    End Sub

    Private Sub DgvPedidos_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DgvPedidos.MouseDoubleClick
        desplegarFormula()
    End Sub

    ''' <summary>
    ''' Works only when the configuration flag read from tblconfiguraciontk is true; otherwise it
    ''' just clears dgvValorFormula. Every query takes the document line as CurrentRow.Index + 1, so
    ''' grid row 0 is partida 1.
    ''' </summary>
    Private Sub desplegarFormula()
        dgvValorFormula.Rows.Clear()
        If CBool(IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=77 and ctipodoc=102", "B")) Then
            ' CampoCodigo is the structure code of the product's top-level entry (padre='0').
            ' Quotes in the product code are doubled so the SQL literal stays closed.
            Dim CampoCodigo As String = IClsDevuelveDts.DevuelveValor("codigo", _
                                   "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M05 " & _
                                   "on EP.idprodu01=M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "CIDPRODUCTO"), _
                                   "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01='", "CCODIGOPRODUCTO='") & Replace(Convert.ToString(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' and padre='0'", "S")
            lstFormulas.Clear()
            Dim dtsConsulDirecPadre As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Stored formulas come back as one joined column, code!name!3!formula!codigo. The
                ' fixed 3 fills the comp_mt slot, so these strings split the same way as the ones
                ' formulas() builds.
                dtsConsulDirecPadre = IClsDevuelveDts.DevuelveDTS("CCODIGOP01 + '!' + CNOMBREP01 + '!3!' + rtrim(formula) + '!' + codigo", _
                                                             "tblformulaDocto TFM inner join mgw10005 M05 on TFM.idprodu=M05.CIDPRODU01", _
                                                             "where folio=" & Val(Me.txtFolio.Text) & " and tipo='P' and serie='" & Replace(Me.Txtserie.Text, "'", "''") & "' and partida=" & Me.DgvPedidos.CurrentRow.Index + 1, 0).Tables(0)
            Else
                dtsConsulDirecPadre = IClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO + '!' + CNOMBREPRODUCTO + '!3!' + rtrim(formula) + '!' + codigo", _
                                                             "tblformulaDocto TFM inner join admProductos M05 on TFM.idprodu=M05.CIDPRODUCTO", _
                                                             "where folio=" & Val(Me.txtFolio.Text) & " and tipo='P' and serie='" & Replace(Me.Txtserie.Text, "'", "''") & "' and partida=" & Me.DgvPedidos.CurrentRow.Index + 1, 0).Tables(0)
            End If

            ' With nothing stored, formulas come from the product structure and ToolStripButton2
            ' is enabled; with stored rows it is disabled. Enabled = 1 converts to True.
            If dtsConsulDirecPadre.Rows.Count = 0 Then
                formulas(CampoCodigo)
                Me.ToolStripButton2.Enabled = 1
            Else
                Me.ToolStripButton2.Enabled = 0
                For i As Integer = 0 To dtsConsulDirecPadre.Rows.Count - 1
                    lstFormulas.Add(dtsConsulDirecPadre(i)(0))
                Next
            End If
            TsbAceptaForm.Enabled = 1
            Me.Label43.Text = "Modificar valores de las fómulas"
            dgvValorFormula.Rows.Clear()
            If lstFormulas.Count > 0 Then
                ' When the line's seguimiento estado is above 20, the panel still opens for
                ' viewing, but accepting is disabled.
                If CDbl(IClsDevuelveDts.DevuelveValor("estado", "seguimiento", "WHERE cfolio=" & Val(txtFolio.Text) & "and SERIE='" & Replace(Txtserie.Text, "'", "''") & "' AND tipodoc='P' and partida=" & Me.DgvPedidos.CurrentRow.Index + 1, "I")) > 20 Then
                    TsbAceptaForm.Enabled = 0
                    Me.Label43.Text = "No se pueden modificar las formulas de las Órdenes que se encuentren en un estatus diferente al de lista de materiales"
                End If
                Me.pnlFormulas.Visible = 1
                Me.grbDetalle.Enabled = 0
                Me.grbEncabezado.Enabled = 0
                Me.ToolStrip1.Enabled = 1
                ' Columns are built only while the grid has none, so later calls keep the first
                ' layout.
                If Me.dgvValorFormula.Columns.Count = 0 Then
                    ' iLenVariable ends as the largest count of '[' in any formula text; for
                    ' example, formulas with 1 and 2 brackets give 2.
                    Dim iLenVariable As Integer = 0
                    For i As Integer = 0 To lstFormulas.Count - 1
                        Dim aFormula As String() = lstFormulas.Item(i).Split("!"c)
                        Dim iLenVariableActual As Integer = 0
                        For Each c As Char In aFormula(3)
                            If c = "[" Then iLenVariableActual += 1
                        Next
                        If iLenVariableActual > iLenVariable Then iLenVariable = iLenVariableActual
                        iLenVariableActual = 0
                    Next
                    ' The loop is inclusive, so 2 variables give five columns, colVal0 to colVal4.
                    ' Even columns are editable VALOR and odd ones are read-only VARIABLE, with
                    ' the hidden ident column last.
                    For i As Integer = 0 To iLenVariable * 2
                        Dim Col As New DataGridViewTextBoxColumn
                        Col.Name = "colVal" & i
                        If i Mod 2 = 0 Then
                            Col.HeaderText = "VALOR"
                            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Else
                            Col.HeaderText = "VARIABLE"
                            Col.ReadOnly = True
                        End If
                        Me.dgvValorFormula.Columns.Add(Col)
                    Next
                    Dim ColIdent As New DataGridViewTextBoxColumn
                    ColIdent.Name = "ident"
                    ColIdent.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    ColIdent.HeaderText = "IdentCodigo"
                    ColIdent.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ColIdent.Visible = False
                    Me.dgvValorFormula.Columns.Add(ColIdent)
                End If
                ' nRen is the column that the next parsed value goes to. It restarts at 0 for each
                ' row, so the first pair lands in columns 0 and 1, the cells Rows.Add just filled
                ' with code and name.
                Dim nRen As Integer = 0
                For i As Integer = 0 To lstFormulas.Count - 1
                    Dim aFormula As String() = lstFormulas.Item(i).Split("!"c)
                    Me.dgvValorFormula.Rows.Add(aFormula(0), aFormula(1))
                    Dim Variab As String = ""
                    Dim Formul As String = ""
                    Dim CopiaFor As Boolean = False
                    ' Only the text after the first ':' is parsed; with no ':', IndexOf gives -1
                    ' and the whole text is used. Chr(91) and Chr(93) are '[' and ']', and
                    ' characters outside brackets are skipped. For example, 'A:[l=2][w=3]' fills
                    ' columns 0 to 3 with l, 2, w and 3.
                    For Each c As Char In aFormula(3).Substring(aFormula(3).IndexOf(":") + 1).ToArray
                        If c = Chr(91) Then
                            CopiaFor = True
                        ElseIf c <> Chr(93) Then
                            If CopiaFor Then Variab &= c
                        ElseIf c = Chr(93) Then
                            CopiaFor = False
                            ' Each bracket must hold an '='; without one, IndexOf gives -1 and
                            ' Substring(0, -1) throws.
                            Formul = Variab.Substring(Variab.IndexOf("=") + 1)
                            Variab = Variab.Substring(0, Variab.IndexOf("="))
                            Me.dgvValorFormula.Item(nRen, Me.dgvValorFormula.Rows.Count - 1).Value = Variab
                            nRen += 1
                            Me.dgvValorFormula.Item(nRen, Me.dgvValorFormula.Rows.Count - 1).Value = Formul
                            nRen += 1
                            Formul = ""
                            Variab = ""
                        End If
                    Next
                    nRen = 0
                    ' The hidden last column keeps the structure code from field 4 of the entry.
                    Me.dgvValorFormula.Item(Me.dgvValorFormula.Columns.Count - 1, Me.dgvValorFormula.Rows.Count - 1).Value = aFormula(4).Trim
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the formulas of each child of sPadrea to lstFormulas, depth first, without clearing
    ''' the list. A child is listed only when its comp_mt is not "0" and it has formula text.
    ''' Children with comp_mt below 3 are then expanded through their own top-level structure code.
    ''' The recursion ends only if the structure never leads back to a product that is already being
    ''' expanded.
    ''' </summary>
    Private Sub formulas(ByVal sPadrea As String)
        Me.dgvValorFormula.Rows.Clear()
        ' Removes columns from the front until only the last column is left.
        While Me.dgvValorFormula.Columns.Count - 1 > 0
            Me.dgvValorFormula.Columns.RemoveAt(0)
        End While
        Dim dtsConsulDirecPadre As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtsConsulDirecPadre = IClsDevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,comp_mt,FORMULA,codigo", _
                        "estruc_producto EP inner join MGW10005 M05 " & _
                        "on EP.idprodu01=M05.CIDPRODU01", _
                        "where padre='" & Replace(sPadrea, "'", "''") & "'", 0).Tables(0)
        Else
            dtsConsulDirecPadre = IClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,comp_mt,FORMULA,codigo", _
                        "estruc_producto EP inner join admProductos M05 " & _
                        "on EP.idprodu01=M05.CIDPRODUCTO", _
                        "where padre='" & Replace(sPadrea, "'", "''") & "'", 0).Tables(0)
        End If
        For i As Integer = 0 To dtsConsulDirecPadre.Rows.Count - 1
            Dim SeaGuardaFormula As String
            If dtsConsulDirecPadre(i)(2).ToString.Trim <> "0" And dtsConsulDirecPadre(i)(3).ToString.Trim <> "" Then
                SeaGuardaFormula = dtsConsulDirecPadre(i)(0).ToString.Trim + "!" + dtsConsulDirecPadre(i)(1).ToString.Trim + "!" + dtsConsulDirecPadre(i)(2).ToString.Trim + "!" + dtsConsulDirecPadre(i)(3).ToString.Trim + "!" + dtsConsulDirecPadre(i)(4).ToString.Trim
                lstFormulas.Add(SeaGuardaFormula)
            End If
            ' CInt needs a numeric comp_mt; a null or text value throws here. For example, comp_mt
            ' 0 or 1 is expanded further, while comp_mt 3 is listed but not expanded.
            If CInt(dtsConsulDirecPadre(i)(2)) < 3 Then formulas(IClsDevuelveDts.DevuelveValor("codigo", _
                                   "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M05 " & _
                                   "on EP.idprodu01=M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "CIDPRODUCTO"), _
                                   "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01='", "CCODIGOPRODUCTO='") & Replace(Convert.ToString(dtsConsulDirecPadre(i)(0)), "'", "''") & "' and padre='0'", "S"))
        Next
    End Sub
End Class
