' Handles two grids on the form: a structure list where one row is picked as the mold, and a
' material tree where substitute rows can take part of a parent's quantity. Clicking a structure
' row moves a single tick mark, and the accept button reads the current row's third column into
' iIdMolde and re-enables the rest of the form. In the material tree, clicking the first cell of
' an Azure substitute row either switches it on with an entered quantity, capped by the parent's
' quantity, or switches it off with its values zeroed. The refresh button then zeroes each
' parent's own quantity when any of its substitutes is on, and calls calcular.
Imports AdvancedDataGridView

Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    Private Sub btnAceptarEstru_Click(sender As Object, e As EventArgs) Handles btnAceptarEstru.Click
        ' Reads the current row, not the row flagged in column 1 by dgvEstructura_CellClick.
        iIdMolde = dgvEstructura(2, dgvEstructura.CurrentRow.Index).Value
        pnlEstructura.Visible = False
        pnlBuscaProd.Enabled = True
        pnlMenu.Enabled = True
        tgvListaMat.Enabled = True
    End Sub

    Private Sub dgvEstructura_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstructura.CellContentClick

    End Sub

    Private Sub dgvEstructura_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstructura.CellClick
        ' Header clicks give a row index of -1 and are ignored.
        If e.RowIndex < 0 Then
            Return
        End If
        ' Clears every row's image and flag first, so only the clicked row ends up ticked with
        ' flag 1.
        For j As Integer = 0 To dgvEstructura.Rows.Count - 1
            dgvEstructura(0, j).Value = My.Resources.nada
            dgvEstructura(1, j).Value = 0
        Next
        dgvEstructura(0, e.RowIndex).Value = My.Resources.tick
        dgvEstructura(1, e.RowIndex).Value = 1
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub tgvListaMat_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles tgvListaMat.CellClick
        Try
            If e.RowIndex < 0 Then
                Return
            End If

            ' Only clicks on the first column toggle a substitute.
            If e.ColumnIndex = 0 Then
                Dim nodo As New AdvancedDataGridView.TreeGridNode
                nodo = Me.tgvListaMat.CurrentNode

                Dim dCosto As Double
                Dim sCodigoPadre As String
                Dim dCantidadPadre, dDistribuida As Double
                ' The parent product code is looked up from the clicked row's product id in column
                ' 4 through sustitucionmulti. The product table and its column names depend on the
                ' system type.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sCodigoPadre = ICLSDevuelveDts.DevuelveValor("CCODIGOP01", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodp=M05.CIDPRODU01", "where idprodh=" & Val(Convert.ToString(tgvListaMat(4, e.RowIndex).Value)), "S")
                Else
                    sCodigoPadre = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "sustitucionmulti SM inner join admProductos M05 on SM.idprodp=M05.CIDPRODUCTO", "where idprodh=" & Val(Convert.ToString(tgvListaMat(4, e.RowIndex).Value)), "S")
                End If

                dCantidadPadre = 0
                ' The parent's required quantity is column 5 of the first row whose column 1
                ' matches the code. It stays 0 if no row matches.
                For j As Integer = 0 To tgvListaMat.Rows.Count - 1
                    If sCodigoPadre = tgvListaMat(1, j).Value Then
                        dCantidadPadre = tgvListaMat(5, j).Value
                        Exit For
                    End If
                Next

                dDistribuida = 0
                ' Sums column 6 of every row whose column 2 names this parent, giving the quantity
                ' already assigned to its substitutes.
                For k As Integer = 0 To tgvListaMat.Rows.Count - 1
                    If sCodigoPadre = tgvListaMat(2, k).Value Then
                        dDistribuida = dDistribuida + tgvListaMat(6, k).Value
                    End If
                Next

                dCosto = tgvListaMat(8, e.RowIndex).Value
                ' Only Azure rows, the substitutes, react to the click. Column 10 is their on/off
                ' flag.
                If nodo.DefaultCellStyle.BackColor = Color.Azure Then
                    If tgvListaMat(10, e.RowIndex).Value = 0 Then
                        Dim sCantidad As String
                        ' Asks again until the entry is numeric, so an empty entry also repeats
                        ' the prompt.
                        Do
                            sCantidad = InputBox("Introduce cantidad", "", "")
                        Loop Until IsNumeric(sCantidad)
                        dDistribuida += CDbl(sCantidad)
                        ' Example: the parent needs 10 and the substitutes already hold 6.
                        ' Entering 5 gives 11 and is refused. Entering 4 gives 10 and is accepted,
                        ' and with a cost of 2.5 the total in column 22 becomes 10.
                        If dDistribuida <= dCantidadPadre Then
                            tgvListaMat(6, e.RowIndex).Value = FormatNumber(sCantidad, OdbConnection.iDecimalesUnidades)
                            tgvListaMat(7, e.RowIndex).Value = FormatNumber(dCosto, OdbConnection.iDecimalesUnidades)
                            tgvListaMat(22, e.RowIndex).Value = FormatNumber(CDbl(sCantidad) * dCosto, OdbConnection.iDecimalesUnidades)
                            nodo.Image = My.Resources.si
                            tgvListaMat(10, e.RowIndex).Value = 1
                        Else
                            MsgBox("La cantidad distribuida en los sutitutos es mayor a la cantidad requerida del padre", MsgBoxStyle.Critical)
                        End If
                    Else
                        ' A click on a substitute that is already on switches it off and zeroes
                        ' its quantity, cost and total.
                        nodo.Image = Nothing
                        tgvListaMat(10, e.RowIndex).Value = 0
                        tgvListaMat(6, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
                        tgvListaMat(7, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
                        tgvListaMat(22, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbAct_Click(sender As Object, e As EventArgs) Handles tsbAct.Click
        Try
            If tgvListaMat.Rows.Count > 0 Then
                Dim iFila As Integer = 0
                Dim iBandera As Integer = 0
                While iFila <= tgvListaMat.Rows.Count - 1
                    ' A row counts as a parent when its product id appears as idprodp in
                    ' sustitucionmulti.
                    If CDbl(ICLSDevuelveDts.DevuelveValor("Max(idprodp)", "sustitucionmulti", "where idprodp=" & Val(Convert.ToString(tgvListaMat(4, iFila).Value)), "I")) <> 0 Then
                        Dim iHijo As Integer = iFila + 1
                        Dim iPadre As Integer = iFila
                        ' Its substitutes are the consecutive Azure rows right after it. Any one
                        ' of them flagged in column 10 sets iBandera.
                        Do While iHijo <= tgvListaMat.Rows.Count - 1 AndAlso tgvListaMat.Rows(iHijo).DefaultCellStyle.BackColor = Color.Azure
                            If tgvListaMat(10, iHijo).Value = 1 Then
                                iBandera = 1
                            End If
                            iHijo = iHijo + 1
                            If iHijo > tgvListaMat.Rows.Count - 1 Then
                                Exit Do
                            End If
                        Loop
                        ' Skips past the substitutes so the outer loop resumes at the first row
                        ' after them.
                        iFila = iHijo - 1
                        If iBandera = 1 Then
                            ' A parent with an active substitute has its own quantity zeroed
                            ' before calcular runs, and the flag is reset for the next parent.
                            tgvListaMat(6, iPadre).Value = 0
                            iBandera = 0
                        End If
                    End If
                    iFila = iFila + 1
                End While
                calcular()
            Else
                MsgBox("Debes de analizar un producto", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
