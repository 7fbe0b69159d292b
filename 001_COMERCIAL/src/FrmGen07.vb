' Maintains the user table tbl00001tk. A grid lists its rows, and a set of boxes below the grid
' adds, edits and deletes users together with their mail settings. On load the form points
' OdbConnection at a server chosen by system type and fills the grid. Clicking a row copies it
' into the boxes and sets op to 1, so the save button updates by Iduser. The new-record button
' clears the boxes and sets op to 0, so the save button inserts. Cells typed directly in the grid
' are written back on CellEndEdit, keyed by clave, and closing the form reconnects to the company
' path.
Imports System.Data.SqlClient
Imports System.Data.Common
Public Class FrmGen07
  Dim ICLSdevuelveDts As New CLSdevuelveDts
  Dim ICLSLlenaControl As New CLSLlenaControl
  Dim IClsManttoTablas As New ClsManttoTablas
  Dim IClsConfiguraControl As New CLSConfiguraControl
  ''' <summary>
  ''' Key of the row, captured when a grid cell edit starts. It is the WHERE value when the key cell
  ''' itself is changed, and it is put back if the new key is already taken.
  ''' </summary>
  Dim anterior As String
  ''' <summary>
  ''' Row index of the cell that just finished editing in the grid.
  ''' </summary>
  Dim ren11 As Integer
  ''' <summary>
  ''' Company path, read when the form is created. HandleDestroyed reconnects with it, and under
  ''' AdminPAQ the load step takes the server folder from it.
  ''' </summary>
  Dim rutaActual As String = frmPrincipal.PRutaEmpresa
  ''' <summary>
  ''' Save mode read by TstEmbarque: 0 inserts and 1 updates. The start value 2 matches neither
  ''' branch, so saving does nothing until a row is clicked or the new button is pressed.
  ''' </summary>
  Dim op As Byte = 2
  ''' <summary>
  ''' acceso1 holds the access flag as the text placed unquoted into SQL: .T./.F. or 1/0.
  ''' </summary>
  Dim acceso1, idUser As String

  Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
    Me.Close()
  End Sub

  Private Sub FrmGen07_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
    ' Load pointed OdbConnection at the user table's server, so the connection is rebuilt from the
    ' company path when the form goes away.
    OdbConnection.CreaConnection(rutaActual, OdbConnection.sTipoSistema)
    If Not Disposing Then MyBase.Dispose()
  End Sub

  Private Sub FrmGen07_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try

      ' The boxes start locked and open only through a row click or the new-record button.
      habilitarControl(False)

      IClsConfiguraControl.InicializaForm(Me, "Catálogo de usuarios")
      Me.BackColor = System.Drawing.SystemColors.Control
      ICLSLlenaControl.Mensaje(LblInfo, picMsg, "", 13)

      Dim sServer As String
      ' Picks where tbl00001tk lives. Under AdminPAQ it is the folder part of the company path:
      ' for example, C:\Emp\Data has its last backslash at index 6, and Mid keeps 6 characters,
      ' giving C:\Emp. A path with no backslash gives a length of -1, which Mid rejects, and the
      ' Catch shows the error.
      If OdbConnection.sTipoSistema = "AdminPAQ" Then
        sServer = Mid(rutaActual, 1, rutaActual.LastIndexOf("\"))
      ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
        sServer = "CompacWAdmin"
      Else
        sServer = OdbConnection.sBaseDatos
      End If

      OdbConnection.CreaConnection(sServer, OdbConnection.sTipoSistema)
      llenar()
      ICLSLlenaControl.TrimDataGridView(dgvUsuarios)
      ' No row appears chosen until the user clicks one.
      dgvUsuarios.ClearSelection()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub llenar()
    ' Binds the grid to the first returned table. ClaveEncrip is a literal string of asterisks, so
    ' that column shows the same mask on every row whatever the data holds.
    dgvUsuarios.DataSource =
    ICLSdevuelveDts.DevuelveDTS(
      "Paterno,Materno,Nombre,Totalopc,'**********' ClaveEncrip,acceso,Iduser,email, Clavec, Servsmtp, Puerto, Seguridad,Clave",
      "tbl00001tk",
      "", 0).Tables(0)
  End Sub

  Private Sub dgvUsuarios_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvUsuarios.CellBeginEdit
    ' Reads the key before the edit, so CellEndEdit can still find the row if the key cell is the
    ' one being changed.
    anterior = dgvUsuarios.Item("clave", dgvUsuarios.CurrentRow.Index).Value
  End Sub

  Private Sub dgvUsuarios_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUsuarios.CellEndEdit
    Try
      ren11 = dgvUsuarios.CurrentRow.Index
      ' The checkbox cell comes back as the text True or False and is turned into the .T./.F.
      ' literal. Any other text passes through as it is.
      acceso1 = dgvUsuarios.Item("Acceso", ren11).Value
      If acceso1 = "True" Then
        acceso1 = ".T."
      ElseIf acceso1 = "False" Then
        acceso1 = ".F."
      End If

      ' Column 4 is treated as the key. The new key is written only when no row already has it,
      ' and the matching row is found by the old key. Otherwise the grid cell is set back to the
      ' old key.
      If dgvUsuarios.CurrentCell.ColumnIndex = 4 Then
        If ICLSdevuelveDts.DevuelveBand("clave", "tbl00001tk", "WHERE clave='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("clave", ren11).Value)) & "'") = False Then
          IClsManttoTablas.operacion("UPDATE tbl00001tk SET clave='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("clave", ren11).Value)) & "' WHERE clave='" & Funciones_Globales.ValidarSQL(anterior) & "'")
        Else
          MsgBox("La clave que desea cambiar ya se encuentra dada de alta, favor de poner otra clave", MsgBoxStyle.Exclamation)
          dgvUsuarios.Item("clave", ren11).Value = anterior
        End If
      Else
        ' Any other column rewrites the names, access and email of the row whose key equals the
        ' current key cell. acceso1 goes in without quotes because it is a logical literal.
        IClsManttoTablas.operacion("UPDATE tbl00001tk SET Paterno='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("paterno", ren11).Value)) & "',Materno='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("materno", ren11).Value)) & "',Nombre='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("nombre", ren11).Value)) & "',Acceso=" & acceso1 & ",email='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("correo", ren11).Value)) & "' WHERE clave='" & Funciones_Globales.ValidarSQL(CStr(dgvUsuarios.Item("clave", ren11).Value)) & "'")
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub dgvUsuarios_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUsuarios.CellEnter
    If e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = 14 Then
    Else
    End If
  End Sub

  Private Sub dgvUsuarios_Click(sender As Object, e As EventArgs) Handles dgvUsuarios.Click
    Try
      ' Reading the current row throws when no row is current, and the Catch shows the message
      ' before any box is filled.
      Dim obj As Integer = dgvUsuarios.Item("totalOpc", dgvUsuarios.CurrentRow.Index).Value
        op = 1
        ' Solo la clave la puede cambiar el usuario SUPERVISOR
        habilitarControl(True)
        ' Looks up the clicked user's name by Iduser. For SUPERVISOR, the name boxes, the access
        ' checkbox and GroupBox2 are disabled, while the other boxes that habilitarControl enabled
        ' stay open.
        If ICLSdevuelveDts.DevuelveValor("nombre", "tbl00001tk",
                             "WHERE Iduser=" & dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim, "S").Trim = "SUPERVISOR" Then
          txtPaterno.Enabled = False
          txtMaterno.Enabled = False
          txtNombre.Enabled = False
          chkDesac.Enabled = False
          GroupBox2.Enabled = False
          ICLSLlenaControl.Mensaje(LblInfo, picMsg, "Al usuario SUPERVISOR solo puedes modificar la clave", 11)
          picMsg.Focus()
        Else
          txtPaterno.Enabled = True
          txtMaterno.Enabled = True
          txtNombre.Enabled = True
          chkDesac.Enabled = True
          GroupBox2.Enabled = True
        End If

        txtPaterno.Text = dgvUsuarios.Item("Paterno", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtMaterno.Text = dgvUsuarios.Item("Materno", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtNombre.Text = dgvUsuarios.Item("Nombre", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        ' The key box is filled from cClave2. TstEmbarque compares the box with the same cell to
        ' tell whether the key changed.
        txtClave.Text = dgvUsuarios.Item("cClave2", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtCorreo.Text = dgvUsuarios.Item("correo", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtSMTP.Text = dgvUsuarios.Item("SMTP", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtpassword.Text = dgvUsuarios.Item("Clavec", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        txtPuerto.Text = dgvUsuarios.Item("Puerto", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim
        ' SSL is compared as text, so only a cell that reads True checks the box.
        If dgvUsuarios.Item("SSL", dgvUsuarios.CurrentRow.Index).Value = "True" Then
          chkSSL.Checked = 1
        Else
          chkSSL.Checked = 0
        End If

        Dim idUser As String = dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim


        acceso1 = dgvUsuarios.Item("acceso", dgvUsuarios.CurrentRow.Index).Value
      ' chkDesac mirrors the access cell. A value that is neither True nor False leaves the
      ' checkbox as it was.
      If acceso1 = "True" Then
        acceso1 = ".T."
        chkDesac.Checked = True
      Else
        If acceso1 = "False" Then
          acceso1 = ".F."
          chkDesac.Checked = False
        End If
      End If
      Dim idu As Integer = dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click
    Try
      Dim Total As Integer = 0
      LblInfo.Focus()


      ' Total stays 0, so the Total >= 0 test below always passes and Totalopc is written as 0.
      Total = 0

      If op = 0 Then
        ' Agregando
        If txtNombre.Text = "" Then
          MsgBox("El nombre debe de ser obligatorio", , "LORLEREL i Producción")
          Exit Sub
        Else
          ' The insert goes ahead only when no row has both this key and this name.
          If ICLSdevuelveDts.DevuelveBand("clave", "tbl00001tk", "WHERE Clave='" & Funciones_Globales.ValidarSQL(txtClave.Text) & "' and nombre='" & Funciones_Globales.ValidarSQL(txtNombre.Text) & "'") = False Then
            If txtNombre.Text <> "" Then

              If Total >= 0 Then
                Dim valsstr As String = Nothing
                ' A new user is always stored with access on: .T. under AdminPAQ, 1 for any other
                ' system.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                  valsstr = ".T."
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                  valsstr = "1"
                Else
                  valsstr = "1"
                End If

                Dim sseg As String = ValorFoxPro(chkSSL.Checked)

                ' The port goes in unquoted as a number. limpia and the port box's LostFocus
                ' handler put 25 there when it is empty.
                IClsManttoTablas.operacion("INSERT INTO tbl00001tk(Paterno,Materno,Nombre,Clave,Totalopc,Acceso,Seg,Depto_req,email,autoproces,Clavec, Servsmtp, Puerto, Seguridad)values('" & Funciones_Globales.ValidarSQL(txtPaterno.Text) & "','" & Funciones_Globales.ValidarSQL(txtMaterno.Text) & "','" & Funciones_Globales.ValidarSQL(txtNombre.Text) & "','" & Funciones_Globales.ValidarSQL(txtClave.Text) & "'," & Total & "," & valsstr & ",'',0,'" & Funciones_Globales.ValidarSQL(txtCorreo.Text) & "',0,'" & Funciones_Globales.ValidarSQL(txtpassword.Text) & "','" & Funciones_Globales.ValidarSQL(txtSMTP.Text) & "'," & txtPuerto.Text & "," & sseg & ")")
                llenar()
                limpia()
                ' After an insert the boxes lock again, so another add needs the new-record
                ' button.
                habilitarControl(False)
              Else
                ICLSLlenaControl.Mensaje(LblInfo, picMsg, "No ha seleccionado ninguna opción", 109)
                picMsg.Focus()
              End If
            Else
              ICLSLlenaControl.Mensaje(LblInfo, picMsg, "Faltan datos obligatorios", 39)
              picMsg.Focus()
            End If
          Else
            ICLSLlenaControl.Mensaje(LblInfo, picMsg, "La clave de usuario ya existe", 12)
            picMsg.Focus()
          End If
        End If

      ElseIf op = 1 Then
        'editando........
        If chkDesac.Checked Then
          acceso1 = ".T."
          If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            acceso1 = "1"
          End If
        Else
          acceso1 = ".F."
          If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            acceso1 = "0"
          End If
        End If

        ' The duplicate check runs only when the key box differs from the row's cClave2 value and
        ' is not empty. For example, changing A1 to B2 checks for B2, while keeping A1 skips the
        ' check. The = True leaves the comparison's result unchanged.
        If (txtClave.Text <> dgvUsuarios.Item("cClave2", dgvUsuarios.CurrentRow.Index).Value.ToString.Trim = True) AndAlso (txtClave.Text <> "") Then
          If ICLSdevuelveDts.DevuelveBand("clave", "tbl00001tk", "WHERE clave='" & Funciones_Globales.ValidarSQL(txtClave.Text) & "'") = VERDADERO Then
            MsgBox("La clave que desea cambiar ya se encuentra dada de alta, favor de poner otra clave", MsgBoxStyle.Exclamation)
            Exit Sub
          End If
        End If

        Dim sseg As String = ValorFoxPro(chkSSL.Checked)
      ' An empty port is sent as 0, so the unquoted number still forms a valid statement.
      Dim sPuerto As String = txtPuerto.Text
      If sPuerto = "" Then
        sPuerto = "0"

      End If

        ' The update is keyed by Iduser rather than clave, so the key itself can change here.
        ' Totalopc is set to 0 on every save.
        IClsManttoTablas.operacion("UPDATE tbl00001tk SET Paterno='" & Funciones_Globales.ValidarSQL(txtPaterno.Text) & "',Materno='" & Funciones_Globales.ValidarSQL(txtMaterno.Text) & "',Nombre='" & Funciones_Globales.ValidarSQL(txtNombre.Text) & "',Acceso=" & acceso1 & ",email='" & Funciones_Globales.ValidarSQL(txtCorreo.Text) & "',clave='" & Funciones_Globales.ValidarSQL(txtClave.Text) & "',Totalopc=" & Total & ",Clavec='" & Funciones_Globales.ValidarSQL(txtpassword.Text) & "', Servsmtp='" & Funciones_Globales.ValidarSQL(txtSMTP.Text) & "', Puerto=" & sPuerto & ",Seguridad=" & sseg & "  WHERE Iduser=" & dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value)

      ' Mode returns to 0 while the boxes stay enabled, so the next save inserts unless a row is
      ' clicked again.
      op = 0
      llenar()
      limpia()
      habilitarControl(True)
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub limpia()
    ' Puts the boxes back to their add defaults: the email box holds only @ and the port is 25.
    txtClave.Text = ""
    txtMaterno.Text = ""
    txtNombre.Text = ""
    txtPaterno.Text = ""
    txtCorreo.Text = "@"
    txtpassword.Text = ""
    txtPuerto.Text = "25"
    txtSMTP.Text = ""
    chkSSL.Checked = 0
    LblInfo.Focus()
  End Sub

  Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Try
      ' Key filter on the grid's cell editor. Letters pass, upper-cased except in the clave and
      ' correo columns. Every other key, digits included, is swallowed.
      Dim car As Char = e.KeyChar
      If Char.IsLetter(car) Then
        If dgvUsuarios.CurrentCell.ColumnIndex = dgvUsuarios.Columns("clave").Index Or dgvUsuarios.CurrentCell.ColumnIndex = dgvUsuarios.Columns("correo").Index Then
          e.KeyChar = e.KeyChar
        Else
          e.KeyChar = UCase(e.KeyChar)
        End If
        e.Handled = False
      Else
        e.Handled = True
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Each time a cell editor appears, Valid is detached and then attached again, so a reused
  ''' editing control ends up with a single subscription. Removing a handler that is not attached
  ''' does nothing.
  ''' </summary>
  Private Sub dgvUsuarios_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvUsuarios.EditingControlShowing
    ' referenciamos el KeyPress(evento del textbox)
    'cuando se muestra la edición del datagriview
    RemoveHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)
    AddHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf Valid)
  End Sub

  Private Sub txtMaterno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaterno.KeyPress
    letras(e)
  End Sub

  Private Sub letras(e As KeyPressEventArgs)
    ' Enter moves focus to the next control instead of being typed into the box.
    If e.KeyChar = ControlChars.Cr Then
      e.Handled = True
      SendKeys.Send("{TAB}")
    End If
  End Sub

  Private Sub txtPaterno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPaterno.KeyPress
    letras(e)
  End Sub

  Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
    letras(e)
  End Sub

  Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
    Try
      ' The form counts as having nothing selected only when all four boxes are empty. The row
      ' actually deleted is the grid's current row, not whatever the boxes hold.
      If txtPaterno.Text = "" And txtMaterno.Text = "" And txtNombre.Text = "" And txtClave.Text = "" Then
        ICLSLlenaControl.Mensaje(LblInfo, picMsg, "No se ha seleccionado un registro para eliminar", 14)
        picMsg.Focus()
      Else
        If MsgBox("¿Deseas eliminar el registro seleccionado?", vbYesNo + vbDefaultButton2) = vbYes Then
          Dim obj As Integer = dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value
          ' One Iduser per system type cannot be deleted: 1 under AdminPAQ, 3 for any other
          ' system.
          If OdbConnection.sTipoSistema = "AdminPAQ" Then
            If obj = 1 Then
              ICLSLlenaControl.Mensaje(LblInfo, picMsg, "El usuario que selecciono, no se puede eliminar", 30)
              picMsg.Focus()
            Else
              elimina()
            End If
          Else
            If obj = 3 Then
              ICLSLlenaControl.Mensaje(LblInfo, picMsg, "El usuario que seleccionó, no se puede eliminar", 4)
              picMsg.Focus()
            Else
              elimina()
            End If
          End If

        End If
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub elimina()
    ' Deletes by the current row's Iduser. Under AdminPAQ a pack command follows, which compacts
    ' the table.
    IClsManttoTablas.operacion("DELETE FROM tbl00001tk WHERE iduser='" & Trim(dgvUsuarios.Item("ident", dgvUsuarios.CurrentRow.Index).Value) & "'")
    If OdbConnection.sTipoSistema = "AdminPAQ" Then
      IClsManttoTablas.operacion("pack tbl00001tk")
    End If
    ' The boxes are cleared before the refill, so nothing of the deleted row stays on screen.
    limpia()
    llenar()
  End Sub


  Private Sub chkDesac_Click(sender As Object, e As EventArgs) Handles chkDesac.Click

  End Sub

  Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
    ' Clears and unlocks every box and sets op to 0, so the next save inserts.
    limpia()
    op = 0
    habilitarControl(True)
    chkDesac.Enabled = True
    GroupBox1.Enabled = True
    GroupBox2.Enabled = True
    TstEmbarque.Enabled = True
  End Sub


  ''' <summary>
  ''' Switches the edit boxes on or off together. chkDesac and the group boxes are left to the
  ''' callers.
  ''' </summary>
  Private Sub habilitarControl(ByVal tipo As Boolean)
    txtClave.Enabled = tipo
    txtMaterno.Enabled = tipo
    txtNombre.Enabled = tipo
    txtPaterno.Enabled = tipo
    txtCorreo.Enabled = tipo
    txtpassword.Enabled = tipo
    txtSMTP.Enabled = tipo
    chkSSL.Enabled = tipo
    txtPuerto.Enabled = tipo

  End Sub

  Private Sub txtCorreo_TextChanged(sender As Object, e As EventArgs) Handles txtCorreo.TextChanged
    If txtCorreo.Focused Then


      If txtCorreo.Text.IndexOf("@") > 0 Then
        txtSMTP.Text = "smtp." & txtCorreo.Text.Substring((txtCorreo.Text.IndexOf("@") + 1))
      Else
        txtSMTP.Text = ""
      End If

    End If
  End Sub


  Private Sub txtPuerto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPuerto.KeyPress
    ICLSLlenaControl.Enteros(e, txtPuerto, 5)
  End Sub

  Private Sub txtPuerto_LostFocus(sender As Object, e As EventArgs) Handles txtPuerto.LostFocus
    ' Puts the default port 25 back when the box is left empty.
    If txtPuerto.Text = "" Then
      txtPuerto.Text = "25"
    End If
  End Sub

  Private Sub picMsg_LostFocus(sender As Object, e As EventArgs) Handles picMsg.LostFocus
    ' Callers move focus to picMsg to show a message. When it loses focus, Mensaje is called with
    ' empty text.
    ICLSLlenaControl.Mensaje(LblInfo, picMsg, "", 2)
  End Sub

  Private Sub btnConcep_MouseDown(sender As Object, e As MouseEventArgs) Handles btnConcep.MouseDown
    ' While the button is held, txtClave2 shows a copy of the key. Releasing the button hides it
    ' again.
    txtClave2.Visible = True
    txtClave2.Text = txtClave.Text

  End Sub

  Private Sub btnConcep_MouseUp(sender As Object, e As MouseEventArgs) Handles btnConcep.MouseUp
    txtClave2.Visible = False
  End Sub


  Private Sub dgvUsuarios_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUsuarios.CellContentClick

  End Sub

End Class
