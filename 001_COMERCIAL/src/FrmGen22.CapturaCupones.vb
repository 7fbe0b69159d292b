' Runs the coupon capture screen. Scanning a coupon barcode looks up its existing capture and, if
' it passes the operator and duplicate checks, adds a row to dgvAsigna tagged with the target
' operator iIdOper. A password-authorised save then rewrites idoperador for every queued row.
' Cancelling or deleting rows in dgvAsignacion, and changing the shift times, both clear the
' running totals and dTotalMinCup and rebuild them by calling calculaValor once per grid row, so
' any change to calculaValor affects all three paths.
Imports Librerias.ClsBaseDatos
Imports iTextSharp.text.pdf
Imports System.IO
Imports Newtonsoft.Json

Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a Code 128 barcode with a checksum from the number and shows it as the image of
    ''' lblCol5. It draws the barcode onto a new bitmap filled with white so the label always shows
    ''' a white background. Errors only raise a message box.
    ''' </summary>
    Private Function convert_barcode(ByVal codigo As Double) As Double
        Try

            Dim b As Barcode128 = New Barcode128()
            b.BarHeight = 50
            b.Code = codigo
            b.GenerateChecksum = True
            b.CodeType = Barcode.CODE128
            Dim bm As New Bitmap(b.CreateDrawingImage(Color.Black, Color.White))
            'convert to image object type
            Dim img As Image = New Bitmap(bm.Width, bm.Height)
            Dim g As Graphics = Graphics.FromImage(img)
            g.FillRectangle(New SolidBrush(Color.White), 0, 0, bm.Width, bm.Height)
            g.DrawImage(bm, 0, 0)

            lblCol5.Text = "" 'ocultamos el text que dice imagen ya que esta en el pictureBox
            lblCol5.ImageAlign = ContentAlignment.MiddleCenter 'alineamos la imagen
            lblCol5.Image = img
            g.Dispose()
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Encodes the image as PNG and returns the stream's bytes. Passing Nothing returns Nothing.
    ''' </summary>
    Public Function ImageToByte(ByVal pImagen As Image) As Byte()
        Dim Datos As Byte()
        Datos = Nothing
        If IsNothing(pImagen) = False Then
            'Pasamos la imagen a BYTE    
            Dim mstream As New System.IO.MemoryStream()
            pImagen.Save(mstream, System.Drawing.Imaging.ImageFormat.Png)
            Datos = mstream.GetBuffer()
            mstream.Close()
        End If

        ImageToByte = Datos
    End Function

    Private Sub txtCodPrin_TextChanged(sender As Object, e As EventArgs) Handles txtCodPrin.TextChanged

    End Sub
    Private Sub txtCuponCap_TextChanged(sender As Object, e As EventArgs) Handles txtCuponCap.TextChanged

    End Sub
    ''' <summary>
    ''' Only the Enter key triggers the lookup. The query joins the capture to its operator and
    ''' coupon by barcode, and doubling apostrophes keeps the typed text inside the SQL literal.
    ''' </summary>
    Private Sub txtCuponCap_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuponCap.KeyPress
        Try
            If e.KeyChar = ControlChars.Cr Then
                Dim dtsCupon As DataTable = iCLSdevuelveDts.DevuelveDTS("folio,totalpza,nomoper,ident", "tblcapturaoper inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario inner join tblcupones on tblcapturaoper.cupones=tblcupones.id", "where cod_barra='" & txtCuponCap.Text.Replace("'", "''") & "'", 0).Tables(0)
                If dtsCupon.Rows.Count > 0 Then
                    ' Column 2 of the result is the operator who currently holds the capture. A
                    ' match with txtNombreCap means the coupon would be reassigned to the same
                    ' operator, so it is rejected.
                    If txtNombreCap.Text <> dtsCupon(0)(2).ToString.Trim Then
                        ' The ident in column 3 identifies the capture. Adding the same ident
                        ' twice would send duplicate updates on save.
                        If buscaIdent(dtsCupon(0)(3).ToString.Trim) = False Then
                            ' Row layout: folio, total pieces, operator name, two empty columns,
                            ' ident in column 5 and the target operator in column 6. buscaIdent
                            ' and the save loop read these positions, so the order must not
                            ' change.
                            dgvAsigna.Rows.Add(dtsCupon(0)(0), dtsCupon(0)(1), dtsCupon(0)(2), Nothing, Nothing, dtsCupon(0)(3).ToString.Trim, iIdOper)

                        Else
                            MsgBox("El cupón que intenta introducir ya existe en la colección")
                        End If

                    Else
                        MsgBox("El cupón que intenta introducir no se puede asignar al mismo operario")
                    End If
                Else
                    MsgBox("El cupon no ha sido capturado a ningún operario")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Scans every row of dgvAsigna, comparing column 5 with the ident, and returns True if any row
    ''' matches. It does not stop at the first hit.
    ''' </summary>
    Private Function buscaIdent(ByVal ident As String)
        Dim bFlaq As Boolean
        bFlaq = False
        For i = 0 To dgvAsigna.RowCount - 1
            If ident = dgvAsigna(5, i).Value Then
                bFlaq = True
            End If
        Next
        Return bFlaq
    End Function
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        buscaOperador(txtOpeCap, 4)
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        plnAsigna.Visible = True
        grbEncabezado.Enabled = True
        tstMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' AutorizaProceso returns 0 when the password is accepted for process 36, 2 when the user
    ''' lacks privileges, and any other value for a wrong password.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Try
            If txtPwd.Text <> "" Then
                Dim iRes As Integer = iCLSLlenaControl.AutorizaProceso(txtPwd.Text, 36)
                If iRes = 0 Then

                    If dgvAsigna.RowCount > 0 Then
                        For i = 0 To dgvAsigna.RowCount - 1
                            ' One UPDATE per queued row moves the capture with ident in column 5
                            ' to the operator in column 6. CLng forces both values to numbers
                            ' before they are concatenated into the SQL.
                            iClsManttoTablas.operacion("UPDATE tblcapturaoper SET idoperador=" & CLng(dgvAsigna(6, i).Value) & " WHERE ident=" & CLng(dgvAsigna(5, i).Value))
                        Next
                        plnAsigna.Visible = True
                        grbEncabezado.Enabled = True
                        tstMenu.Enabled = True
                    Else
                        MsgBox("No hay cupones para asignación")
                    End If

                ElseIf iRes = 2 Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", 2)
                    PicMsg.Focus()
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", 3)
                    PicMsg.Focus()
                End If
                ' The password box is cleared after every attempt with a non-empty password,
                ' whatever the outcome.
                txtPwd.Text = ""
            Else
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Introduzca la contraseña", 1)
                PicMsg.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deleting here only drops the queued row. Nothing reaches the database until the save button
    ''' writes the remaining rows.
    ''' </summary>
    Private Sub dgvAsigna_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvAsigna.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' Style 36 is Yes/No buttons with a question icon.
            If MsgBox("Deseas eliminar el registro seleccionado", 36, Nothing) = MsgBoxResult.Yes Then
                dgvAsigna.Rows.RemoveAt(dgvAsigna.CurrentRow.Index)
            End If
        End If
    End Sub

    Private Sub dgvAsignacion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAsignacion.CellContentClick

    End Sub

    ''' <summary>
    ''' Ctrl+C cancels the selected capture, and Delete removes it. Both then rebuild the totals
    ''' from the rows left in the grid.
    ''' </summary>
    Private Sub dgvAsignacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvAsignacion.KeyDown
        Try
            If e.Control = True And e.KeyCode = Keys.C Then
                If MsgBox("Desea Cancelar el registro seleccionado", 36, Nothing) = MsgBoxResult.Yes Then
                    Dim iValor As Integer = dgvAsignacion.CurrentRow.Index
                    ' A "0" in column 8 marks a coupon not yet saved (assigned to an operator), so it
                    ' cannot be cancelled.
                    If dgvAsignacion(8, iValor).Value <> "0" Then
                        ' Cancelling only flags the capture (its ident in column 16). The row stays in the
                        ' grid and is tinted to show its state.
                        iClsManttoTablas.operacion("UPDATE tblcapturaoper set cancela=1 WHERE ident=" & CLng(dgvAsignacion(16, dgvAsignacion.CurrentRow.Index).Value))
                        Dim Fila As DataGridViewRow = dgvAsignacion.CurrentRow
                        Fila.DefaultCellStyle.BackColor = Color.RosyBrown
                        ' The totals are zeroed and then rebuilt by calling calculaValor for each
                        ' row. The cancelled row stays in the grid, so it is still part of this
                        ' loop.
                        txtTotPza.Text = 0
                        txtPorcenProd.Text = 0
                        txtTotalMin.Text = 0
                        dTotalMinCup = 0
                        For i = 0 To dgvAsignacion.RowCount - 1
                            ' For C.I. rows the first argument is fixed at 1 and the minutes come
                            ' from min_ci of the coupon whose id is in column 0. Other rows pass
                            ' columns 4 and 14 directly. Column 15 and the type in column 2 are
                            ' passed in both cases.
                            If dgvAsignacion(2, i).Value = "C.I." Then
                                calculaValor(1, iCLSdevuelveDts.DevuelveValor("min_ci", "tblcupones", "where id=" & CLng(dgvAsignacion(0, i).Value), "I"), CInt(dgvAsignacion(15, i).Value), dgvAsignacion(2, i).Value)
                            Else
                                calculaValor(dgvAsignacion(4, i).Value, dgvAsignacion(14, i).Value, CInt(dgvAsignacion(15, i).Value), dgvAsignacion(2, i).Value) 'CONTRA DE COSTO INDIRECTO
                            End If
                        Next
                        MsgBox("El registro se canceló de forma exitosa")
                    Else
                        MsgBox("No se puede cancelar este cupón ya que todavía no ha sido asignado a un operario")

                    End If
                End If
            ElseIf e.KeyCode = Keys.Delete Then
                If MsgBox("Deseas Eliminar el registro seleccionado", 36, Nothing) = MsgBoxResult.Yes Then
                    ' A "0" in column 8 means there is nothing stored, so only the grid row is
                    ' removed; otherwise the capture of ident column 16 is deleted.
                    If dgvAsignacion(8, dgvAsignacion.CurrentRow.Index).Value <> "0" Then
                        ' Only rows already stored are deleted from tblcapturaoper, matched by the
                        ' ident in column 16.
                        iClsManttoTablas.operacion("delete from tblcapturaoper WHERE ident=" & CLng(dgvAsignacion(16, dgvAsignacion.CurrentRow.Index).Value))
                    End If
                    ' The grid row is removed before the totals are rebuilt, so the loop below
                    ' skips it.
                    dgvAsignacion.Rows.RemoveAt(dgvAsignacion.CurrentRow.Index)

                    txtTotPza.Text = 0
                    txtPorcenProd.Text = 0
                    txtTotalMin.Text = 0
                    dTotalMinCup = 0
                    For i = 0 To dgvAsignacion.RowCount - 1
                        If dgvAsignacion(2, i).Value = "C.I." Then
                            calculaValor(1, iCLSdevuelveDts.DevuelveValor("min_ci", "tblcupones", "where id=" & CLng(dgvAsignacion(0, i).Value), "I"), CInt(dgvAsignacion(15, i).Value), dgvAsignacion(2, i).Value) 'CONTRA DE COSTO INDIRECTO
                        Else
                            calculaValor(dgvAsignacion(4, i).Value, dgvAsignacion(14, i).Value, CInt(dgvAsignacion(15, i).Value), dgvAsignacion(2, i).Value)
                        End If
                    Next
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtMinJornadas_TextChanged(sender As Object, e As EventArgs) Handles txtMinJornadas.TextChanged

    End Sub

    Private Sub txtMinJornadas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinJornadas.KeyPress
        ' Typed characters are filtered by numeros, using the unit decimals setting.
        iCLSLlenaControl.numeros(e, txtMinJornadas, 4, iDecimalesUnidades)
    End Sub

    ''' <summary>
    ''' Any change to the start or end hour or minute recomputes the shift minutes and the totals.
    ''' </summary>
    Private Sub nudHoraF_ValueChanged(sender As Object, e As EventArgs) Handles nudMin.ValueChanged, nudHora.ValueChanged, nudHoraF.ValueChanged, nudMinF.ValueChanged
        calculaMin()
    End Sub
    Private Sub calculaMin()
        Try
            ' Each time is parsed from an "H:M" string built from the spinners. For example, 8:30
            ' to 17:00 gives a DateDiff of 510 minutes; an end earlier than the start gives a
            ' negative result.
            Dim HoraTrab As DateTime = CDate(nudHora.Value & ":" & nudMin.Value)
            Dim HoraTrabF As DateTime = CDate(nudHoraF.Value & ":" & nudMinF.Value)
            ' Equal start and end times leave txtMinJornadas as it was instead of writing 0.
            If HoraTrab <> HoraTrabF Then
                txtMinJornadas.Text = FormatNumber(DateDiff(DateInterval.Minute, HoraTrab, HoraTrabF, FirstDayOfWeek.Sunday, FirstWeekOfYear.System), iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.False)
            End If
            ' If either box is empty, both are reset to 0, so the subtraction below always has
            ' numbers to convert.
            If txtMinJornadas.Text = "" Or txtMinComida.Text = "" Then
                txtMinJornadas.Text = 0
                txtMinComida.Text = 0
            End If

            ' Net shift minutes equal shift minutes minus meal minutes; for example 510 − 60 =
            ' 450.
            txtTotalJor.Text = FormatNumber(CDbl(txtMinJornadas.Text) - CDbl(txtMinComida.Text), iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
            ' Only dTotalMinCup and the piece total are cleared here before the rows are replayed.
            ' The percentage and total-minutes boxes are left for calculaValor to overwrite.
            dTotalMinCup = 0
            txtTotPza.Text = FormatNumber(0, iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
            For i = 0 To dgvAsignacion.RowCount - 1
                ' Only rows with min_ci 0 in column 10 (not C.I.) feed the recomputed totals.
                If dgvAsignacion(10, i).Value = 0 Then
                    calculaValor(dgvAsignacion(4, i).Value, dgvAsignacion(14, i).Value, CInt(dgvAsignacion(15, i).Value), dgvAsignacion(2, i).Value.ToString.Trim)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
