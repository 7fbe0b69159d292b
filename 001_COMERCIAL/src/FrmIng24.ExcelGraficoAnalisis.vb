' Copies the materials tree grid into a flat grid and exports it to Excel, loads the chosen
' product's values into shared globals and opens the chart dialog, and keeps a single marked row
' in the structure grid. The chart dialog reads the globals, so they are filled before it opens.
Imports System.Data.OleDb

Partial Public Class FrmIng24
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

#Region "Boton Excel"

    Private Sub tstExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstExcel.Click

        Try
            Dim ODGV As New ClsAutomatizacionOffice
            Dim iRes As Integer
            Dim idRowG As Integer


            ' An empty tree grid only warns the user, and grdExplosion is left untouched.
            If tgvListaMat.RowCount = 0 Then
                MsgBox("No ha seleccionado ningún elemento a mostrar, vuelva a intentarlo", MsgBoxStyle.Exclamation, "LORLEREL i Producción")
                Exit Sub
            Else
                ' The grid is cleared first so that repeated exports do not pile up rows.
                grdExplosion.Rows.Clear()
                ' Every row of the tree grid is copied (it has no new-row line).
                For idRowG = 0 To tgvListaMat.Rows.Count - 1
                    ' The argument order must match grdExplosion's column order. The blank strings
                    ' fill the columns this form leaves empty, so existences and units land
                    ' in the last two columns.
                    grdExplosion.Rows.Add(tgvListaMat.Item("cProce", idRowG).Value, "", tgvListaMat.Item("cCodigoP", idRowG).Value, tgvListaMat.Item("cNomProd", idRowG).Value, tgvListaMat.Item("cUnidad", idRowG).Value, tgvListaMat.Item("cRequerido", idRowG).Value, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", tgvListaMat.Item("cExistencias", idRowG).Value, tgvListaMat.Item("cCostoTot", idRowG).Value)
                Next

                iRes = ODGV.ExportarGridAExcel(grdExplosion, "Estructura de Producto: " & Trim(txtCodigoP.Text) & " -> " & Trim(txtNombreP.Text), "Proc", "", "")

                ' Result 0 clears the message (type 1 with empty text). Result 1 reports an export
                ' error and result 2 reports that Excel is missing. Any other value shows nothing.
                Select Case iRes
                    Case 0
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 1)
                    Case 1
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Error al tratar de exportar a MS Excel", 3)
                    Case 2
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Esta computadora no tiene instalado MS Excel", 2)
                End Select
            End If
        Catch ex As Exception
            ' Any exception, including one thrown while copying rows, is shown as a plain message
            ' box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


#End Region

#Region "Boton de Grafico"
    Private Sub tstGrafico_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstGrafico.Click
        ' Trim makes a code of only spaces count as blank.
        If Trim(txtCodigoP.Text) = "" Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione un producto por favor", 4)
        Else
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 1)

            ' These globals are set before ShowDialog, so FrmIng14 sees them when it loads.
            FrmIng14.Gcodigo = Trim(txtCodigoP.Text)
            GCampo2 = txtNombreP.Text
            GCampo3 = iIdMolde

            ' Val turns non-numeric text into 0, so the WHERE clause always gets a number. Only the
            ' chosen structure's root row (padre='0', its mould) is read, so the chart gets its own n_optimo.
            GCampo1 = ClsFuncionesTK.ConsultaParametros("SELECT COALESCE(MAX(N_optimo), 0) FROM estruc_producto WHERE idprodu01=@p0 AND padre='0' AND id_molde=@p1", CLng(Val(txtIdProd.Text)), iIdMolde).Rows(0)(0).ToString.Trim

            ' The call is modal and returns only after the chart dialog closes.
            FrmIng14.ShowDialog()
        End If
    End Sub

    Private Sub dgvEstructura_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEstructura.CellContentClick

    End Sub

    Private Sub dgvEstructura_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstructura.CellClick
        Dim iRe As Integer

        ' Every row is first reset to the nada image and "NO", and then only the clicked row gets
        ' the tick and "SI", so at most one row is marked. A header click has RowIndex -1, so it
        ' leaves every row unmarked.
        For iRe = 0 To dgvEstructura.Rows.Count - 1
            dgvEstructura.Item(8, iRe).Value = My.Resources.nada
            dgvEstructura.Item(9, iRe).Value = "NO"
        Next iRe
        If e.RowIndex >= 0 Then
            dgvEstructura.Item(8, e.RowIndex).Value = My.Resources.tick
            dgvEstructura.Item(9, e.RowIndex).Value = "SI"
        End If
    End Sub
#End Region

#Region "Analizar"

    Private Sub tstAnalizar_Click(sender As Object, e As EventArgs) Handles tstAnalizar.Click
    End Sub


#End Region

End Class
