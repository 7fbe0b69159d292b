' Lays out coupon labels for printing and handles the coupon form's type selector, buttons and
' grid edits. Linear printing draws one lstEtiqueta record per page, and column printing tiles
' MyBitmaps images into a grid. Both modes keep their position in form fields (mPageNumber,
' imgNumber) across PrintPage calls, and those fields are not reset here. The action buttons open
' their windows only when TxtFolio holds a value. Quantity edits in DgvCupones are summed against
' TxtTotalProducir to show a surplus or shortfall, and bundle number edits are written to
' tblCupones.
Imports System.Drawing.Printing

Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called once per printed page. The chosen radio button decides whether the page holds a
    ''' single label or a grid of images.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            If rbImpLineal.Checked = True Then
                Dim fSmallBold As New Font("Franklin Gothic Medium Cond", 7, FontStyle.Bold)
                Dim fBoldLarge As New Font("Franklin Gothic Medium Cond", 9, FontStyle.Regular)

                ' mPageNumber selects the record for this page, so each page shows exactly one
                ' label. Text sits in two columns at x 0 and about 120, with rows at y 0, 15 and
                ' 28.
                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl01, fSmallBold, Brushes.Black, 0, 0)
                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl03, fSmallBold, Brushes.Black, 120.5!, 0)

                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl02, fSmallBold, Brushes.Black, 0, 15)
                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl04, fSmallBold, Brushes.Black, 120.5!, 15)

                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl10, fSmallBold, Brushes.Black, 120.5!, 28)


                ' The bitmap is scaled into a 40 by 32 box at (95, 15), between the two text
                ' columns.
                e.Graphics.DrawImage(lstEtiqueta(mPageNumber).bLbl05, 95, 15, 40, 32)


                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl06, fSmallBold, Brushes.Black, 0, 55)
                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl08, fSmallBold, Brushes.Black, 100.5!, 55)

                e.Graphics.DrawString(lstEtiqueta(mPageNumber).sLbl07, fBoldLarge, Brushes.Black, 0, 72)
                fSmallBold.Dispose()
                fBoldLarge.Dispose()
                ' With 3 labels, the pages print indices 0, 1 and 2. After the third page
                ' mPageNumber becomes 3, which is not below Count, so printing stops.
                mPageNumber += 1
                e.HasMorePages = mPageNumber < lstEtiqueta.Count
            Else
                'IMPRESION EN COLUMNA
                Dim xi1 As Integer = 0
                Dim yi1 As Integer = 0
                ' One page holds 19 rows of 10 images, so 190 images. Each image sits 181 units to
                ' the right of the one before it, and each row sits 56 units below the last.
                For pg = 0 To 18 'pag
                    For x = 0 To 9 'col
                        e.Graphics.DrawImage(MyBitmaps(imgNumber), xi1, yi1)
                        ' The check comes after drawing, so the last bitmap is still printed
                        ' before the handler leaves.
                        If imgNumber = MyBitmaps.Count - 1 Then
                            Exit Sub
                        End If

                        imgNumber += 1

                        xi1 += 181

                    Next
                    xi1 = 0
                    yi1 += 56
                Next
                ' Only a full page asks for another. The Exit Sub above leaves HasMorePages False.
                e.HasMorePages = True
            End If

        Catch ex As Exception
            ' Any drawing error, such as an index past the end of the list, is shown to the user
            ' instead of stopping the print job.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ToolStrip1_MouseHover(sender As Object, e As EventArgs) Handles ToolStrip1.MouseHover
        ' Hovering over the toolbar sends an empty text to the message label.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 5)

    End Sub

    Private Sub cbTipoCupon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoCupon.SelectedIndexChanged
        ' While the data source is still binding, SelectedValue can be a DataRowView whose string
        ' is its type name. The check below ignores that case.
        Dim sValor As String = cbTipoCupon.SelectedValue.ToString
        If sValor <> "System.Data.DataRowView" Then
            lblIdTipoCupon.Text = sValor
            ' nuevo() runs before the panels switch. Id 3 (extraordinary) shows only the external
            ' panel, id 2 (unproductive) shows both, and any other id shows only the internal one.
            nuevo()
            If lblIdTipoCupon.Text = "3" Then 'externo
                lblNombreCupon.Text = cbTipoCupon.Text & "."
                pnlCI.Visible = False
                pnlCE.Visible = True
            ElseIf lblIdTipoCupon.Text = "2" Then 'Interno y Externo
                lblNombreCupon.Text = cbTipoCupon.Text & "."
                pnlCE.Visible = True
                pnlCI.Visible = True
            Else 'interno
                lblNombreCupon.Text = cbTipoCupon.Text & "."
                pnlCI.Visible = True
                pnlCE.Visible = False

            End If
        End If

    End Sub

    Private Sub btnActExt_Click(sender As Object, e As EventArgs) Handles btnActExt.Click
        ' The same folio guard appears in each button handler below. Only the number passed to
        ' Mensaje changes.
        If TxtFolio.Text <> "" Then
            desplegarVentanaCE()
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 4)
        End If

    End Sub

    Private Sub btnTiempoImp_Click(sender As Object, e As EventArgs) Handles btnTiempoImp.Click
        If TxtFolio.Text <> "" Then
            desplegarVentanaCI()

        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 3)
        End If

    End Sub

    Private Sub txtNoCupones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNoCupones.KeyPress
        ' Both numeric text boxes send their keystrokes to the same shared validator.
        Valida_numeros(sender, e)

    End Sub

    Private Sub txtMinutosImp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinutosImp.KeyPress
        Valida_numeros(sender, e)

    End Sub

    Private Sub btnProceso_Click(sender As Object, e As EventArgs) Handles btnProceso.Click
        If TxtFolio.Text <> "" Then
            desplegarVentanaProcesoaCI()
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 2)
        End If

    End Sub

    Private Sub btnProcesoCE_Click(sender As Object, e As EventArgs) Handles btnProcesoCE.Click
        If TxtFolio.Text <> "" Then
            desplegarVentanaProcesoaCE()
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 1)
        End If

    End Sub

    Private Sub btnActividad_Click(sender As Object, e As EventArgs) Handles btnActividad.Click
        If TxtFolio.Text <> "" Then
            desplegarVentanaACtividadCI()
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 6)
        End If

    End Sub

    Private Sub DgvCupones_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCupones.CellEndEdit
        Try
            ' A quantity edit is handled only when it is in column 3 and the row's column 4 holds
            ' 2. Any other edit goes to the bundle-number branch.
            If e.ColumnIndex = 3 And DgvCupones.Item(e.ColumnIndex + 1, e.RowIndex).Value = 2 Then 'Está generada la etiqueta
                Dim nNuevoTotal As Double = DgvCupones.Item(e.ColumnIndex, e.RowIndex).Value 'Cantidad que se escribio al posicionarse
                ' The total to produce is read from the text box. Text that is not numeric throws,
                ' and the catch below reports it.
                Dim nTotalProducir As Double = TxtTotalProducir.Text
                Dim bNoCupon As Integer = DgvCupones.Item(e.ColumnIndex - 1, e.RowIndex).Value 'Obtener al número de etiqueta
                Dim iContaEtiquetas As Integer = 0
                ' Every row whose column 2 matches the edited row's column 2 gets the new
                ' quantity. The count of matches becomes the loop step below.
                For Each fila As DataGridViewRow In DgvCupones.Rows
                    If fila.Cells(2).Value = bNoCupon Then 'Buscar fila a cambiar
                        fila.Cells(3).Value = nNuevoTotal 'Cambiar el valor
                        iContaEtiquetas += 1
                    End If
                Next
                seEdito = True
                Dim nSuma As Double
                Dim FinGrid As Integer = DgvCupones.Rows.Count - 1
                ' The sum stepping by the match count adds one quantity per group. For example, 6
                ' rows with 2 matches add rows 0, 2 and 4.
                For x = 0 To FinGrid Step iContaEtiquetas
                    nSuma = nSuma + DgvCupones.Item(3, x).Value 'Obtener todos los totales de cada columna de cantidad
                Next
                ' If the total is 1000 and the sum is 1050, the label reads "SOBRAN-> 50". A sum
                ' of 980 reads "FALTAN-> 20".
                Dim nIgualar As Integer = Math.Abs(nSuma - TxtTotalProducir.Text)
                If nSuma > TxtTotalProducir.Text Then
                    lblEdicion.Visible = True
                    lblEdicion.Text = "SOBRAN-> " & nIgualar
                    lblEdicion.ForeColor = Color.Crimson

                ElseIf nSuma < TxtTotalProducir.Text Then
                    lblEdicion.Visible = True
                    lblEdicion.Text = "FALTAN-> " & nIgualar
                    lblEdicion.ForeColor = Color.Crimson
                Else
                    lblEdicion.Visible = False
                    lblEdicion.Text = "CORRECTO"
                    lblEdicion.ForeColor = Color.MediumBlue

                End If
                DgvCupones.Update()
                DgvCupones.Refresh()
            Else
                ' A bundle-number edit first saves the edited coupon, found through the idCupon1
                ' cell at iPosAct.
                If e.ColumnIndex = 4 Then
                    Dim iNuevoNumBulto As Integer = DgvCupones.Item(e.ColumnIndex, e.RowIndex).Value
                    IClsManttoTablas.operacion("update tblCupones set Num_bulto=" & iNuevoNumBulto & " where id=" & DgvCupones.Item("idCupon1", iPosAct).Value)
                    ' From iPosAct down, each row whose column 3 equals iNumBulto gets the new
                    ' number in column 5, and its database row is updated.
                    For x As Integer = iPosAct To DgvCupones.RowCount - 1
                        If iNumBulto = DgvCupones.Item(3, x).Value Then
                            DgvCupones.Item(5, x).Value = iNuevoNumBulto
                            IClsManttoTablas.operacion("update tblCupones set Num_bulto=" & iNuevoNumBulto & " where id=" & DgvCupones.Item("idCupon1", x).Value)

                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvCupones_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvCupones.EditingControlShowing
        ' The grid reuses its editing control from cell to cell. Removing the handler before
        ' adding it keeps Valid attached only once, so it does not run several times per key.
        RemoveHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)
        AddHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)

    End Sub

End Class
