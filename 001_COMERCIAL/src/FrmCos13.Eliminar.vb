' Deletes the extra-expense record whose code is in txtCodigo and opens the import panel for the
' chosen month and year. On delete, the user confirms, the amounts grid is reloaded, and the
' matching row is sent to bitacora as an audit entry. Then its amount rows and header row are
' removed for the current sTipoGasto, and the form is reset and the grid reloaded.
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim sValores, sModulo As String

        ' An empty code only shows a warning, and nothing is deleted.
        If txtCodigo.Text <> "" Then
            If MsgBox("Esta seguro de eliminar el elemento seleccionasdo", MsgBoxStyle.YesNo) = vbYes Then
                llenarGridMontos()
                If dgvMontos.Rows.Count > 0 Then
                    For i As Int32 = 0 To dgvMontos.Rows.Count - 1

                        ' Only the first row whose column 0 equals the code is logged. If no row
                        ' matches, nothing is logged, but the deletes below still run.
                        If txtCodigo.Text = dgvMontos.Item(0, i).Value Then
                            ' Columns 0 to 7 are joined with commas into one audit entry, as Guardar logs them.
                            sValores = dgvMontos.Item(0, i).Value & "," & dgvMontos.Item(1, i).Value & "," & dgvMontos.Item(2, i).Value & "," & dgvMontos.Item(3, i).Value & "," & dgvMontos.Item(4, i).Value & "," & dgvMontos.Item(5, i).Value & "," & dgvMontos.Item(6, i).Value & "," & dgvMontos.Item(7, i).Value
                            sModulo = Me.Text
                            Call IClsFuncionesTK.bitacora(sValores, "Elimina", sModulo)
                            Exit For
                        End If
                    Next
                End If

                ' Amount rows in tblmonext are found through a join to tblgextras, so they must be
                ' deleted before the header row they join on. Single quotes are doubled in both
                ' values.
                iClsManttoTablas.operacion("DELETE ME FROM tblgextras GE inner join tblmonext ME on GE.idgtoext=ME.idgtoext where codgtoext='" & Replace(txtCodigo.Text, "'", "''") & "' and tipogasto='" & Replace(sTipoGasto, "'", "''") & "'")
                iClsManttoTablas.operacion("DELETE FROM tblgextras where codgtoext='" & Replace(txtCodigo.Text, "'", "''") & "' and tipogasto='" & Replace(sTipoGasto, "'", "''") & "'")

                nuevo()

                llenarGridMontos()
                MsgBox("La transacción exitosa", MsgBoxStyle.OkOnly)
            End If
        Else
            MsgBox("No existe elemento para eliminar", MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The chosen month and year are copied to their text boxes before the import panel is
        ' shown and the editing area and toolbar are locked.
        txtMes.Text = cmbMes.Text
        txtAnio.Text = nudAnio.Value
        grbMovimientos.Enabled = False
        tstMenu.Enabled = False
        pnlExporta.Visible = True
    End Sub

    Private Sub dgvMontos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMontos.CellContentClick

    End Sub
End Class
