''' <summary>
''' Maintains the catalog of shipping units: a grid lists each unit with its status description, and
''' text boxes plus a status combo edit the selected unit or a new one. The toolbar save inserts or
''' updates depending on the operacion field, while editing a grid cell writes that row straight
''' back to cat_unidades. Changing a unit's status to 2, 4 or 5 is refused when doc_embarque holds a
''' shipment for it dated on or after the server date, and the grid cell is then restored from
''' anterior, which CellBeginEdit must have captured first. Delete is allowed only when no shipping
''' document references the unit.
''' </summary>
Public Class FrmEmb03
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim IClsManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' "alta" makes the next save insert a new unit and "modificacion" makes it update the grid's
    ''' current row; Load, SelectionChanged and tstNuevo switch it.
    ''' </summary>
    Public operacion As String = Nothing
    ''' <summary>
    ''' Status description of the current row, captured when a cell edit begins and written back
    ''' into the grid when a status change is refused.
    ''' </summary>
    Dim anterior As String

    Private Sub FrmEmb03_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its handle is destroyed, unless disposal is already running.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FrmEmb03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ICLSLlenaControl.Mensaje(LblInfo, picMsg)

            IClsConfiguraControl.InicializaForm(Me, "Unidades de embarque")

            Me.BackColor = SystemColors.Control

            ' Uses the same ctipodoc=30 filter as the grid's join, so the combo's descriptions
            ' match the texts shown in the grid's status column.
            CmbEstadoTrans.DataSource = ICLSdevuelveDts.DevuelveDTS("Ident,Descrip", "tblconceptostk", "WHERE ctipodoc=30", 0).Tables(0)

            llenar()
            ' An empty catalog starts the form in insert mode; otherwise the loaded first row is
            ' treated as the record being edited.
            If dgvTransportes.RowCount > 0 Then
                operacion = "modificacion"
            Else
                operacion = "alta"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llenar()
        Try
            ' The join replaces each unit's numeric estado with its concept description, so the
            ' grid shows text and other handlers look the Ident back up by Descrip.
            dgvTransportes.DataSource = ICLSdevuelveDts.DevuelveDTS("U.unidad,U.Nombre,U.Placas,U.Nocircula,C.Descrip", "cat_unidades as U INNER JOIN tblconceptostk as C ON U.estado=C.ident", "WHERE ctipodoc=30 ORDER BY unidad", 0).Tables(0)
            ICLSLlenaControl.TrimDataGridView(dgvTransportes)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtIdTrans_GotFocus(sender As Object, e As EventArgs) Handles txtPlacas.GotFocus, txtNocircula.GotFocus, txtTrans.GotFocus, txtIdTrans.GotFocus
    End Sub

    Private Sub txtIdTrans_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdTrans.KeyPress
        ICLSLlenaControl.Enteros(e, txtIdTrans)
    End Sub

    Private Sub txtIdTrans_LostFocus(sender As Object, e As EventArgs) Handles txtIdTrans.LostFocus
        Try
            ' The early duplicate warning applies only to new records; the save handler checks
            ' again before inserting.
            If txtIdTrans.Text <> "" And operacion = "alta" Then
                If ICLSdevuelveDts.DevuelveBand("unidad", "cat_unidades", "WHERE Unidad=" & txtIdTrans.Text) = VERDADERO Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMsg, "El registro ya existe", 3)
                    ' Focus is moved to picMsg so the message stays visible; picMsg_LostFocus
                    ' clears it once the user moves on.
                    picMsg.Focus()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtNocircula_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNocircula.KeyPress
        ICLSLlenaControl.Enteros(e, txtNocircula, 1)

    End Sub

    Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click
        Try

            ' All four fields are required; the status comes from the combo and is not checked
            ' here.
            If txtIdTrans.Text <> "" And txtTrans.Text <> "" And txtPlacas.Text <> "" And txtNocircula.Text <> "" Then

                If chkCircula.Checked = True Then
                    ' The day must be 1 to 7: for example 8 and 0 are rejected and 3 passes. When
                    ' chkCircula is unchecked the box is forced to 0 and this check is skipped.
                    If CInt(txtNocircula.Text) > 7 Or CInt(txtNocircula.Text) = 0 Then
                        ICLSLlenaControl.Mensaje(LblInfo, picMsg, "El número de día de 'no circula' debe ser mayor o igual a 1 ó, menor o igual a 7", 4)
                        picMsg.Focus()
                        Exit Sub
                    End If
                End If

                If operacion = "alta" Then
                    ' DevuelveValor returns the text "NULL" when no row matches, and only then is
                    ' the insert run. Single quotes in the name and plates are doubled to fit the
                    ' SQL literals.
                    If ICLSdevuelveDts.DevuelveValor("unidad", "cat_unidades", "WHERE unidad=" & txtIdTrans.Text, "S").ToString = "NULL" Then
                        IClsManttoTablas.operacion("INSERT INTO cat_unidades(Unidad,Nombre,Placas,Nocircula,Estado)Values(" +
                                                   txtIdTrans.Text + ",'" + txtTrans.Text.Replace("'", "''") + "','" + txtPlacas.Text.Replace("'", "''") + "'," + txtNocircula.Text + "," & CmbEstadoTrans.SelectedValue & ")")
                    Else
                        MsgBox("El Id Transporte ya existe", vbExclamation)
                    End If
                Else


                    ' The grid holds the status description, so its Ident is fetched by Descrip
                    ' within document type 30.
                    Dim band As String = ICLSdevuelveDts.DevuelveValor("Ident", "tblconceptostk", "WHERE Descrip ='" & dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value & "' and ctipodoc=30", "S")

                    ' The pending-shipment rule runs only when the current cell is the fifth
                    ' column, the status description.
                    If dgvTransportes.CurrentCell.ColumnIndex = 4 Then
                        ' band is a String compared with numbers, so VB converts it. According to
                        ' the messages below, 2 means maintenance, 4 obsolete and 5 removed.
                        If band = 2 Or band = 4 Or band = 5 Then
                            Dim FechaServer As DateTime = ICLSLlenaControl.FechaServer
                            ' Only shipments dated on or after the server date block the change;
                            ' older shipments do not.
                            If ICLSdevuelveDts.DevuelveBand("Unidad", "doc_embarque", "WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value & " AND Fecha>=" & FechaServer.ToString("{^yyyy/MM/dd}")) = True Then
                                Dim msg As String = ""
                                Select Case band
                                    Case 2
                                        msg = "La unidad tiene embarque pendientes por surtir, no se puede programar para mantenimiento"
                                    Case 4
                                        msg = "La unidad no se puede poner en obsoleta, ya que tiene embarque por surtir"
                                    Case 5
                                        msg = "La unidad no se puede dar de baja ya que tiene embarque por surtir"
                                End Select
                                ICLSLlenaControl.Mensaje(LblInfo, picMsg, msg, 3)
                                picMsg.Focus()
                                ' An empty band signals the update below to skip, and the grid
                                ' cell is put back to the value captured in CellBeginEdit.
                                band = ""
                                dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value = anterior
                            End If
                        End If
                    End If
                    If band <> "" Then
                        ' Unlike the grid-edit path, this update takes the status from the combo,
                        ' not from band.
                        IClsManttoTablas.operacion("UPDATE cat_unidades SET Nombre='" + txtTrans.Text.Replace("'", "''") + "',Placas='" + txtPlacas.Text.Replace("'", "''") + "',Nocircula=" + txtNocircula.Text +
                                               ",Estado=" & CmbEstadoTrans.SelectedValue & " WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value)
                    End If

                End If
                ' Reloads the grid so it shows the stored values after the insert or update.
                llenar()
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMsg, "Los datos obligatorios no deben de ir en blanco", 4)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub limpia()
        Try
            txtIdTrans.Text = ""
            txtNocircula.Text = ""
            txtPlacas.Text = ""
            txtTrans.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvTransportes_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvTransportes.CellBeginEdit
        ' Runs before CellEndEdit, which restores this value if the new status is refused.
        anterior = dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value
    End Sub

    Private Sub dgvTransportes_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTransportes.CellEndEdit
        Try
            ' Same status lookup and pending-shipment rule as the toolbar save, applied here as
            ' soon as a grid cell edit ends.
            Dim band As String = ICLSdevuelveDts.DevuelveValor("Ident", "tblconceptostk", "WHERE Descrip ='" & dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value & "' and ctipodoc=30", "S")
            If dgvTransportes.CurrentCell.ColumnIndex = 4 Then

                If band = 2 Or band = 4 Or band = 5 Then
                    Dim FechaServer As DateTime = ICLSLlenaControl.FechaServer
                    If ICLSdevuelveDts.DevuelveBand("Unidad", "doc_embarque", "WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value & " AND Fecha>=" & FechaServer.ToString("{^yyyy/MM/dd}")) = True Then
                        Dim msg As String = ""
                        Select Case band
                            Case 2
                                msg = "La unidad tiene embarque pendientes por surtir, no se puede programar para mantenimiento"
                            Case 4
                                msg = "La unidad no se puede poner en obsoleta, ya que tiene embarque por surtir"
                            Case 5
                                msg = "La unidad no se puede dar de baja ya que tiene embarque por surtir"
                        End Select
                        ICLSLlenaControl.Mensaje(LblInfo, picMsg, msg, 3)
                        picMsg.Focus()
                        band = ""
                        dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value = anterior
                    End If
                End If
            End If
            If band <> "" Then
                ' Writes the whole current row from the grid cells, with the status Ident found
                ' above rather than the combo value.
                IClsManttoTablas.operacion("UPDATE cat_unidades SET Nombre='" & dgvTransportes.Item("nombre", dgvTransportes.CurrentRow.Index).Value & "',Placas='" & dgvTransportes.Item("placas", dgvTransportes.CurrentRow.Index).Value &
                                             "',Nocircula=" & dgvTransportes.Item("nocircula", dgvTransportes.CurrentRow.Index).Value & ",Estado=" & band &
                                             " WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            If dgvTransportes.RowCount > 0 Then
                If MsgBox("Deseas eliminar la celda seleccionada", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Any doc_embarque row for the unit blocks deletion, whatever its date, which
                    ' is stricter than the status-change check.
                    If ICLSdevuelveDts.DevuelveBand("Unidad", "doc_embarque", "WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value) = False Then
                        IClsManttoTablas.operacion("DELETE FROM cat_unidades WHERE Unidad=" & dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value)
                        txtIdTrans.Text = ""
                        txtTrans.Text = ""
                        txtPlacas.Text = ""
                        ' After a delete the form is left blank with the id box disabled until a
                        ' row is selected or Nuevo is pressed.
                        txtNocircula.Text = "0"
                        txtIdTrans.Enabled = False
                        llenar()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMsg, "No se puede borrar esta unidad, ya que tiene asignadas hojas de embarque", 1)
                        picMsg.Focus()
                    End If
                End If
            Else
                MsgBox("No hay elementos a eliminar", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim c As Char = e.KeyChar
            ' Only letters, digits and control keys reach grid edit cells, and letters are
            ' uppercased: "a" becomes "A", while "-" and space are swallowed.
            If Char.IsLetter(c) Or Char.IsDigit(c) Or Char.IsControl(c) Then
                e.KeyChar = UCase(e.KeyChar)
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvTransportes_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTransportes.EditingControlShowing
        ' Removing before adding keeps a single Valid handler when the grid reuses the same
        ' editing control.
        RemoveHandler e.Control.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Valid)
        AddHandler e.Control.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Valid)
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub dgvTransportes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvTransportes.SelectionChanged
        ' CurrentRow is Nothing when the grid is empty. Any selected row switches the form to
        ' modificacion, even after Nuevo was pressed.
        If dgvTransportes.CurrentRow IsNot Nothing Then
            txtIdTrans.Text = dgvTransportes.Item("unidad", dgvTransportes.CurrentRow.Index).Value.ToString.Trim
            ' Setting the combo's Text to the description selects the matching status entry.
            CmbEstadoTrans.Text = dgvTransportes.Item("estado", dgvTransportes.CurrentRow.Index).Value.ToString.Trim
            txtTrans.Text = dgvTransportes.Item("nombre", dgvTransportes.CurrentRow.Index).Value.ToString.Trim
            txtPlacas.Text = dgvTransportes.Item("placas", dgvTransportes.CurrentRow.Index).Value.ToString.Trim
            txtNocircula.Text = dgvTransportes.Item("nocircula", dgvTransportes.CurrentRow.Index).Value.ToString.Trim
            txtIdTrans.Enabled = True
            operacion = "modificacion"
        Else
            operacion = "alta"
        End If
    End Sub

    Private Sub tstNuevo_Click(sender As Object, e As EventArgs) Handles tstNuevo.Click
        operacion = "alta"
        txtIdTrans.Text = ""
        txtTrans.Text = ""
        txtPlacas.Text = ""
        txtNocircula.Text = "0"
        txtIdTrans.Enabled = True
    End Sub

    Private Sub txtIdTrans_TextChanged(sender As Object, e As EventArgs) Handles txtIdTrans.TextChanged
    End Sub

    Private Sub picMsg_LostFocus(sender As Object, e As EventArgs) Handles picMsg.LostFocus
        ' Calling Mensaje with an empty text hides the message shown when picMsg took focus.
        ICLSLlenaControl.Mensaje(LblInfo, picMsg, "")
    End Sub

    Private Sub chkCircula_CheckedChanged(sender As Object, e As EventArgs) Handles chkCircula.CheckedChanged
        If chkCircula.Checked = True Then
            grbCircula.Enabled = True
            txtNocircula.Enabled = True
        Else
            grbCircula.Enabled = False
            txtNocircula.Enabled = False
            ' Assigning 0 to Text stores "0", which passes the required-field check while the day
            ' is disabled.
            txtNocircula.Text = 0
        End If
    End Sub

    Private Sub FrmEmb03_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim query As String
        Try
            If txtIdTrans.Text <> "" Then
                ' query is left Nothing when the id box is empty, and Nothing compares equal to ""
                ' in VB, so the else branch handles that case.
                query = ICLSdevuelveDts.DevuelveValor("unidad", "cat_unidades", "where unidad = " & txtIdTrans.Text, "S")
            End If

            ' With no current cell or no stored unit, the else branch prompts if any field has
            ' content.
            If dgvTransportes.CurrentCell IsNot Nothing And query <> "" Then
                ' Columns 1 to 3 are Nombre, Placas and Nocircula by their order in the grid's
                ' SELECT. Any difference from the text boxes means unsaved edits.
                If txtTrans.Text <> dgvTransportes.Item(1, dgvTransportes.CurrentCell.RowIndex).Value _
                Or txtPlacas.Text <> dgvTransportes.Item(2, dgvTransportes.CurrentCell.RowIndex).Value _
                Or Val(txtNocircula.Text) <> dgvTransportes.Item(3, dgvTransportes.CurrentCell.RowIndex).Value Then
                    If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo) = vbNo Then
                        e.Cancel = True
                    End If
                End If
            Else
                ' Val returns 0 for empty or non-numeric text, so a blank day box counts as
                ' unchanged.
                If txtIdTrans.Text <> "" Or txtTrans.Text <> "" Or txtPlacas.Text <> "" Or Val(txtNocircula.Text) <> 0 Then
                    If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo) = vbNo Then
                        e.Cancel = True
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
