' Filters keystrokes in the division field, asks for confirmation before the form closes with
' unsaved rows, and runs the formula panel. Applying the panel evaluates each component's formula
' with a VBScript engine. It writes the annotated formula and the result back to estruc_producto,
' then adds or replaces a colon-joined entry in lstFrmDocto; guardar later walks that list to fill
' tblFormulaDocto. While the panel is shown, the header, detail and toolbar are disabled, and both
' panel buttons enable them again.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' In piece mode the field accepts digits, backspace and one decimal point, with at most five
    ''' decimals. In division mode it accepts a single digit 0–9, and Enter always passes.
    ''' </summary>
    Private Sub txtDivPart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDivPart.KeyPress
        If rdbPzaOrd.Checked = True Then
            ' Backspace (8) is never blocked in piece mode, so a full field can still be edited.
            If Asc(e.KeyChar) <> 8 Then
                ' 46 is the decimal point; a second one is rejected.
                If Asc(e.KeyChar) = 46 Then
                    If txtDivPart.Text.Contains(".") = True Then
                        e.Handled = True
                    End If

                ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                    e.Handled = True
                ElseIf txtDivPart.Text.Contains(".") = True Then
                    ' sArr(1) is the fractional part. With "12.34567" and the caret after the dot,
                    ' typing 8 is blocked, but a digit typed before the dot is still accepted.
                    Dim sArr() As String = txtDivPart.Text.Split(".")
                    If sArr(1).Length >= 5 AndAlso txtDivPart.SelectionLength = 0 AndAlso txtDivPart.SelectionStart > txtDivPart.Text.IndexOf(".") Then
                        e.Handled = True
                    End If
                End If
            End If
        ElseIf rdbDivOrd.Checked = True Then
            ' Every key except Enter is blocked once the box holds one character, and non-digits
            ' are blocked even when it is empty.
            If Asc(e.KeyChar) <> 13 Then
                If txtDivPart.Text.Length >= 1 Then
                    e.Handled = True
                End If
                If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub txtDivPart_TextChanged(sender As Object, e As EventArgs) Handles txtDivPart.TextChanged


    End Sub

    Private Sub DgvPedidos_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvPedidos.CellBeginEdit

        If e.ColumnIndex = 9 Then

        End If
    End Sub

    ''' <summary>
    ''' Cancels the close if the user answers Cancel. The prompt appears when the saved document's
    ''' movement count differs from the grid's row count, or when a non-empty grid has no saved
    ''' document.
    ''' </summary>
    Private Sub FrmPln06_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim iPos As Integer = Me.DgvPedidos.Rows.Count
        Try
            ' The lookup matches on folio only. Val turns non-numeric text into 0.
            Dim existe = iClsDevuelveDts.DevuelveValor("iddocto", "transacciodocto", "where folio = " & Val(txtFolio.Text), "S")
            If existe <> "NULL" Then
                Dim dts = iClsDevuelveDts.DevuelveDTS("idmovi", "transacciomovi", "where iddocto = " & CStr(CInt(existe)), 0).Tables(0)
                ' Only the pass where i equals the row count does anything, so the check runs
                ' once, against the last grid row.
                For i As Integer = 1 To Me.DgvPedidos.Rows.Count
                    If i = Me.DgvPedidos.Rows.Count Then
                        If Me.DgvPedidos.Item(0, iPos - 1).Value <> "" Then
                            If Me.DgvPedidos.Rows.Count <> dts.Rows.Count Then
                                If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                    e.Cancel = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' A non-empty first cell in the current row, with no saved document, means the entered
            ' rows were never stored.
            If Me.DgvPedidos.Rows.Count > 0 AndAlso Me.DgvPedidos.Item(0, Me.DgvPedidos.CurrentCell.RowIndex).Value <> "" Then

                If existe = "NULL" Then
                    If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        e.Cancel = True
                    Else
                        ' Leaving without saving empties the characteristics list kept on
                        ' OdbConnection.
                        OdbConnection.lstCaracteristicas.Clear()
                    End If
                End If
            End If


        Catch ex As Exception
            ' A failure here leaves e.Cancel unset unless it was already set, so the form still
            ' closes.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the panel without evaluating or storing anything.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        pnlFormulas.Visible = False
        Me.grbDetalle.Enabled = True
        Me.grbEncabezado.Enabled = True
        Me.ToolStrip1.Enabled = True
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim sc As MSScriptControl.ScriptControl = New MSScriptControl.ScriptControl()
        Dim dCantidadRes As Double
        ' Restricts scripts to objects marked safe, and evaluates expressions as VBScript.
        sc.UseSafeSubset = True
        sc.Language = "VBScript"

        For i As Integer = 1 To Me.dgvValorFormula.Rows.Count - 1
            ' The second-to-last column holds the component code used to find its formula.
            Dim consulta = "where codigo='" & Me.dgvValorFormula.Item(Me.dgvValorFormula.Columns.Count - 2, i).Value & "'"
            Dim idFormula = iClsDevuelveDts.DevuelveValor("formula", "estruc_producto", consulta, "S")
            ' estruc_producto.formula stores "id:expression". The text before the last colon is
            ' the id, so "12:[A]*2" gives "12".
            idFormula = idFormula.Substring(0, idFormula.LastIndexOf(":"))
            Dim val = iClsDevuelveDts.DevuelveValor("formula", "tblFormulas", "where idformula=" & idFormula, "S")
            Dim valOriginal = val
            ' Variables come in groups of five columns starting at column 1 (1, 6, 11, …). The
            ' name is at j and its value at j+1.
            For j As Integer = 1 To Me.dgvValorFormula.Columns.Count - 1
                If j Mod 5 = 1 Then
                    If Me.dgvValorFormula.Item(j, i).Value <> "" Then
                        ' For "[A]*[B]" with A=3 and B=4, val becomes "[A=3]*[B=4]" for storage,
                        ' and valOriginal becomes "3*4" for evaluation.
                        Dim sNew As String = "[" & Me.dgvValorFormula.Item(j, i).Value & "=" & Me.dgvValorFormula.Item(j + 1, i).Value & "]"
                        val = val.Replace("[" & Me.dgvValorFormula.Item(j, i).Value & "]", sNew)
                        valOriginal = valOriginal.Replace("[" & Me.dgvValorFormula.Item(j, i).Value & "]", Me.dgvValorFormula.Item(j + 1, i).Value)
                    End If
                End If
            Next
            ' For "Round(3*4.5,2)", the chars after the first "(" up to the comma form sOper
            ' "3*4.5". The chars after the comma, except ")", form sDecimal "2". Text before the
            ' first "(" is not evaluated.
            If valOriginal.Contains("Round") Then
                If valOriginal.Contains(",") Then
                    Dim arrChars() As Char = valOriginal.ToArray
                    Dim iPart As Byte = 0
                    Dim sOper As String = Nothing
                    Dim sDecimal As String = Nothing
                    For j As Integer = 0 To arrChars.Length - 1
                        If arrChars(j) = "(" And iPart = 0 Then
                            iPart = 1
                        ElseIf arrChars(j) = "," Then
                            iPart = 2
                        ElseIf arrChars(j) <> ")" And iPart = 2 Then
                            sDecimal += arrChars(j)
                        ElseIf iPart = 1 Then
                            sOper += arrChars(j)
                        End If
                    Next
                    dCantidadRes = sc.Eval(sOper)

                    ' A "+" after the digit count rounds halves away from zero, a "-" rounds to
                    ' even, and no sign rounds away from zero. For example, 2.125 with "2-" gives
                    ' 2.12.
                    If sDecimal.Contains("+") Then
                        Dim iDecimal As Integer = sDecimal.Substring(0, sDecimal.IndexOf("+"))

                        dCantidadRes = Math.Round(dCantidadRes, iDecimal, MidpointRounding.AwayFromZero)

                    ElseIf sDecimal.Contains("-") Then
                        Dim iDecimal As Integer = sDecimal.Substring(0, sDecimal.IndexOf("-"))
                        dCantidadRes = Math.Round(dCantidadRes, iDecimal, MidpointRounding.ToEven)
                    Else
                        Dim iDecimal As Integer = sDecimal
                        dCantidadRes = Math.Round(dCantidadRes, iDecimal, MidpointRounding.AwayFromZero)
                    End If
                Else
                    dCantidadRes = sc.Eval(valOriginal)
                End If
            Else


                dCantidadRes = sc.Eval(valOriginal)
            End If

            ' The invariant culture writes 13.5 as "13.5" whatever the regional settings.
            Me.iClsManttoTablas.operacion("update estruc_producto set formula='" & idFormula & ":" & val.Replace("'", "''") & "',cantidad=" & dCantidadRes.ToString(Globalization.CultureInfo.InvariantCulture) & " where codigo='" & CStr(Me.dgvValorFormula.Item(Me.dgvValorFormula.Columns.Count - 2, i).Value).Replace("'", "''") & "'")
            ' The entry's fields are formula id, annotated formula, product id, 1-based grid row,
            ' result and the last column's value.
            Dim sCadena As String = idFormula & ":" & val & ":" & iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admproductos"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01='", "ccodigoproducto='") & Me.dgvValorFormula.Item(0, i).Value & "'", "S") & ":" & CStr(Me.DgvPedidos.CurrentRow.Index + 1) & ":" & CStr(dCantidadRes) & ":" & Me.dgvValorFormula.Item(Me.dgvValorFormula.Columns.Count - 1, i).Value
            Dim iPos As Integer
            ' 0 means no match, so the entry is appended; otherwise it replaces the entry at iPos.
            Dim bResultado = buscarFormula(sCadena, iPos)
            If bResultado = 0 Then
                lstFrmDocto.Add(sCadena)
            Else
                lstFrmDocto(iPos) = sCadena
            End If
        Next
        pnlFormulas.Visible = False

        Me.grbDetalle.Enabled = True
        Me.grbEncabezado.Enabled = True
        Me.ToolStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Scans lstFormulas. It returns 0 when no line matches and leaves iPosicion untouched. On a
    ''' match it returns 1, or 2 when field 10 differs from the line's field 3, and iPosicion ends
    ''' at the last matching line.
    ''' </summary>
    Public Function buscarFormula(ByVal scadena As String, ByRef iPosicion As Integer) As Integer
        Dim i As Integer = 0
        Dim bResultado As Integer = 0
        Dim aMayor As String() = scadena.Split(":")
        For Each sLinea As String In lstFormulas
            Dim aMenor As String() = sLinea.Split(":")
            If aMayor(0) = aMenor(1) And aMayor(4) = aMayor(5) And aMayor(9) = aMayor(2) Then
                bResultado = 1
                If aMayor(10) <> aMenor(3) Then
                    bResultado = 2
                End If
                iPosicion = i
            End If
            i += 1
        Next
        Return bResultado
    End Function


    ''' <summary>
    ''' Opens the formula panel for the current order row.
    ''' </summary>
    Private Sub DgvPedidos_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DgvPedidos.MouseDoubleClick
        desplegarFormula()
    End Sub

    Private Sub txtFolio_TextChanged(sender As Object, e As EventArgs) Handles txtFolio.TextChanged

    End Sub


    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Me.Close()
    End Sub
End Class
