' Cancels selected production coupons from the DgvCupones grid and supports its editing and
' printing. The cancel button needs a non-empty selection, the password in txtPwd matching
' claveUser and a confirmation. It then walks each distinct selected row, marks eligible coupons
' inactive in tblCupones, logs each one through Generar_Bitacora and reloads the grid with
' llenar_grid. A key filter and a cell click handler both act only on the num_piezas column; the
' click handler stores the clicked value and row in iNumBulto and iPosAct. A print dialog helper
' reports whether the user confirmed a printer.
Imports System.Drawing.Printing

Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups eleven label values: ten strings and one bitmap in the fifth slot.
    ''' </summary>
    Structure strEtiqueta
        Dim sLbl01 As String
        Dim sLbl02 As String
        Dim sLbl03 As String
        Dim sLbl04 As String
        Dim bLbl05 As Bitmap
        Dim sLbl06 As String
        Dim sLbl07 As String
        Dim sLbl08 As String
        Dim sLbl09 As String
        Dim sLbl10 As String
        Dim sLbl11 As String
    End Structure

    ''' <summary>
    ''' Rows of the selected cells of DgvCupones, each once, in the order of its first selected cell.
    ''' </summary>
    Private Function FilasSeleccionadas() As List(Of Integer)
        Dim filas As New List(Of Integer)
        For i As Integer = 0 To DgvCupones.SelectedCells.Count - 1
            ' Contains keeps a row from being added twice, so selected cells in rows 3, 1, 3 give
            ' the list 3, 1.
            If Not filas.Contains(DgvCupones.SelectedCells(i).RowIndex) Then filas.Add(DgvCupones.SelectedCells(i).RowIndex)
        Next
        Return filas
    End Function

    Private Sub btnCancelarPartida_Click(sender As Object, e As EventArgs) Handles btnCancelarPartida.Click
        Try
            ' Three gates run in order: a selection must exist, the password must match claveUser,
            ' and the user must confirm; failing any of them leaves the database untouched.
            If DgvCupones.SelectedCells.Count > 0 Then
                If txtPwd.Text = claveUser Then
                    If MsgBox("Deseas cancelar los cupones seleccionados", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        Dim codigo_barras As Integer
                        Dim algunoFallo As Boolean = False
                        ' A row with several selected cells is processed only once.
                        For Each ilngFila As Integer In FilasSeleccionadas()
                            ' The cell value is converted to Integer; a value that cannot convert
                            ' raises an exception caught below, after rows earlier in the loop
                            ' were already updated.
                            codigo_barras = DgvCupones.Rows(ilngFila).Cells("cod_barra").Value
                            Dim iIdOperario As String = iClsDevuelveDts.DevuelveValor("ident", "tblcapturaoper", "where cupones = (select id from tblCupones where Cod_barra = " & codigo_barras & ")", "S")
                            Dim iImpreso As String = iClsDevuelveDts.DevuelveValor("impreso", "tblCupones", "where Cod_barra = " & codigo_barras & " and Estatus = 1", "S")
                            ' A coupon is cancelled only when no operator capture links to it (the
                            ' lookup gives empty or "NULL") and its printed flag, read for coupons
                            ' with Estatus 1 only, is "0"; any other coupon is left as it is and
                            ' only sets the failure flag.
                            If (iIdOperario = "NULL" Or iIdOperario = "") And iImpreso = "0" Then
                                IClsManttoTablas.operacion("UPDATE tblCupones set estatus=0 WHERE cod_barra= " & codigo_barras & "")
                                ' One log entry is written per cancelled coupon, carrying the
                                ' document, folio, user and the row's ids.
                                Generar_Bitacora(CInt(TxtIdDocto.Text.Trim), TxtFolio.Text.Trim, IdUser, DgvCupones.Item("id_act", ilngFila).Value, DgvCupones.Item("cod_barra", ilngFila).Value, DgvCupones.Item("id_cupon", ilngFila).Value, "CANCELACIÓN DE CUPÓN", DgvCupones.Item("id_proceso", ilngFila).Value, DgvCupones.Item("id_conimp", ilngFila).Value)
                            Else
                                ' Processing continues with the remaining rows, so a mixed
                                ' selection ends up partly cancelled.
                                algunoFallo = True
                            End If
                        Next
                        ' The success message is shown only when every selected coupon was
                        ' cancelled.
                        If Not algunoFallo Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Cupones cancelados correctamente", 4)
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Algunos cupones no se pueden cancelar, debido a que ya fueron asignados a un operario o ya fueron impresos", 1)
                        End If
                        ' The grid is reloaded whether or not any coupon failed.
                        llenar_grid()
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 3)
                    ' A wrong password is cleared and focus returned so it can be retyped.
                    txtPwd.Text = ""
                    txtPwd.Focus()
                End If

            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 6)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Try
            Dim chcar As Char = e.KeyChar()
            Dim iAcum As Integer = 0
            If num_piezas.Index = columna Then
                iAcum = decCantidad
            End If
            If columna = num_piezas.Index Then
                ' Only the num_piezas column accepts input, and there only digits and backspace;
                ' any other key, and every key in other columns, is swallowed by setting Handled.
                If Char.IsDigit(chcar) = True Or chcar = ControlChars.Back Then
                    If chcar = ChrW(Keys.Enter) Then
                        e.Handled = False
                    End If
                Else
                    e.Handled = True
                End If
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DgvCupones_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCupones.CellContentClick

    End Sub
    Private Function seleccionarImpresora() As Boolean
        Try
            Dim pdSeleccion As New PrintDialog()
            Dim Configuracion = Nothing

            ' Configuracion is always Nothing at this point, so each call begins with default
            ' PrinterSettings.
            If Configuracion Is Nothing Then
                Configuracion = New PrinterSettings()
            End If

            With pdSeleccion
                .AllowPrintToFile = False
                .AllowSelection = False
                .AllowSomePages = False
                .PrintToFile = False
                .ShowHelp = False
                .ShowNetwork = False
                .PrinterSettings = Configuracion
            End With

            ' Gives True only when the user confirms the dialog; cancelling or an exception gives
            ' False.
            If pdSeleccion.ShowDialog() = DialogResult.OK Then
                Configuracion = pdSeleccion.PrinterSettings
            Else
                Return False
            End If

            pdSeleccion = Nothing

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function
    Private Sub DgvCupones_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvCupones.CellBeginEdit

    End Sub

    Private Sub DgvCupones_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCupones.CellValueChanged

    End Sub
    Private Sub DgvCupones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCupones.CellClick
        ' Header clicks have RowIndex -1 and are skipped; only cells in num_piezas record their
        ' value and row.
        If e.ColumnIndex = num_piezas.Index AndAlso e.RowIndex >= 0 Then
            iNumBulto = DgvCupones.Item(e.ColumnIndex, e.RowIndex).Value
            iPosAct = e.RowIndex
        End If
    End Sub

    Private Sub DgvCupones_CancelRowEdit(sender As Object, e As QuestionEventArgs) Handles DgvCupones.CancelRowEdit

    End Sub
End Class
