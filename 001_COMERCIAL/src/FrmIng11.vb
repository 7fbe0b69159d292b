''' <summary>
''' Maintains the procesos table through a grid bound to a query that shows efficiency and waste as
''' percentage text, plus text boxes that edit the selected row. Selecting a row loads the boxes and
''' sets operacion to "modificacion"; clearing or an empty grid sets it to "alta", and the save
''' button inserts or updates accordingly. A configuration flag (ident 44, ctipodoc 102) decides
''' whether each insert also creates a moldes row and which table is checked before a delete. Cells
''' in columns 2 to 4 can be edited in place; those edits write to the database at once, using
''' columna and valAnt captured when editing starts. Closing the form asks for confirmation when the
''' boxes differ from the selected row or hold a new, unsaved entry.
''' </summary>
Public Class FrmIng11
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsManttoTablas As New ClsManttoTablas

    Private Sub FrmIng11_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its window handle is destroyed, unless disposal is already in
        ' progress.
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub FrmIng11_Load(sender As Object, e As EventArgs) Handles Me.Load
        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 5)

        ICLSConfiguraControl.InicializaForm(Me, "Procesos")

        Me.BackColor = System.Drawing.SystemColors.Control

        llenar()
    End Sub

    ''' <summary>
    ''' Index of the grid column being edited. CellBeginEdit sets it, and CellEndEdit and Valid read
    ''' it to choose validation and the update to run.
    ''' </summary>
    Dim columna As Integer
    ''' <summary>
    ''' Cell text before the edit. CellEndEdit compares against it to skip unchanged cells and puts
    ''' it back when a value is rejected.
    ''' </summary>
    Dim valAnt As String
    ''' <summary>
    ''' "alta" makes the save button insert; any other value, such as "modificacion", makes it
    ''' update by clave.
    ''' </summary>
    Public operacion As String

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string and doubles single quotes, so the value can sit
    ''' inside a quoted SQL literal: A'B becomes A''B.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Dim texto As String = ""
        If valor IsNot Nothing AndAlso Not IsDBNull(valor) Then
            texto = valor.ToString()
        End If
        Return texto.Replace("'", "''")
    End Function

    Private Sub llenar()
        Try
            ' V_inef is stored in seconds out of 3600 and Merma as a fraction, so both are scaled
            ' to percent and formatted by SQL Server STR to width 6 with 2 decimals plus "%": 1800
            ' shows as " 50.00%" and 0.05 as "  5.00%". Other code strips or parses that trailing
            ' "%".
            DgvProceso.DataSource = ICLSdevuelveDts.DevuelveDTS("clave,Nombre,STR(ROUND((V_inef/3600)*100,2),6,2) + '%' as v_inef,STR(ROUND((Merma*100),4),6,2) + '%' as Merma, Gop, Secuencia", "procesos", "", 1).Tables(0)
            ' An empty table leaves nothing to select, so the form starts in insert mode.
            If DgvProceso.RowCount = 0 Then
                operacion = "alta"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click

        Try

            ' The empty check comes first because comparing "" with 0 would fail to convert; a
            ' non-empty zero efficiency is rejected.
            If txtValInef.Text <> "" AndAlso txtValInef.Text = 0 Then
                MsgBox("El porcentaje de eficiencia no debe ser cero")
            Else


                ' Clave, efficiency and waste are required; description and sequence are not
                ' checked here, and an empty sequence makes CInt throw into the Catch below.
                If txtClave.Text <> "" And txtValInef.Text <> "" And txtmerma.Text <> "" Then

                    Dim sGen As Byte = 0
                    If chkGenera.Checked = True Then
                        sGen = 1
                    Else
                        sGen = 0
                    End If

                    ' Both bounds compare the text to a number by implicit conversion, so each
                    ' accepts values up to 100.
                    If txtmerma.Text <= 100 Then
                        If txtValInef.Text <= 100 Then

                            ' Converts percent to seconds of an hour: 12.5 gives 3600 * 12.5 / 100
                            ' = 450, rounded to 2 decimals by FormatNumber.
                            Dim sTimeProceso As Double = FormatNumber(Convert.ToDouble(3600 * txtValInef.Text / 100), 2)
                            ' Stores waste as a fraction with 6 decimals: 2.5 becomes 0.025.
                            Dim sMerma As Double = FormatNumber(Convert.ToDouble(txtmerma.Text / 100), 6)

                            'PROCESO INSERTAR

                            If operacion = "alta" Then
                                ' Inserts only when DevuelveBand finds no existing row with this
                                ' clave, treating its result as an existence check.
                                If ICLSdevuelveDts.DevuelveBand("clave", "procesos", "WHERE clave='" & SqlTexto(txtClave.Text) & "'") = False Then
                                    ' Cost and type columns are fixed at 0; Gop takes the checkbox
                                    ' as 1 or 0.
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO procesos(clave,Nombre,V_inef,Merma,Cost_mo,Cost_gi,Ccosto,Tipo_proc,Gop, Secuencia)values(@p0,@p1,@p2,@p3,0,0,0,0,@p4,@p5)", txtClave.Text, txtDescrip.Text, sTimeProceso, sMerma, sGen, CInt(txtSecuencia.Text))
                                    ' When the configuration flag is true, every new process also
                                    ' gets a matching moldes row from grabarOperacion.
                                    If CBool(ICLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "B").Trim) = True Then
                                        grabarOperacion(txtClave.Text)
                                    End If
                                    limpiar()
                                    ' limpiar leaves these boxes empty; they are reset to 0 so the
                                    ' form is ready for the next entry.
                                    txtValInef.Text = 0
                                    txtmerma.Text = 0
                                Else
                                    ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "La clave ya existe, introduzca otra clave", 5)
                                End If
                            Else
                                ' clave is the key here and cannot be changed, because txtClave is
                                ' disabled while a row is in modification mode.
                                ClsFuncionesTK.ConsultaParametros("UPDATE procesos SET Nombre=@p0,V_inef=@p1,Merma=@p2,Gop=@p3,Secuencia=@p4 WHERE Clave=@p5", txtDescrip.Text, sTimeProceso, sMerma, sGen, CInt(txtSecuencia.Text), txtClave.Text)
                            End If
                            'fin del procesoinsertar
                            llenar()
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "El valor de eficiencia debe ser menor ó igual al 100%", 3)
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "La merma debe ser menor igual a 0.99", 3)
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "Faltan campos obligatorios", 2)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub grabarOperacion(sProceso As String)


        Dim idtf As String = Nothing
        Dim mtf As String = Nothing
        Dim cvof As String = Nothing

        ' The next number comes from the current row count of moldes plus one, not from the
        ' highest id.
        Dim ultimoid As Integer = ICLSdevuelveDts.DevuelveValor("COUNT(id_molde)", "moldes", "", "I")

        ultimoid = ultimoid + 1
        ' Numbers below 10 get a leading zero: a count of 4 gives 5, producing OP05, OPERACION 05
        ' and OP0-000-000-05; a count of 11 gives OP12 and OP0-000-000-12.
        If ultimoid < 10 Then
            idtf = "OP0" & ultimoid
            mtf = "OPERACION 0" & ultimoid
            cvof = "OP0-000-000-0" & ultimoid
        Else
            idtf = "OP" & ultimoid
            mtf = "OPERACION " & ultimoid
            cvof = "OP0-000-000-" & ultimoid
        End If

        ' The new row links to the process through the proceso column, which the delete path
        ' checks later.
        IClsManttoTablas.operacion("INSERT INTO moldes(Cve_molde,nombre,n_cav,Tcambiom,codigo_m,estado,proceso,observacio,propiedad,integrador) VALUES ('" & idtf & "','" & mtf & "',1,1,'" & cvof & "',1,'" & SqlTexto(sProceso) & "','',1,0)")

    End Sub

    Private Sub limpiar()
        txtClave.Text = ""
        txtDescrip.Text = ""
        txtValInef.Text = ""
        txtmerma.Text = ""
        ' Sequence defaults to 1 rather than empty, so CInt in the save has a value.
        txtSecuencia.Text = "1"
        txtClave.Focus()
    End Sub
    Private Sub txtClave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.GotFocus
        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
    End Sub
    Private Sub txtClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClave.KeyPress
        ICLSLlenaControl.Letras(e, txtClave, 100)
    End Sub

    Private Sub txtDescrip_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescrip.GotFocus
        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 4)
    End Sub
    Private Sub txtDescrip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescrip.KeyPress
        ICLSLlenaControl.Letras(e, txtDescrip, 100)
    End Sub

    Private Sub txtValInef_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValInef.GotFocus
        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 2)
    End Sub
    Private Sub txtValInef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValInef.KeyPress
        ICLSLlenaControl.numeros(e, txtValInef, 19, 5)
    End Sub

    Private Sub txtmerma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmerma.GotFocus
        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
    End Sub
    Private Sub txtmerma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmerma.KeyPress
        ICLSLlenaControl.numeros(e, txtmerma, 19, 2)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If DgvProceso.RowCount = 0 Then
            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "No existen elementos para eliminar", 3)
        Else
            If MsgBox("¿Deseas eliminar el registro seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' With the flag off, a process can be deleted only when no estruc_producto row
                ' references it; with it on, only when no moldes row does.
                If CBool(ICLSdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "B").Trim) = False Then
                    ' A result of the text "NULL" from DevuelveValor is read as "no referencing
                    ' structure found".
                    If ICLSdevuelveDts.DevuelveValor("proceso", "estruc_producto", "where proceso='" & SqlTexto(DgvProceso("clave", DgvProceso.CurrentRow.Index).Value) & "'", "S") = "NULL" Then
                        IClsManttoTablas.operacion("DELETE FROM procesos WHERE clave='" & SqlTexto(Trim(DgvProceso("clave", DgvProceso.CurrentRow.Index).Value)) & "'")
                        llenar()
                    Else
                        MsgBox("El proceso tiene asignado estructuras")
                    End If
                Else
                    ' Blocks the delete when DevuelveBand finds a moldes row for this process,
                    ' such as one made by grabarOperacion.
                    If ICLSdevuelveDts.DevuelveBand("Proceso", "moldes", "WHERE Proceso='" & SqlTexto(DgvProceso("Clave", DgvProceso.CurrentRow.Index).Value) & "'") = False Then

                        IClsManttoTablas.operacion("DELETE FROM procesos WHERE clave='" & SqlTexto(Trim(DgvProceso("clave", DgvProceso.CurrentRow.Index).Value)) & "'")

                        llenar()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "El Proceso no se puede eliminar tiene asociado Centro de Trabajo y/o Operación", 3)

                    End If
                End If


            End If
        End If


    End Sub

    Private Sub DgvProceso_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvProceso.CellBeginEdit
        Try
            ' When columna already holds 2, neither field is refreshed, so the column and prior
            ' value from the earlier edit carry over.
            If columna <> 2 Then
                columna = DgvProceso.CurrentCell.ColumnIndex
                ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
                valAnt = DgvProceso(columna, DgvProceso.CurrentRow.Index).Value
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvProceso_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvProceso.CellEndEdit
        Try
            ' Merma
            Dim index As Integer = DgvProceso.CurrentRow.Index

            Dim merma As Double
            ' Cells not edited still hold the "%" text from the query; the edited cell holds the
            ' raw number typed, which is read directly.
            If DgvProceso("merma", index).Value.ToString.Contains("%") Then
                merma = DgvProceso("merma", index).Value.ToString.Substring(0, DgvProceso("merma", index).Value.ToString.LastIndexOf("%") - 1)
            Else
                merma = DgvProceso("merma", index).Value
            End If

            Dim viFCion As Double
            If DgvProceso("vInef", index).Value.ToString.Contains("%") Then
                ' Skips the leading pad space and the "%": " 50.00%" gives Substring(1, 4) =
                ' "50.0", so 50.
                viFCion = DgvProceso("vInef", index).Value.ToString.Substring(1, DgvProceso("vInef", index).Value.ToString.LastIndexOf("%") - 2)
            Else
                viFCion = DgvProceso("vInef", index).Value
            End If
            ' Both converted values are computed from the whole row, but only the one for the
            ' edited column is written.
            Dim eficiencia As Double = FormatNumber(Convert.ToDouble(3600 * viFCion / 100), 2)

            Dim sMerma As Double = FormatNumber(Convert.ToDouble(merma / 100), 6)

            ' Only efficiency (2) and waste (3) are saved here; column 4 is handled in
            ' CellValueChanged.
            If columna >= 2 And columna <= 3 Then
                If valAnt <> DgvProceso(columna, index).Value Then
                    If columna = 2 Then
                        If CDbl(DgvProceso(columna, index).Value) <= 100 Then
                            IClsManttoTablas.operacion("UPDATE procesos SET V_inef=" & eficiencia & " WHERE clave='" & SqlTexto(DgvProceso("clave", index).Value) & "'")
                            ' The "%" is appended again so SelectionChanged and later edits can
                            ' strip or parse it the same way as query values.
                            DgvProceso(columna, index).Value = DgvProceso(columna, index).Value & "%"
                        Else
                            MsgBox("El valor no debe ser mayor al 100%")
                            DgvProceso(columna, index).Value = valAnt
                        End If

                    ElseIf columna = 3 Then
                        ' Waste typed in the grid is capped at 99, while the save button allows up
                        ' to 100.
                        If CDbl(DgvProceso(columna, index).Value) <= 99 Then
                            IClsManttoTablas.operacion("UPDATE procesos SET Merma=" & sMerma & " WHERE clave='" & SqlTexto(DgvProceso("clave", index).Value) & "'")
                            DgvProceso(columna, index).Value = DgvProceso(columna, index).Value & "%"
                        Else
                            MsgBox("El valor no debe ser mayor al 100%")
                            DgvProceso(columna, index).Value = valAnt
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress filter for the grid's editing control: column 1 accepts letters only, forced to
    ''' upper case; columns 2 and 3 accept digits, backspace and "."; other columns are not
    ''' filtered.
    ''' </summary>
    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Dim valor As Char = e.KeyChar
        If columna = 1 Then
            If Char.IsLetter(valor) Then
                e.KeyChar = UCase(e.KeyChar)
                e.Handled = False
            Else
                e.Handled = True
            End If
        ElseIf columna = 2 Or columna = 3 Then
            If Char.IsDigit(valor) Or valor = Chr(Keys.Back) Or valor = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub DgvProceso_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvProceso.CellValueChanged
        Try
            ' Saves the Gop checkbox only when the grid has more than one row; a DBNull cell saves
            ' 0 and any other value saves 1.
            If e.ColumnIndex = 4 And DgvProceso.RowCount > 1 Then
                Dim sGen As Byte
                If DgvProceso(4, DgvProceso.CurrentRow.Index).Value Is DBNull.Value Then
                    sGen = 0
                Else
                    sGen = 1
                End If
                IClsManttoTablas.operacion("UPDATE procesos SET Gop=" & sGen & " WHERE clave='" & SqlTexto(DgvProceso("clave", DgvProceso.CurrentRow.Index).Value) & "'")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvProceso_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DgvProceso.CurrentCellDirtyStateChanged
        If DgvProceso.IsCurrentCellDirty = True Then
            ' Committing at once makes a checkbox click raise CellValueChanged immediately instead
            ' of when the cell loses focus.
            DgvProceso.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub DgvProceso_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvProceso.EditingControlShowing
        ' The grid reuses its editing control, so removing the handler first keeps Valid from
        ' being attached more than once.
        RemoveHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)
        AddHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub DgvProceso_SelectionChanged(sender As Object, e As EventArgs) Handles DgvProceso.SelectionChanged
        ' With no rows, selection does not load the fields and switches to insert mode.
        If DgvProceso.RowCount > 0 AndAlso DgvProceso.CurrentRow IsNot Nothing Then
            txtClave.Text = DgvProceso(0, DgvProceso.CurrentRow.Index).Value.ToString.Trim
            txtDescrip.Text = DgvProceso(1, DgvProceso.CurrentRow.Index).Value.ToString.Trim
            ' Mid drops the last character, the "%": " 50.00%" becomes " 50.00". FormClosing
            ' compares the boxes using the same expression.
            txtValInef.Text = Mid(DgvProceso(2, DgvProceso.CurrentRow.Index).Value, 1, DgvProceso(2, DgvProceso.CurrentRow.Index).Value.ToString.Length - 1)
            txtmerma.Text = Mid(DgvProceso(3, DgvProceso.CurrentRow.Index).Value, 1, DgvProceso(3, DgvProceso.CurrentRow.Index).Value.ToString.Length - 1)
            chkGenera.Checked = DgvProceso(4, DgvProceso.CurrentRow.Index).Value
            txtSecuencia.Text = DgvProceso(5, DgvProceso.CurrentRow.Index).Value
            ' Locking clave keeps the update's WHERE clause pointed at the selected row.
            txtClave.Enabled = False
            operacion = "modificacion"
        Else
            operacion = "alta"
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        limpiar()
        txtValInef.Text = 0
        txtmerma.Text = 0
        txtSecuencia.Text = "1"
        operacion = "alta"
        txtClave.Enabled = True
        txtClave.Focus()
    End Sub
    Public KeyAscii As Short
    Public Function SoloNumeros(KeyAscii As Short) As Short
        ' InStr returns 0 for a non-digit, which equals False, so the result is 0 and the caller
        ' rejects the key.
        If InStr("1234567890", Chr(KeyAscii)) = False Then
            SoloNumeros = 0
        Else
            SoloNumeros = KeyAscii
        End If
        ' Codes equal to Keys.Decimal (110) and Keys.Delete (46) are passed back unchanged; as
        ' characters these are "n" and ".".
        Select Case KeyAscii
            Case Keys.Decimal
                SoloNumeros = KeyAscii
            Case Keys.Delete
                SoloNumeros = KeyAscii
        End Select
    End Function
    ''' <summary>
    ''' Cancels the key when SoloNumeros returns 0, so only digits and the two codes it passes reach
    ''' the box.
    ''' </summary>
    Private Sub txtSecuencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tecla As Short = Asc(e.KeyChar)
        tecla = SoloNumeros(tecla)
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmIng11_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If DgvProceso.RowCount > 0 Then
                ' A disabled clave box means a loaded row, so the boxes are compared with that
                ' row's values, stripped of "%" as in SelectionChanged.
                If txtClave.Text <> "" And txtClave.Enabled = False AndAlso DgvProceso.CurrentRow IsNot Nothing Then
                    If txtDescrip.Text <> DgvProceso(1, DgvProceso.CurrentRow.Index).Value.ToString.Trim Or _
                     txtValInef.Text <> Mid(DgvProceso(2, DgvProceso.CurrentRow.Index).Value, 1, DgvProceso(2, DgvProceso.CurrentRow.Index).Value.ToString.Length - 1) Or _
                     txtmerma.Text <> Mid(DgvProceso(3, DgvProceso.CurrentRow.Index).Value, 1, DgvProceso(3, DgvProceso.CurrentRow.Index).Value.ToString.Length - 1) Or _
                     txtSecuencia.Text <> DgvProceso(5, DgvProceso.CurrentRow.Index).Value Then
                        ' Answering No cancels the close.
                        If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Else
                    ' In insert mode, a clave or description already typed counts as unsaved work.
                    If txtClave.Enabled = True Then
                        If txtClave.Text <> "" Or txtDescrip.Text <> "" Then
                            If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.YesNo) = vbNo Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after every confirmed close, and also after any exception caught above.
        MyBase.Dispose()
    End Sub


    Private Sub txtValInef_TextChanged(sender As Object, e As EventArgs) Handles txtValInef.TextChanged

    End Sub
End Class
