' Validates edits on the delivery grid dgvEntregasP, where column 14 holds a quantity and column
' 15 a date, and keeps each row's "embarque" flag in step with them. Quantity keystrokes are
' filtered, and the value is then checked against the box quantity of the selected row in
' dgvDetallesP when a configuration flag asks for it. Dates chosen in dtpFechaCam are compared as
' trimmed strings with fechaOriginal, which the picker's ValueChanged handler records. Scrolling,
' leaving the picker or clicking the menu rolls a later date back and clears the flag.
Imports System.ComponentModel
Imports Librerias.BaseDeDatos

Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

    Private Sub dgvEntregasP_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvEntregasP.CellValidating
        ' Nothing is validated until datCargados is 1, so filling the grid does not trigger these
        ' checks.
        If datCargados = 1 Then
            If e.ColumnIndex = 14 Then
                Dim _CantidadSugerida As String = e.FormattedValue

                ' An empty entry or a lone decimal point cannot be a quantity, so CancelEdit
                ' restores the old value instead of keeping the user in the cell.
                If _CantidadSugerida = "" Or _CantidadSugerida = "." Then
                    dgvEntregasP.CancelEdit()
                    Exit Sub
                Else
                    Dim cantidad As Double = e.FormattedValue

                    If cantidad = 0 Then
                        dgvEntregasP.CancelEdit()
                        Exit Sub
                    End If

                    ' During CellValidating, Value still holds the committed value, so the box
                    ' checks below run only when the typed quantity equals it.
                    Dim cantidaPedido As Double = Trim(dgvEntregasP(e.ColumnIndex, e.RowIndex).Value)
                    If cantidaPedido = cantidad Then
                        Dim _cantidadCaja As Double = Trim(dgvDetallesP.CurrentRow.Cells("CIMPORTE01").Value)
                        ' The configuration row with ident 15 and ctipodoc 101 decides whether
                        ' quantities must be whole boxes.
                        Dim validaEmbarque As Boolean = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident = 15 AND ctipodoc = 101", "S")
                        If validaEmbarque Then
                            ' A box quantity of zero skips the check, so Mod never divides by
                            ' zero, and embarque is left as it was.
                            If _cantidadCaja <> 0 Then
                                If cantidad Mod _cantidadCaja = 0 Then
                                    ' Only rows whose ident is 0 are marked embarque = 1.
                                    If Trim(dgvEntregasP.Item("ident", e.RowIndex).Value) = 0 Then
                                        If cantidad = cantidaPedido Then
                                            dgvEntregasP.Item("embarque", e.RowIndex).Value = 1
                                        End If
                                    End If
                                Else
                                    ' This rounds up to the next whole box: 25 with boxes of 12
                                    ' gives Truncate(25/12) = 2, plus 1 makes 3 boxes, so 36 is
                                    ' suggested. e.Cancel keeps the cell in edit until the
                                    ' quantity fits.
                                    Dim cantidadCajas As Double = Math.Truncate(cantidad / _cantidadCaja)
                                    cantidadCajas = cantidadCajas + 1
                                    Dim CantidadSugerido As Double = cantidadCajas * _cantidadCaja
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad no cuadra a cajas, cantidad sugerida: " & CantidadSugerido)
                                    e.Cancel = 1
                                End If
                            End If
                        Else
                            If Trim(dgvEntregasP.Item("ident", e.RowIndex).Value) = 0 Then
                                If cantidad = cantidaPedido Then
                                    dgvEntregasP.Item("embarque", e.RowIndex).Value = 1
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' On a row marked embarque = 1, moving the date later clears the mark.
            If e.ColumnIndex = 15 Then
                If Trim(dgvEntregasP.Item("embarque", e.RowIndex).Value) = 1 Then
                    Dim nuevaFecha As String = Trim(e.FormattedValue)
                    Dim fechaInicio As String = ""

                    If IsDBNull(dgvEntregasP(e.ColumnIndex, e.RowIndex).Value) Then
                        fechaInicio = ""
                    Else
                        fechaInicio = Trim(dgvEntregasP(e.ColumnIndex, e.RowIndex).Value)
                    End If

                    ' This compares trimmed strings, so "later" follows text order of the
                    ' displayed format. An empty previous date makes any non-empty new date count
                    ' as later.
                    If nuevaFecha > fechaInicio Then
                        dgvEntregasP.Item("embarque", e.RowIndex).Value = 0
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvEntregasP_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvEntregasP.EditingControlShowing
        ' The grid reuses its editing control across cells, so removing the handler first stops a
        ' second subscription from piling up.
        RemoveHandler e.Control.KeyPress, AddressOf ValidarKeypress
        AddHandler e.Control.KeyPress, AddressOf ValidarKeypress
    End Sub
    Private Sub ValidarKeypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Enter (character 13) clears the message. Other keys go through numeros only while the
        ' current cell is in column 14.
        If e.KeyChar = Convert.ToChar(13) Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Else
            Dim Dgv As DataGridViewCell = dgvEntregasP.CurrentCell
            Dim txt As Windows.Forms.TextBox = CType(sender, Windows.Forms.TextBox)
            If Dgv.ColumnIndex = 14 Then
                ICLSLlenaControl.numeros(e, txt)
            End If
        End If
    End Sub

    Private Sub dgvEntregasP_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvEntregasP.Scroll
        ' Scrolling moves the grid under the floating picker, so the pending date is settled and
        ' the picker hidden. A date later than fechaOriginal is reverted, together with "fechar"
        ' when the column is 15, and a row with ident 0 loses its embarque mark.
        If dtpFechaCam.Visible = True AndAlso dgvEntregasP.CurrentCell IsNot Nothing Then
            Dim columna As Integer = dgvEntregasP.CurrentCell.ColumnIndex
            Dim fila As Integer = dgvEntregasP.CurrentCell.RowIndex
            Dim nuevaFecha As String = Trim(dgvEntregasP(columna, fila).Value)
            If nuevaFecha > fechaOriginal Then
                dgvEntregasP(columna, fila).Value = fechaOriginal
                If columna = 15 Then
                    dgvEntregasP("fechar", fila).Value = fechaOriginal
                End If

                If Trim(dgvEntregasP.Item("ident", fila).Value) = 0 Then
                    dgvEntregasP.Item("embarque", fila).Value = 0
                End If
            End If
        End If

        dtpFechaCam.Visible = False
    End Sub

    ''' <summary>
    ''' This applies the same rollback as Scroll when the picker loses focus.
    ''' </summary>
    Private Sub dtpFechaCam_LostFocus(sender As Object, e As EventArgs) Handles dtpFechaCam.LostFocus
        Dim columna As Integer = dgvEntregasP.CurrentCell.ColumnIndex
        Dim fila As Integer = dgvEntregasP.CurrentCell.RowIndex
        Dim nuevaFecha As String = Trim(dgvEntregasP(columna, fila).Value)

        If nuevaFecha > fechaOriginal Then
            dgvEntregasP(columna, fila).Value = fechaOriginal
            If columna = 15 Then
                dgvEntregasP("fechar", fila).Value = fechaOriginal
            End If

            If Trim(dgvEntregasP.Item("ident", fila).Value) = 0 Then
                dgvEntregasP.Item("embarque", fila).Value = 0
            End If
        End If

        dtpFechaCam.Visible = False
    End Sub

    ''' <summary>
    ''' Before any toolbar action, the message is cleared and an open picker gets the same rollback.
    ''' EndEdit then commits the pending grid edit, so the action sees current values.
    ''' </summary>
    Private Sub tstMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tstMenu.ItemClicked
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        If dtpFechaCam.Visible = True Then
            Dim columna As Integer = dgvEntregasP.CurrentCell.ColumnIndex
            Dim fila As Integer = dgvEntregasP.CurrentCell.RowIndex
            Dim nuevaFecha As String = Trim(dgvEntregasP(columna, fila).Value)

            If nuevaFecha > fechaOriginal Then
                dgvEntregasP(columna, fila).Value = fechaOriginal

                If columna = 15 Then
                    dgvEntregasP("fechar", fila).Value = fechaOriginal
                End If

                If Trim(dgvEntregasP.Item("ident", fila).Value) = 0 Then
                    dgvEntregasP.Item("embarque", fila).Value = 0
                End If
            End If
            dtpFechaCam.Visible = False
        End If
        dgvEntregasP.EndEdit()
    End Sub

    ''' <summary>
    ''' Any edit after loading clears a stale message.
    ''' </summary>
    Private Sub txtPPCliente_TextChanged(sender As Object, e As EventArgs) Handles txtPPCliente.TextChanged
        If datCargados = 1 Then ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    Private Sub txtPObserva_TextChanged(sender As Object, e As EventArgs) Handles txtPObserva.TextChanged
        If datCargados = 1 Then ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    Private Sub dtpDFechaCliN_ValueChanged(sender As Object, e As EventArgs) Handles dtpDFechaCliN.ValueChanged
        If datCargados = 1 Then ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    Private Sub txtDObserva_TextChanged(sender As Object, e As EventArgs) Handles txtDObserva.TextChanged
        If datCargados = 1 Then ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    ''' <summary>
    ''' fechaOriginal follows the picker text only while visibleDTPFecha is 1, so other changes do
    ''' not move the baseline the rollback handlers compare against.
    ''' </summary>
    Private Sub dtpFechaCam_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaCam.ValueChanged
        If visibleDTPFecha = 1 Then
            fechaOriginal = dtpFechaCam.Text
        End If
    End Sub

    ''' <summary>
    ''' Sleep blocks only the worker thread for 1000 ms, and the UI thread stays responsive.
    ''' </summary>
    Private Sub BackgroundWorker4_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        Threading.Thread.Sleep(1000)
    End Sub
End Class
