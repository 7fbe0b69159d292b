''' <summary>
''' Lets the user assign machines to a group and process, and shows the current assignments. On
''' load, the group and process combos and the machine grid are filled, and llenar binds DgvGrupo to
''' a join of grupos with tblturnos, Procesos and Maquinas. Saving walks the ticked rows of
''' dgvMaquinas and inserts a grupos row for each machine that has none yet. Machines that already
''' have one are listed in a warning instead. Deleting works from ToolStripButton7 or the Delete key
''' and is refused while the machine still appears in Moldes_maquina. Closing asks for confirmation
''' if any machine row is still ticked.
''' </summary>
Public Class FrmIng04

    Inherits System.Windows.Forms.Form
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim nuevo As Byte
    Private WithEvents bs As New BindingSource
    Dim dtsGrid As New DataSet
    Dim dtgrid As New DataTable

    Private Sub FrmIng04_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' The guard means Dispose is called only when no disposal is already in progress, so
        ' disposal that destroys the handle does not re-enter Dispose.
        If Not Disposing Then Dispose()
    End Sub

    Private Sub FrmIng04_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' BackColor is set after InicializaForm, so this colour replaces any colour that call
        ' applies.
        ICLSConfiguraControl.InicializaForm(Me, "Grupos")
        Me.BackColor = System.Drawing.SystemColors.Control

        Try
            ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 4)
            ICLSLlenaControl.limpiarControl(Me, True)
            nuevo = 0
            ''se llenan
            CmbProceso.DataSource = ICLSdevuelveDts.DevuelveDTS("clave,nombre", "Procesos", "", 0).Tables(0)
            CmbGrupo.DataSource = ICLSdevuelveDts.DevuelveDTS("idturno,Nombregrup", "tblturnos", "", 0).Tables(0)
            ' The grid holds the clave and nombre columns from maquinas. The save and closing code
            ' also read the designer columns "seleccionar" and "maquinas" from this grid.
            dgvMaquinas.DataSource = ICLSdevuelveDts.DevuelveDTS("clave,nombre", "maquinas", "", 0).Tables(0)
            llenar()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        ICLSLlenaControl.limpiarControl(Me, False)
        nuevo = 1
        ToolStripButton4.Enabled = True
        ToolStripButton6.Enabled = True
        ToolStripButton7.Enabled = True
        ToolStripButton7.Text = "Cancelar"
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        Try
            ' EndEdit commits a checkbox still being edited, so the last tick the user made is
            ' counted below.
            dgvMaquinas.EndEdit()
            Dim contador As Integer = 0
            Dim grupo, proceso As String
            ' The group value goes into the INSERT without quotes, while the process value is
            ' quoted and has its single quotes doubled.
            grupo = Trim(CmbGrupo.SelectedValue)
            proceso = Trim(CmbProceso.SelectedValue)

            Dim mensajeAdvertencia As String = ""

            For fila = 0 To dgvMaquinas.RowCount - 1
                Dim recorrido As Boolean
                recorrido = dgvMaquinas.Item("seleccionar", fila).Value

                If dgvMaquinas.Item("seleccionar", fila).Value = True Then
                    ' DevuelveBand reports whether grupos already holds this machine, so each
                    ' machine is inserted at most once.
                    Dim Encontrado As Boolean = ICLSdevuelveDts.DevuelveBand("maquina", "grupos", "WHERE maquina ='" & Replace(Convert.ToString(dgvMaquinas.Item("clave", fila).Value), "'", "''") & "'")
                    If Not Encontrado Then
                        ' Only rows actually inserted are counted. For example, with three ticked
                        ' machines of which one is already grouped, the message reads "2
                        ' registro(s) asignados" and that one machine is listed in the warning.
                        IClsManttoTablas.operacion("INSERT INTO grupos (Idturno,Proceso,Maquina) VALUES (" & grupo & ",'" & Replace(proceso, "'", "''") & "','" & Replace(Convert.ToString(dgvMaquinas.Item("clave", fila).Value), "'", "''") & "')")
                        contador = contador + 1
                    Else

                        mensajeAdvertencia = mensajeAdvertencia & dgvMaquinas.Item("clave", fila).Value & " " & dgvMaquinas.Item("maquinas", fila).Value & ControlChars.Cr
                    End If
                End If
            Next

            MsgBox(contador & " registro(s) asignados", MsgBoxStyle.Information)
            ' The assignment grid is refreshed before the warning is shown, so the new rows are
            ' already visible behind it.
            llenar()
            LblInfo.Focus()

            If mensajeAdvertencia <> "" Then
                MsgBox("Los siguientes centros de trabajo no se pudieron agregar a los grupos debido a que ya están asignados: " & ControlChars.Cr & mensajeAdvertencia, MsgBoxStyle.Exclamation)
            End If

            ' Unticking every row after saving stops FormClosing from asking about unsaved changes
            ' that were in fact saved.
            For fila = 0 To dgvMaquinas.RowCount - 1
                dgvMaquinas.Item("seleccionar", fila).Value = False
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvGrupo_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvGrupo.CellBeginEdit
        imgInfo.Visible = True
        LblInfo.Text = "Editando Registros"
    End Sub

    Private Sub DgvGrupo_Click(sender As Object, e As System.EventArgs) Handles DgvGrupo.Click
        ' After a click on the assignment grid, ToolStripButton7 acts as delete instead of cancel.
        ToolStripButton7.Text = "Eliminar"
        nuevo = 2
        ICLSLlenaControl.limpiarControl(Me, False)
    End Sub

    Private Sub DgvGrupo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DgvGrupo.KeyDown
        If e.KeyCode = Keys.Delete Then
            elimina()
        End If
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        ' The button's caption decides its action. "Cancelar" only clears the form, and any other
        ' caption deletes the current assignment.
        If ToolStripButton7.Text = "Cancelar" Then
            LblInfo.Text = ""
            imgInfo.Visible = False

            ICLSLlenaControl.limpiarControl(Me, False)
            nuevo = 0
            Exit Sub
        End If

        elimina()
        DgvGrupo.Focus()

    End Sub

    Private Sub elimina()
        ' Without a current row, or with only the new-row placeholder, there is nothing to delete.
        If DgvGrupo.CurrentRow Is Nothing OrElse DgvGrupo.CurrentRow.IsNewRow Then Exit Sub
        If MsgBox("Desea eliminar la celda seleccionada", vbSystemModal + vbYesNo, "LORLEREL i® Producción") = vbYes Then

            Dim Encontrado As Boolean
            ' Index 3 is ClaveMaq in llenar's column order (Clave, Grupo, Proceso, ClaveMaq,
            ' Maquina). A match in Moldes_maquina blocks the delete.
            Encontrado = ICLSdevuelveDts.DevuelveBand("Cve_maq", "Moldes_maquina", " WHERE Cve_maq = '" & Replace(Trim(DgvGrupo.Item(3, DgvGrupo.CurrentRow.Index).Value), "'", "''") & "'")
            If Encontrado Then
                MsgBox("Para eliminar el centro de trabajo del grupo de trabajo., Primero se debe de eliminar la relación operacion centros de trabajo", MsgBoxStyle.Exclamation)
            Else
                ' Index 4 is the machine name. Its clave is looked up by nombre and kept in
                ' Gmaquinas, and the DELETE that follows removes every grupos row for that
                ' machine.
                IClsManttoTablas.Gmaquinas = ICLSdevuelveDts.DevuelveValor("clave", "maquinas", "WHERE nombre ='" & Replace(Trim(DgvGrupo.Item(4, DgvGrupo.CurrentRow.Index).Value), "'", "''") & "'", "S")
                IClsManttoTablas.operacion("DELETE FROM grupos WHERE maquina = '" & Replace(IClsManttoTablas.Gmaquinas, "'", "''") & "'")
                llenar()
            End If
        End If
        ' This message is set on every path, including when the user answers No.
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 3)
    End Sub

    Private Sub TxtGrupo_GotFocus(sender As Object, e As System.EventArgs)
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 2)
    End Sub

    Private Sub TxtTurno_GotFocus(sender As Object, e As System.EventArgs)
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 3)
    End Sub

    Private Sub llenar()
        Try
            Dim Camposorigen As String = "G.clave as Clave,T.nombregrup as Grupo,P.Nombre as Proceso,G.maquina as ClaveMaq,M.nombre as Maquina"
            ' Changing the order of the selected fields breaks the fixed column indices used in
            ' elimina. Because inner joins are used, only assignments whose group, process and
            ' machine all exist are shown.
            Dim Tablasorigen As String = "grupos as G INNER JOIN tblturnos as T ON G.idturno=T.idturno INNER JOIN Procesos as P ON g.proceso=P.clave INNER JOIN Maquinas as m ON G.maquina=M.clave order by G.clave"
            Dim TablitaDT As DataTable
            TablitaDT = ICLSdevuelveDts.DevuelveDTS(Camposorigen, Tablasorigen, "", 1).Tables(0)

            DgvGrupo.DataSource = TablitaDT
            ' Trimming runs after binding, so it acts on the rows just loaded.
            ICLSLlenaControl.TrimDataGridView(DgvGrupo)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TxtMaq_GotFocus(sender As Object, e As System.EventArgs)
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 4)
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        Me.Close()
    End Sub


    Private Sub dgvMaquinas_Click(sender As Object, e As EventArgs) Handles dgvMaquinas.Click
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 5)
    End Sub

    Private Sub CmbProceso_Click(sender As Object, e As EventArgs) Handles CmbProceso.Click
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 1)
    End Sub

    Private Sub CmbGrupo_Click(sender As Object, e As EventArgs) Handles CmbGrupo.Click
        ICLSLlenaControl.Mensaje(LblInfo, imgInfo, "", 0)
    End Sub

    Private Sub dgvMaquinas_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvMaquinas.CurrentCellDirtyStateChanged
        If dgvMaquinas.IsCurrentCellDirty Then
            'Commint change in current cell.
            dgvMaquinas.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub FrmIng04_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Avisa As Boolean = False

        For fila = 0 To dgvMaquinas.Rows.Count - 1
            ' Rows.Count includes the new-row placeholder if the grid allows adding rows. One
            ' ticked row is enough to trigger the prompt.
            If dgvMaquinas.Item("seleccionar", fila).Value = True Then
                Avisa = True
            End If
        Next

        If Avisa Then
            If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo) = vbNo Then
                ' Cancel keeps the form open. Answering Yes lets it close and discards the ticks.
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

End Class
