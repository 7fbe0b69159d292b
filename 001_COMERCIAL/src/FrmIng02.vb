''' <summary>
''' Maintains the work-centre rows of the `maquinas` table in a grid, with two text boxes for key
''' and name. Users can insert, rename, delete, deactivate (`Estado` 1) and reactivate (`Estado` 0)
''' a row. The `operacion` field is shared mode state: `Load`, `tstNuevo` and `SelectionChanged` set
''' it, and `tstAgregar` reads it to decide between INSERT and UPDATE. Every write passes an SQL
''' string to `iclsManttoTablas.operacion`, then calls `llenagrid` to reload the grid. Delete and
''' deactivate first query `planea_produccion` for a plan whose date range covers the server date,
''' and delete also checks `Grupos`.
''' </summary>
Public Class FrmIng02
    Private WithEvents bsDatos As New BindingSource
    Dim iclsLlenaControl As New CLSLlenaControl
    Dim iclsManttoTablas As New ClsManttoTablas
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim iclsConfiguraControl As New CLSConfiguraControl
    ''' <summary>
    ''' Holds "alta" (the save button inserts a new key) or "modificacion" (the save button updates
    ''' the name of the key shown in `TxtClave`); any other value makes the save button do nothing.
    ''' </summary>
    Public operacion As String


    Private Sub FrmIng02_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' The `Disposing` check stops `Dispose` from being re-entered when the handle is destroyed
        ' as part of a disposal already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub FrmIng02_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            iclsConfiguraControl.InicializaForm(Me, "Centros de trabajo")
            Me.BackColor = System.Drawing.SystemColors.Control
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "")
            ' Binding the grid can raise `SelectionChanged`, which switches to "modificacion", so
            ' the mode is set to "alta" only after the grid is filled.
            llenagrid()
            operacion = "alta"
            ' Freezing column 0 keeps the key column in view during horizontal scrolling.
            DgvMaquinas.Columns(0).Frozen = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenagrid()
        Try
            ' Replaces the whole data source with every column of `maquinas`, taken from the first
            ' table of the returned set, so any edits the grid holds are discarded.
            DgvMaquinas.DataSource = ICLSdevuelveDts.DevuelveDTS("*", "maquinas", "").Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DgvMaquinas_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvMaquinas.KeyDown
        If DgvMaquinas.CurrentRow Is Nothing Then Exit Sub
        ' The current key is stored on every key press, before the key itself is checked.
        iclsManttoTablas.clave = DgvMaquinas.Item(0, DgvMaquinas.CurrentRow.Index).Value
        ' The Delete key acts only when the current cell is not the key column.
        If e.KeyCode = Keys.Delete And DgvMaquinas.CurrentCell.ColumnIndex > 0 Then
            If DgvMaquinas.RowCount > 0 Then
                iclsLlenaControl.Mensaje(LblInfo, imgInfo, "Eliminar registro", 1)
                imgInfo.Focus()
                elimina()
            Else
                iclsLlenaControl.Mensaje(LblInfo, imgInfo, "No existen elemento por eliminar")
                imgInfo.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub elimina()
        Try
            If MsgBox("¿Deseas eliminar definitivamente el centro de trabajo seleccionado?", vbYesNo, Nothing) = MsgBoxResult.Yes Then
                Dim Clave As String, Band As String
                ' The key is trimmed and its single quotes are doubled so it fits inside an SQL
                ' string literal, e.g. O'Neil becomes O''Neil.
                Clave = Trim(DgvMaquinas.Item(0, DgvMaquinas.CurrentRow.Index).Value).Replace("'", "''")

                ' One system type uses a `BETWEEN` over a braced date literal; the other compares
                ' `Finicial`/`Ffinal` against the server date as a yyyy/MM/dd string.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Band = ICLSdevuelveDts.DevuelveBand("maquina", "planea_produccion", "WHERE maquina ='" & Clave & "' AND BETWEEN({^" & iclsLlenaControl.FechaServer.ToString("yyyy/MM/dd") & "},Finicial,Ffinal)")
                Else
                    Band = ICLSdevuelveDts.DevuelveBand("maquina", "planea_produccion", "WHERE maquina ='" & Clave & "' AND (Finicial<='" & iclsLlenaControl.FechaServer.ToString("yyyy/MM/dd") & "' and Ffinal>='" & iclsLlenaControl.FechaServer.ToString("yyyy/MM/dd") & "')")
                End If

                ' `Band` is a string, so VB converts it for the comparison with 1; a value of 1
                ' means a plan covering today exists and deletion is refused.
                If Band = 1 Then
                    MsgBox("No se puede eliminar el centro de trabajo, ya que tiene producción asignada")
                ElseIf ICLSdevuelveDts.DevuelveBand("Maquina", "Grupos", "WHERE Maquina='" & Replace(DgvMaquinas.Item(0, DgvMaquinas.CurrentRow.Index).Value, "'", "''") & "'") = 1 Then
                    MsgBox("No se puede eliminar este centro de trabajo, ya que tiene ciclos asignados")
                Else
                    iclsManttoTablas.operacion("DELETE FROM maquinas WHERE clave = '" & Clave & "'")
                    llenagrid()

                    ' With no rows left, `SelectionChanged` does not refill the boxes, so they are
                    ' cleared here.
                    If DgvMaquinas.RowCount = 0 Then
                        TxtClave.Text = ""
                        TxtNombre.Text = ""
                    End If
                End If

            End If

            ' Runs on every path, including a "No" answer, clearing the prompt that the caller
            ' showed.
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub baja()
        Try
            If DgvMaquinas.RowCount > 0 Then
                If MsgBox("Deseas dar de baja el centro de trabajo seleccionado", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                    Dim clave As String, Band As String

                    ' The raw trimmed key is kept so the row can be found again after the reload;
                    ' quotes are doubled only where it enters SQL.
                    clave = DgvMaquinas.Item(0, DgvMaquinas.CurrentRow.Index).Value.ToString.Trim

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Band = ICLSdevuelveDts.DevuelveBand("maquina", "planea_produccion", "WHERE maquina ='" & clave.Replace("'", "''") & "' AND BETWEEN({^" & iclsLlenaControl.FechaServer.ToString("yyyy-MM-dd") & "},Finicial,Ffinal)")
                    Else
                        Band = ICLSdevuelveDts.DevuelveBand("maquina", "planea_produccion", "WHERE maquina ='" & clave.Replace("'", "''") & "' AND (Finicial<='" & iclsLlenaControl.FechaServer.ToString("yyyy/MM/dd") & "' and Ffinal>='" & iclsLlenaControl.FechaServer.ToString("yyyy/MM/dd") & "')")
                    End If

                    ' Only an active plan blocks deactivation; `Grupos` entries do not.
                    If Band = 1 Then
                        MsgBox("No se puede dar de baja este centro de trabajo, ya que tiene producción asignada")
                    Else
                        iclsManttoTablas.operacion("UPDATE maquinas SET Estado =1 WHERE clave = '" & clave.Replace("'", "''") & "'")
                        llenagrid()
                        ' Reselects the same row after the reload, matching on the trimmed key; if
                        ' no row matches, `First` throws and the handler below shows the message.
                        DgvMaquinas.CurrentCell = DgvMaquinas.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = clave).Cells(0)
                    End If
                End If
            Else
                MsgBox("No existen elementos para dar de baja")
            End If
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub tstNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tstNuevo.Click
        TxtClave.Enabled = True
        ' Clears the form and unlocks the key box so a new key can be typed.
        iclsLlenaControl.limpiarControl(Me, True)
        operacion = "alta"
        TxtClave.Focus()
    End Sub
    Private Sub tstAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tstAgregar.Click
        Try
            If operacion = "alta" Then
                ' A blank key is rejected before the database is queried.
                If TxtClave.Text.Trim > "" Then
                    ' A result of "NULL" is taken to mean no row with this key exists, so the
                    ' insert goes ahead.
                    If ICLSdevuelveDts.DevuelveValor("*", "Maquinas", "WHERE clave ='" & TxtClave.Text.Replace("'", "''") & "'", "S") = "NULL" Then
                        iclsManttoTablas.clave = TxtClave.Text
                        iclsManttoTablas.nombre = TxtNombre.Text

                        ' New rows start with zero consumption, price and line, and with `Estado`
                        ' 0, which `SelectionChanged` treats as active.
                        iclsManttoTablas.operacion("INSERT INTO maquinas (clave,nombre,consumo_kw,precio_kw,linea,estado) VALUES ('" & iclsManttoTablas.clave.Replace("'", "''") & "','" & iclsManttoTablas.nombre.Replace("'", "''") & "',0,0,0,0)")
                        llenagrid()

                        iclsLlenaControl.limpiarControl(Me, True)
                        llenagrid()
                    Else
                        iclsLlenaControl.Mensaje(LblInfo, imgInfo, "El registro ya existe")
                        imgInfo.Focus()
                    End If
                Else
                    iclsLlenaControl.Mensaje(LblInfo, imgInfo, "El campo clave obligatorio, no debe de ir en blanco")
                    imgInfo.Focus()
                End If
            ElseIf operacion = "modificacion" Then
                ' Only the name is taken from the form; the key box is locked in this mode, and
                ' `consumo_kw`, `precio_kw` and `linea` are reset to 0 on every save.
                iclsManttoTablas.operacion("UPDATE maquinas SET nombre='" & TxtNombre.Text.Replace("'", "''") & "',consumo_kw=0 ,precio_kw= 0 ,linea=0 WHERE clave = '" & TxtClave.Text.Replace("'", "''") & "'")
                llenagrid()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tsbBaja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbBaja.Click
        baja()
    End Sub
    Private Sub TxtClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtClave.KeyPress
        iclsLlenaControl.Letras(e, TxtClave, 100)
    End Sub
    Private Sub TxtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNombre.KeyPress
        iclsLlenaControl.Letras(e, TxtNombre, 100)
    End Sub
    Private Sub tstSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tstSalir.Click
        Close()
    End Sub
    Private Sub tstElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tstElimina.Click
        ' An empty grid has no current row to delete, so the call is skipped.
        If DgvMaquinas.RowCount = 0 Then
            Exit Sub
        Else
            elimina()
        End If
    End Sub
    Private Sub DgvMaquinas_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DgvMaquinas.SelectionChanged
        If DgvMaquinas.RowCount > 0 AndAlso DgvMaquinas.CurrentRow IsNot Nothing Then
            ' "Column1" and "Column2" hold key and name; column 0, used elsewhere, is the key
            ' column.
            TxtClave.Text = DgvMaquinas.Item("Column1", DgvMaquinas.CurrentRow.Index).Value.ToString.Trim
            TxtNombre.Text = DgvMaquinas.Item("Column2", DgvMaquinas.CurrentRow.Index).Value.ToString.Trim

            ' Locking the key prevents a rename of the primary value, since updates locate the row
            ' by that key.
            TxtClave.Enabled = False

            operacion = "modificacion"

            ' An `Estado` of "0" enables only Deactivate; any other value enables only Reactivate.
            If DgvMaquinas.Item("Estado", DgvMaquinas.CurrentRow.Index).Value.ToString.Trim = "0" Then
                tsbBaja.Enabled = True
                tsbActiva.Enabled = False
            Else
                tsbBaja.Enabled = False
                tsbActiva.Enabled = True
            End If
        Else
            operacion = "alta"
        End If
    End Sub
    Private Sub imgInfo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles imgInfo.LostFocus
        ' Messages shown with focus moved to `imgInfo` stay visible until focus leaves it.
        iclsLlenaControl.Mensaje(LblInfo, imgInfo, "")
    End Sub
    Private Sub tsbActiva_Click(sender As System.Object, e As System.EventArgs) Handles tsbActiva.Click
        Dim clave As String

        clave = DgvMaquinas.Item(0, DgvMaquinas.CurrentRow.Index).Value.ToString.Trim

        ' Sets `Estado` back to 0, then reloads and reselects the row as `baja` does.
        iclsManttoTablas.operacion("UPDATE maquinas SET Estado=0 WHERE clave = '" & clave.Replace("'", "''") & "'")
        llenagrid()
        DgvMaquinas.CurrentCell = DgvMaquinas.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = clave).Cells(0)
    End Sub
    Private Sub FrmIng02_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The first check catches a name that differs from the selected grid row, i.e. an
            ' unsaved edit.
            If DgvMaquinas.CurrentRow IsNot Nothing AndAlso TxtNombre.Text <> DgvMaquinas.Item("Column2", DgvMaquinas.CurrentRow.Index).Value.ToString.Trim Then
                If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo + MsgBoxStyle.MsgBoxSetForeground, Nothing) = vbNo Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The second check catches a key typed while the key box is unlocked, i.e. an unsaved
            ' new record.
            If TxtClave.Text > "" And TxtClave.Enabled = True Then
                If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo + MsgBoxStyle.MsgBoxSetForeground, Nothing) = vbNo Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Reached only when closing was not cancelled, since both "No" answers exit before this.
        MyBase.Dispose()
    End Sub
End Class
