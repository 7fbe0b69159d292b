' Confirms the automatic outputs chosen in dgvMovExtra against the entry quantity, copies them to
' dgvExtra and then adds the entry line to DgvEntradas. The remaining handlers edit dgvMovExtra
' and open a lookup form next to the current cell: ponerboton stores that cell's rectangle in r,
' and catalogoF3 places the dialog from it. Option Strict Off allows the implicit text-to-number
' conversions used throughout, such as comparing a Double with txtCant.Text.
Option Strict Off

Imports vb = Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Math


Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' resultado is 2 when the selected quantities match txtCant, 0 when they exceed it and 3 when
    ''' they fall short. The loop stops at the first mismatch, so the entry is added only if every
    ''' component row matches. With no component rows, resultado stays 1 and only limpiaCampos runs.
    ''' For example, 10 entered with selected rows of 4 and 6 gives 2.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click

        Try
            Dim dts As DataSet

            ' Quotes are removed from CmbOrdPro rather than doubled. The combo text is matched
            ' against ALLTRIM(STR(orden))+ALLTRIM(folio), so orden 12 with folio "A" matches
            ' "12A".
            dts = iclsDevuelveDts.DevuelveDTS("idprodu01", "planea_produccion", "WHERE  padre=(select codigo FROM planea_produccion WHERE ALLTRIM(STR(orden))+ALLTRIM(folio)='" + CmbOrdPro.Text.Trim().Replace("'", "") + "' AND idprodu01=" + idprod + " AND Serie=1) AND ALLTRIM(STR(orden))+ALLTRIM(folio)='" + CmbOrdPro.Text.Trim().Replace("'", "") + "' AND Serie=1 AND (seccion=1 OR seccion=2)", 1)


            Dim resultado = 1
            Dim msj As String = ""
            Dim cantAux As Double = 0
            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                cantAux = 0
                For i_ As Integer = 0 To dgvMovExtra.RowCount - 1
                    Dim idprodDmg As String = dts.Tables(0)(i)(0).ToString.Trim
                    Dim idprodCurr As String = dgvMovExtra(0, i_).Value.ToString.Trim
                    Dim is_sel As Boolean = dgvMovExtra.Rows(i_).Selected
                    If (is_sel) Then
                        If (dgvMovExtra(3, i_).Value.ToString.Trim = dts.Tables(0)(i)(3).ToString.Trim) Then
                            cantAux += dgvMovExtra(6, i_).Value
                        End If

                    End If
                Next

                If (cantAux = txtCant.Text) Then
                    resultado = 2
                ElseIf (cantAux > txtCant.Text) Then
                    resultado = 0
                    msj = "Las cantidades de las salidas automaticas es mayor a la cantidad de entrada"
                    Exit For
                ElseIf (cantAux < txtCant.Text) Then
                    resultado = 3
                    msj = "La cantidad del movimiento de entrada es menor a las cantidades de las salidas automaticas"
                    Exit For
                End If
            Next




            If (resultado = 2) Then

                ' Only selected rows with a quantity above zero are copied. Their cells are
                ' rearranged into dgvExtra's column order, with idprod added as the last cell.
                For i_ As Integer = 0 To dgvMovExtra.RowCount - 1
                    Dim val As Double = dgvMovExtra(6, i_).Value

                    If (val > 0) Then
                        Dim is_sel As Boolean = dgvMovExtra.Rows(i_).Selected
                        If (is_sel) Then

                            dgvExtra.Rows.Add(dgvMovExtra(3, i_).Value, dgvMovExtra(4, i_).Value, dgvMovExtra(5, i_).Value, dgvMovExtra(1, i_).Value, dgvMovExtra(0, i_).Value, dgvMovExtra(7, i_).Value, dgvMovExtra(2, i_).Value, dgvMovExtra(8, i_).Value, dgvMovExtra(9, i_).Value, dgvMovExtra(10, i_).Value, idprod)
                        End If
                    End If


                Next

                tsbGuardar.Enabled = True

                dgvMovExtra.Rows.Clear()
                tstMenu.Enabled = True
                grbEncabezado.Enabled = True
                grbDetalle.Enabled = True

                ' The unit id is looked up by the unit name in MaskedTextBox1, which must happen
                ' before the fields are cleared below.
                Dim ID_UNI As String = iclsDevuelveDts.DevuelveValor("Cidunidad", "Mgw10026", "WHERE Cnombreu01 ='" + MaskedTextBox1.Text.Replace("'", "") + "'", "S")
                ' With no leading digit and with grouping, "1234.5" at 2 decimals becomes
                ' "1,234.50". The reset at 259 instead uses a leading digit, parentheses for
                ' negatives and no grouping, giving "0.00".
                DgvEntradas.Rows.Add(TxtProd.Text, txtDescrip.Text, TxtAlm.Text, FormatNumber(txtCant.Text, iDecimalesUnidades, vbFalse, vbFalse, vbTrue), CmbOrdPro.Text.Trim, idprod, idAlmacen, ID_UNI, identif, "", txtSerie.Text)
                TxtProd.Text = ""
                TxtAlm.Text = ""
                txtCant.Text = ""
                txtExis.Text = ""
                txtLote.Text = ""
                txtDescrip.Text = ""
                idprod = ""
                idAlmacen = ""
                MaskedTextBox1.Text = ""
                mktAlmacen.Text = ""
                CmbOrdPro.Text = ""
                PnlMovAuto.Visible = 0
                txtCantProd.Text = FormatNumber(0, iDecimalesUnidades, vbFalse, vbFalse, vbTrue)
                txtCantRes.Text = FormatNumber(0, iDecimalesUnidades, vbTrue, vbTrue, vbFalse)

            ElseIf (resultado = 0) Then
                MsgBox(msj, vbOKOnly + vbCritical)
            ElseIf (resultado = 3) Then
                MsgBox(msj, vbOKOnly + vbExclamation)
            End If

            ' limpiaCampos runs on every outcome, including the ones that only show a message.
            limpiaCampos()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub gravarMovAuto()

    End Sub

    Private Sub dgvMovExtra_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovExtra.CellClick


    End Sub

    ''' <summary>
    ''' Saves the current cell's rectangle in r, which catalogoF3 later uses to place its dialog,
    ''' and puts btnGrid near the cell's right edge. For example, r.X 100, width 80, row headers 40
    ''' and a 20-px button give x 180, so the button sits at 190.
    ''' </summary>
    Private Sub ponerboton()

        r = Me.dgvMovExtra.GetCellDisplayRectangle(Me.dgvMovExtra.CurrentCell.ColumnIndex, Me.dgvMovExtra.CurrentCell.RowIndex, True)
        Call Me.dgvMovExtra.GetCellDisplayRectangle(Me.dgvMovExtra.CurrentCell.ColumnIndex, Me.dgvMovExtra.CurrentCell.RowIndex, True)

        Dim x As Integer = r.X + dgvMovExtra.RowHeadersWidth + r.Width - btnGrid.Width - 20
        btnGrid.Location = New System.Drawing.Point(x + 10, r.Y + 4)
        btnGrid.Visible = -1

    End Sub

    Private Sub dgvMovExtra_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovExtra.CellContentClick
        ' Clicking column 7 copies the checkbox in cell 1 into cell 10 as 1 or 0.
        If (e.ColumnIndex = 7) Then

            Dim is_sel As Boolean = Convert.ToBoolean(dgvMovExtra.Rows(e.RowIndex).Cells(1).Value)
            If (is_sel) Then
                dgvMovExtra.Rows(e.RowIndex).Cells(10).Value = 1
            Else
                dgvMovExtra.Rows(e.RowIndex).Cells(10).Value = 0
            End If

        End If


    End Sub

    Private Sub dgvMovExtra_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovExtra.CellEndEdit
        ' A quantity above the stock in column 8 is reset to "0.0". For example, 12 typed against
        ' 10 in stock is reset.
        If (e.ColumnIndex = 6) Then
            Dim val1 As Double = dgvMovExtra(e.ColumnIndex, e.RowIndex).Value
            Dim val2 As Double = dgvMovExtra(8, e.RowIndex).Value
            If (val1 > val2) Then
                MsgBox("La cantidad es mayor a las existencias", vbOKOnly + vbExclamation)
                dgvMovExtra(e.ColumnIndex, e.RowIndex).Value = "0.0"
            End If
        End If

    End Sub

    Private Sub dgvMovExtra_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvMovExtra.KeyDown
        ' F3 in column 2 opens the warehouse lookup and writes the chosen code into column 0.
        If dgvMovExtra.CurrentCell.ColumnIndex = 2 Then
            Select Case e.KeyCode
                Case Keys.F3
                    dgvMovExtra.Item(0, dgvMovExtra.CurrentRow.Index).Value = catalogoF3(
                        "Ccodigoa01", "Cnombrea01", "Cidalmacen", "Mgw10003", "WHERE ", FrmGen002_Busquedas)
            End Select
        End If

    End Sub

    Private Sub dgvMovExtra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvMovExtra.KeyPress
        If dgvMovExtra.CurrentCell.RowIndex = 0 Then
            Select Case e.KeyChar 'busco en el codigo la letra que presionamos y si cumple la condicion
                ' ChrW(Keys.F3) is the character "r", so typing r in the first row opens the
                ' warehouse lookup and writes the code into column 6.
                Case ChrW(Keys.F3)
                    dgvMovExtra.Item(6, dgvMovExtra.CurrentRow.Index).Value = catalogoF3(
                        "Ccodigoa01", "Cnombrea01", "Cidalmacen", "Mgw10003", "WHERE ", FrmGen002_Busquedas)
            End Select
        End If

    End Sub

    Private Sub dgvMovExtra_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMovExtra.SelectionChanged
        ' Comparing the Boolean with 0 is true only when the current cell is not in column 9, so
        ' the button is shown for every other column.
        If dgvMovExtra.CurrentCell IsNot Nothing AndAlso (dgvMovExtra.CurrentCell.ColumnIndex = 9) = 0 Then
            btnGrid.Visible = -1
        End If

    End Sub

    ''' <summary>
    ''' Passes the lookup fields through the G* globals and opens f modally at the screen point of
    ''' r, measured from whichever grid is visible. The code is always read back from
    ''' FrmGen002_Busquedas, whichever form was passed in. It relies on ponerboton having set r
    ''' first.
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String 'LLAMA AL FORMULARIO DE BUSQUEDAS
        Dim p As Point
        p.X = r.X
        p.Y = r.Y
        If (pnlCapasMulti.Visible = True) Then
            p = dgvCapaMulti.PointToScreen(p)
        Else
            p = dgvMovExtra.PointToScreen(p)
        End If

        catalogoF3 = ""
        f.StartPosition = FormStartPosition.Manual
        GCampo1 = cmp1
        GCampo2 = cmp2
        GCampo3 = cmp3
        Gtabla = tbl
        GCondicion = cond
        f.Left = p.X
        f.Top = p.Y + 10
        f.ShowDialog() 'Manda llamar el formulario y le muestra al usuario
        btnGrid.Visible = 0
        ' While the automatic outputs panel is open, the identifier of the chosen record also goes
        ' into column 5 of the current row.
        If (PnlMovAuto.Visible = True) Then
            dgvMovExtra(5, dgvMovExtra.CurrentRow.Index).Value = FrmGen002_Busquedas.Gidentificador
        End If
        catalogoF3 = FrmGen002_Busquedas.GCodigo 'Obtiene el codigo del producto resultante

    End Function

End Class
