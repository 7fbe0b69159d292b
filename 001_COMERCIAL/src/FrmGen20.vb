' Maintains the tblactividades table through a Windows form: the grid lists the activities, and
' the text boxes, radio buttons and process combo edit one record at a time. Selecting a grid row,
' the F3 search, or leaving the code box with a known code loads a record, puts its idactivid in
' sIdAct and switches sOperacion to "Modifica"; the New button and an unknown code switch it back
' to "Nuevo". Save then runs an INSERT or an UPDATE according to sOperacion, and Delete removes
' the row whose id is in sIdAct. The grid can be exported to Excel, and an Excel sheet can be
' imported, inserting or updating activities by code. After each write llenaGrid reloads the grid
' from the database.
Imports Microsoft.Office.Interop

Public Class FrmGen20
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' Holds "Nuevo" or "Modifica"; tsbGuardar_Click inserts for "Nuevo" and updates for anything
    ''' else, so every path that loads an existing record has to set "Modifica".
    ''' </summary>
    Dim sOperacion As String
    ''' <summary>
    ''' The idactivid of the loaded record, kept as text and concatenated into the WHERE clauses of
    ''' the update and delete. The New button leaves it as it was; only a search, a code lookup, a
    ''' grid selection or an insert refreshes it.
    ''' </summary>
    Dim sIdAct As String
    ''' <summary>
    ''' Set by validaExistenciaExcel when the code is found in tblActividades, and read right after
    ''' by the import loop to choose UPDATE over INSERT.
    ''' </summary>
    Dim validaExistencia As Boolean


    Private Sub FrmGen20_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Actividades")
            Me.BackColor = SystemColors.Control
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", vbMaximizedFocus)
            ' Starts in insert mode; the grid fill below can fire SelectionChanged and switch to
            ' "Modifica" once a row with data is selected.
            sOperacion = "Nuevo"
            llenaGrid()
            ' The save reads cmbProceso.SelectedValue as the process id for productive activities.
            cmbProceso.DataSource = iCLSdevuelveDts.DevuelveDTS("id_pross,nombre", "procesos", "", 0).Tables(0)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns to insert mode; sIdAct and the combo keep their previous values.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        txtCodActiv.Text = ""
        txtNomActiv.Text = ""
        txtCosto.Text = ""
        txtMinutos.Text = ""
        rbProductivo.Checked = True
        sOperacion = "Nuevo"
        txtCodActiv.Focus()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            ' A string compared with > "" is true for any non-empty text, so only a code is
            ' required; the row deleted is the one whose idactivid is in sIdAct, not a row matched
            ' by the typed code.
            If txtCodActiv.Text > "" Then
                iClsManttoTablas.operacion("Delete from tblactividades where idactivid=" & sIdAct)
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El registro solicitado se eliminó de forma correcta", 1)
                PicMsg.Focus()
                sOperacion = "Nuevo"
                txtCodActiv.Text = ""
                txtNomActiv.Text = ""
                txtCosto.Text = ""
                txtMinutos.Text = ""
                llenaGrid()
            Else
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No existen datos para borrar", vbExclamation)
                PicMsg.Focus()
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            ' All four boxes must be filled, even for improductive activities, whose minutes are
            ' then stored as 0.
            If txtCodActiv.Text > "" And txtNomActiv.Text > "" And txtCosto.Text > "" And txtMinutos.Text > "" Then
                Dim tipoA As Integer
                Dim mins As Double
                Dim idProce As Integer

                ' Type codes are productive 1, improductive 4 and extraordinary 5, the same values
                ' llenaGrid shows as "P", "I" and "E". Only productive activities keep the
                ' selected process; the others store process 0.
                If rbProductivo.Checked Then
                    tipoA = 1
                    ' The text is converted to Double implicitly; a non-numeric entry throws and
                    ' is shown by the Catch.
                    mins = txtMinutos.Text
                    idProce = cmbProceso.SelectedValue
                ElseIf rbImproductivo.Checked Then
                    tipoA = 4
                    mins = 0
                    idProce = 0
                ElseIf rbExtraordinario.Checked Then
                    tipoA = 5
                    mins = txtMinutos.Text
                    idProce = 0
                End If

                If sOperacion = "Nuevo" Then
                    iClsManttoTablas.operacion("INSERT INTO tblactividades(codactiv,nomactiv,costactiv,minactiv,tipo_act,idproce)values('" & SqlTexto(txtCodActiv.Text.Trim) & "','" & SqlTexto(txtNomActiv.Text.Trim) & "'," & CDbl(txtCosto.Text) & "," & mins & ", " & tipoA & "," & idProce & ")")
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Transacción exitosa!!!", vbOKOnly)
                    PicMsg.Focus()
                    ' Reads back the new idactivid by code, which relies on the code naming one
                    ' row; with sIdAct set and mode "Modifica", saving the same form again updates
                    ' instead of inserting a second row.
                    sIdAct = iCLSdevuelveDts.DevuelveValor("idactivid", "tblactividades", "where codactiv='" & SqlTexto(txtCodActiv.Text) & "'", "S").Trim
                    sOperacion = "Modifica"
                Else
                    ' The update is keyed by sIdAct, so the code itself can be changed here.
                    iClsManttoTablas.operacion("UPDATE tblactividades SET codactiv='" & SqlTexto(txtCodActiv.Text.Trim) & "',nomactiv='" & SqlTexto(txtNomActiv.Text.Trim) & "',costactiv=" & CDbl(txtCosto.Text) & ",minactiv=" & mins & ", tipo_act = " & tipoA & ",idproce=" & idProce & " WHERE idactivid=" & sIdAct)
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El registro fue actualizado!!!", vbYes)
                    PicMsg.Focus()
                End If
                llenaGrid()
            Else
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Datos insuficientes para realizar la operación", vbCritical)
                PicMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the rows currently in DgvActividades; the "please wait" message stays until
    ''' ExportarGridAExcel returns.
    ''' </summary>
    Private Sub tsbExports_Click(sender As Object, e As EventArgs) Handles tsbExports.Click
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Exportando... Por favor espere.", vbSystemModal)
        Dim hilo = New ClsAutomatizacionOffice
        hilo.ExportarGridAExcel(DgvActividades, "LISTADO DE ACTIVIDADES", "", "Para la importación utiliza este formato...", "")
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Exportación finalizada", 1)
    End Sub

    Private Sub FrmGen20_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes when the handle goes away unless disposal is already underway, so Dispose does
        ' not re-enter itself.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        buscarActividad(txtCodActiv)
    End Sub
    ''' <summary>
    ''' The search settings are placed on OdbConnection before BuscaF3 runs, and the chosen code,
    ''' name and id are read back from FrmGen002_Busquedas afterwards.
    ''' </summary>
    Private Sub buscarActividad(ByVal txtCodigo As TextBox)
        OdbConnection.GCampo1 = "codactiv"
        OdbConnection.GCampo2 = "nomactiv"
        OdbConnection.GCampo3 = "idactivid"
        OdbConnection.Gtabla = "tblactividades"
        OdbConnection.GCondicion = "WHERE "

        iclsConfiguraControl.BuscaF3(txtCodigo, 0, 0, Nothing)

        ' An empty GCodigo means nothing was picked, and the form stays as it was.
        If FrmGen002_Busquedas.GCodigo > "" Then
            txtCodActiv.Text = FrmGen002_Busquedas.GCodigo.Trim
            txtNomActiv.Text = FrmGen002_Busquedas.GDescripcion.Trim
            sIdAct = FrmGen002_Busquedas.Gidentificador.Trim
            ' Cost, minutes and type each take a separate query by sIdAct.
            txtCosto.Text = iCLSdevuelveDts.DevuelveValor("costactiv", "tblactividades", "WHERE idactivid=" & sIdAct & "", "S")
            txtMinutos.Text = iCLSdevuelveDts.DevuelveValor("minactiv", "tblactividades", "WHERE idactivid=" & sIdAct & "", "S")
            Dim tipo_act As String = iCLSdevuelveDts.DevuelveValor("tipo_act", "tblactividades", "WHERE idactivid=" & sIdAct & "", "S")
            ' tipo_act is text compared with a number, so VB converts it; any value other than 1
            ' or 5 shows as improductive.
            If tipo_act = 1 Then
                rbProductivo.Checked = True
            ElseIf tipo_act = 5 Then
                rbExtraordinario.Checked = True
            Else
                rbImproductivo.Checked = True
            End If
            sOperacion = "Modifica"
        End If
    End Sub
    Private Sub txtCodActiv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodActiv.KeyPress
        ' Enter moves on like Tab; leaving the code box then runs txtCodActiv_LostFocus, which
        ' looks the code up.
        If e.KeyChar = Chr(Keys.Enter) = True Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodActiv_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodActiv.KeyUp
        If e.KeyCode = Keys.F3 Then
            buscarActividad(txtCodActiv)
        End If
    End Sub

    ''' <summary>
    ''' The text "NULL" from DevuelveValor is treated as not found, giving an empty name and insert
    ''' mode. A found code fetches its id and switches to update mode, but cost, minutes and type
    ''' keep whatever they showed before.
    ''' </summary>
    Private Sub txtCodActiv_LostFocus(sender As Object, e As EventArgs) Handles txtCodActiv.LostFocus
        If txtCodActiv.Text > "" Then
            txtNomActiv.Text = iCLSdevuelveDts.DevuelveValor("nomactiv", "tblactividades", "WHERE codactiv='" & SqlTexto(txtCodActiv.Text) & "'", "S")
            If txtNomActiv.Text = "NULL" Then
                txtNomActiv.Text = ""
                sOperacion = "Nuevo"
            Else
                sIdAct = iCLSdevuelveDts.DevuelveValor("idactivid", "tblactividades", "WHERE codactiv='" & SqlTexto(txtCodActiv.Text) & "'", "S")
                sOperacion = "Modifica"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the info label once the message picture loses focus, which is why each message above
    ''' is followed by PicMsg.Focus.
    ''' </summary>
    Private Sub PicMsg_LostFocus(sender As Object, e As EventArgs) Handles PicMsg.LostFocus
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 16)
    End Sub

    Private Sub txtCosto_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCosto.TextChanged

    End Sub

    Private Sub txtCosto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCosto.KeyPress
        ' Uses the same decimals setting that llenaGrid passes to FormatNumber.
        iCLSLlenaControl.numeros(e, txtCosto, 13, OdbConnection.iDecimalesUnidades)
    End Sub

    Private Sub txtMinutos_TextChanged(sender As Object, e As EventArgs) Handles txtMinutos.TextChanged

    End Sub

    Private Sub txtMinutos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinutos.KeyPress
        iCLSLlenaControl.numeros(e, txtMinutos, 46, OdbConnection.iDecimalesUnidades)
    End Sub

    ''' <summary>
    ''' Copies the current row into the editor and into sIdAct, so clicking a row is how a record is
    ''' chosen for update or delete.
    ''' </summary>
    Private Sub DgvActividades_SelectionChanged(sender As Object, e As EventArgs) Handles DgvActividades.SelectionChanged
        Try
            ' Mientras llenaGrid agrega renglones la selección cambia antes de que el renglón tenga datos.
            If DgvActividades.RowCount > 0 AndAlso DgvActividades.CurrentRow IsNot Nothing AndAlso DgvActividades.CurrentRow.Cells("cCodigoAc").Value IsNot Nothing Then
                txtCodActiv.Text = DgvActividades.Item("cCodigoAc", DgvActividades.CurrentRow.Index).Value.ToString().Trim()
                txtNomActiv.Text = DgvActividades.Item("cNombreAc", DgvActividades.CurrentRow.Index).Value.ToString().Trim()
                ' A DBNull cell leaves the box empty, and the save will then refuse the record as
                ' incomplete until it is filled.
                If IsDBNull(DgvActividades.Item("cCostoAc", DgvActividades.CurrentRow.Index).Value) = False Then
                    txtCosto.Text = DgvActividades.Item("cCostoAc", DgvActividades.CurrentRow.Index).Value
                Else
                    txtCosto.Text = ""
                End If
                If IsDBNull(DgvActividades.Item("cMinutosAc", DgvActividades.CurrentRow.Index).Value) = False Then
                    txtMinutos.Text = DgvActividades.Item("cMinutosAc", DgvActividades.CurrentRow.Index).Value
                Else
                    txtMinutos.Text = ""
                End If

                If DgvActividades.Item("tipo_act", DgvActividades.CurrentRow.Index).Value = 1 Then
                    rbProductivo.Checked = True
                ElseIf DgvActividades.Item("tipo_act", DgvActividades.CurrentRow.Index).Value = 5 Then
                    rbExtraordinario.Checked = True
                Else
                    rbImproductivo.Checked = True
                End If

                sIdAct = DgvActividades.Item("cIdentAct", DgvActividades.CurrentRow.Index).Value
                If IsDBNull(DgvActividades.Item("cIdProAc", DgvActividades.CurrentRow.Index).Value) = False Then
                    ' Only set when the row has a process id; otherwise the combo keeps its last
                    ' selection.
                    cmbProceso.SelectedValue = DgvActividades.Item("cIdProAc", DgvActividades.CurrentRow.Index).Value
                End If
                sOperacion = "Modifica"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid ordered by idactivid, reading columns by position: 0 id, 1 code, 2 name, 3
    ''' cost, 4 minutes, 5 type, 6 process id. The AdminPAQ query lists these columns explicitly and
    ''' turns null cost and minutes into 0; the other branch selects * and so depends on the table's
    ''' own column order matching.
    ''' </summary>
    Private Sub llenaGrid()
        Dim dtActividades As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtActividades = iCLSdevuelveDts.DevuelveDTS("idactivid,codactiv,nomactiv,IIF(ISNULL(costactiv),0,costactiv) costactiv,IIF(ISNULL(minactiv),0,minactiv) minactiv,tipo_act,idproce", "tblactividades", "order by idactivid", 0).Tables(0)
        Else
            dtActividades = iCLSdevuelveDts.DevuelveDTS("*", "tblactividades", "order by idactivid", 0).Tables(0)
        End If
        DgvActividades.Rows.Clear()
        DgvActividades.Refresh()
        For i As Integer = 0 To dtActividades.Rows.Count - 1 Step 1
            Dim nomProceso As String = Nothing
            ' A process id of DBNull or 0 shows no process name; any other id costs one extra
            ' query for its name.
            If dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6) Is DBNull.Value Then
                nomProceso = ""
            Else
                If dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6) = 0 Then
                    nomProceso = ""
                Else
                    nomProceso = iCLSdevuelveDts.DevuelveValor("nombre", "procesos", "where id_pross=" & dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6).ToString().Trim(), "S").Trim()
                End If
            End If

            ' Grid columns receive code, name, cost, minutes, id, type, letter, process name and
            ' process id in that order. Only types 1, 4 and 5 are added; rows with other types are
            ' not shown.
            If dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5) = 1 Then
                ' FormatNumber uses iDecimalesUnidades decimals, and its TriState flags (leading
                ' digit, parentheses for negatives, grouping) differ by type. With 2 decimals, 0.5
                ' shows as "0.50" when the leading digit is on and ".50" when it is off.
                DgvActividades.Rows.Add(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(1), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(2), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(3), OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.UseDefault), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(4), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(0), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5), "P", nomProceso, dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6))
            ElseIf dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5) = 4 Then
                DgvActividades.Rows.Add(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(1), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(2), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(3), OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(4), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(0), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5), "I", nomProceso, dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6))
            ElseIf dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5) = 5 Then
                DgvActividades.Rows.Add(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(1), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(2), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(3), OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.UseDefault), FormatNumber(dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(4), OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.UseDefault), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(0), dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(5), "E", nomProceso, dtActividades.AsEnumerable.ElementAtOrDefault(i).Item(6))
            End If
        Next
    End Sub

    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        Try
            Dim openFile As New System.Windows.Forms.OpenFileDialog()
            Dim getFile As String = ""
            With openFile
                .Filter = "Excel Files |*.xlsx"
                .Title = "Open File"
                .ShowDialog()
            End With
            ' If the dialog is cancelled FileName stays empty, and only the grid reload below
            ' runs.
            If openFile.FileName.ToString > "" Then
                Dim archivo As String = openFile.FileName.ToString()
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Obteniendo datos", 6)
                Dim xlApp As New Excel.Application
                Dim xlWorkDoc As Excel.Workbook = xlApp.Workbooks.Open(archivo)
                ' Only the first worksheet is read.
                Dim xWm As Excel.Worksheet = DirectCast(xlWorkDoc.Worksheets(1), Excel.Worksheet)

                ' Records start at row 27, column A, on every other row; the loop ends at the
                ' first empty A cell or at a cell reading "ELABORÓ". Records at rows 27, 29 and 31
                ' with A33 empty make three records.
                Dim fila As Integer = 27
                Dim columna As Integer = 1
                Dim idProce As String
                While IsNothing(xWm.Cells(fila, columna).value) = False
                    If xWm.Cells(fila, columna).value.ToString <> "ELABORÓ" Then
                        Console.WriteLine("VALOR: " & xWm.Cells(fila, columna).Value.ToString())
                        ' Code not yet in the grid: columns A to G go into Cabadena(0..6), where A
                        ' is the code, B the name, C cost, D minutes, E the type letter and F the
                        ' process name.
                        If validaExistenciaExcel(Trim(xWm.Cells(fila, columna).value.ToString())) = True Then
                            Dim Cabadena(6) As String
                            columna = 1
                            While columna <= 7
                                If IsNothing(xWm.Cells(fila, columna).value) = False Then
                                    Cabadena(columna - 1) = xWm.Cells(fila, columna).value.ToString().TrimEnd
                                    Console.WriteLine("CADENA-1-: " & xWm.Cells(fila, columna).value.ToString())
                                End If
                                columna = columna + 1
                            End While
                            Dim tipoA As Integer

                            ' The letter maps to type 1, 4 or 5 in either case; a productive row
                            ' needs a name in column F matching procesos.nombre, otherwise idProce
                            ' is "NULL" and the row is skipped.
                            If Cabadena(4) = "P" Or Cabadena(4) = "p" Then
                                tipoA = 1
                                idProce = iCLSdevuelveDts.DevuelveValor("id_pross", "procesos", "where nombre = '" & SqlTexto(Cabadena(5)) & "'", "S")
                            ElseIf Cabadena(4) = "I" Or Cabadena(4) = "i" Then
                                tipoA = 4
                                idProce = "0"
                            ElseIf Cabadena(4) = "E" Or Cabadena(4) = "e" Then
                                tipoA = 5
                                idProce = "0"
                            End If
                            Dim actividad As String = Trim(Cabadena(0))
                            If idProce <> "NULL" Then

                                ' validaExistencia was set just now by validaExistenciaExcel from
                                ' a database lookup of this code.
                                If validaExistencia Then
                                    iClsManttoTablas.operacion("UPDATE tblactividades SET codactiv='" & SqlTexto(Cabadena(0)) & "',nomactiv='" & SqlTexto(Cabadena(1)) & "',costactiv=" & CDbl(Cabadena(2)) & ",minactiv=" & CDbl(Cabadena(3)) & ",tipo_act=" & tipoA & ",idproce='" & SqlTexto(idProce) & "' WHERE codactiv='" & SqlTexto(Cabadena(0)) & "'")
                                    Console.WriteLine("Existe")
                                Else
                                    ' Adding the row to the grid means a repeat of the same code
                                    ' later in the sheet is found in the grid and takes the update
                                    ' branch below.
                                    Me.DgvActividades.Rows.Add(Cabadena(0), Cabadena(1), Cabadena(2), Cabadena(3))
                                    iClsManttoTablas.operacion("insert into tblactividades(codactiv,nomactiv,costactiv,minactiv,tipo_act,idproce) values(  '" & SqlTexto(Cabadena(0)) & "','" & SqlTexto(Cabadena(1)) & "'," & CDbl(Cabadena(2)) & "," & CDbl(Cabadena(3)) & "," & tipoA & ",'" & SqlTexto(idProce) & "')")
                                    Console.WriteLine("NO Existe")
                                End If
                            End If
                        Else
                            ' Code already in the grid: columns A to F are read; an empty cell
                            ' becomes "" and resets idProce to "0", and the process is then looked
                            ' up by name again.
                            Dim Cabadena(6) As String
                            columna = 1
                            While columna <= 6
                                If IsNothing(xWm.Cells(fila, columna).value) = False Then
                                    Cabadena(columna - 1) = xWm.Cells(fila, columna).value.ToString().TrimEnd
                                    Console.WriteLine("CADENA-2-: " & xWm.Cells(fila, columna).value.ToString())
                                Else
                                    Cabadena(columna - 1) = ""
                                    idProce = "0"
                                End If
                                columna = columna + 1
                            End While
                            idProce = iCLSdevuelveDts.DevuelveValor("id_pross", "procesos", "where nombre = '" & SqlTexto(Cabadena(5)) & "'", "S")
                            ' Improductive and extraordinary rows pass even without a process
                            ' match; their idProce is forced to "0" below.
                            If idProce <> "NULL" Or UCase(Cabadena(4)) = "I" Or UCase(Cabadena(4)) = "E" Then
                                Dim tipoA As Integer

                                If Cabadena(4) = "P" Or Cabadena(4) = "p" Then
                                    tipoA = 1
                                    idProce = iCLSdevuelveDts.DevuelveValor("id_pross", "procesos", "where nombre = '" & SqlTexto(Cabadena(5)) & "'", "S")
                                ElseIf Cabadena(4) = "I" Or Cabadena(4) = "i" Then
                                    tipoA = 4
                                    idProce = "0"
                                ElseIf Cabadena(4) = "E" Or Cabadena(4) = "e" Then
                                    tipoA = 5
                                    idProce = "0"
                                End If
                                Dim actividad As String = Trim(Cabadena(0))
                                ' Rows in this branch are updated by code rather than by
                                ' idactivid.
                                iClsManttoTablas.operacion("UPDATE tblactividades SET codactiv='" & SqlTexto(Cabadena(0)) & "',nomactiv='" & SqlTexto(Cabadena(1)) & "',costactiv=" & CDbl(Cabadena(2)) & ",minactiv=" & CDbl(Cabadena(3)) & ",tipo_act=" & tipoA & ",idproce='" & SqlTexto(idProce) & "' WHERE codactiv='" & SqlTexto(Cabadena(0)) & "'")

                            End If
                        End If
                        ' Steps over the row between records.
                        fila = fila + 2
                        columna = 1
                    Else
                        Exit While
                    End If
                End While
                DgvActividades.Update()
                DgvActividades.Refresh()
                xlApp.Visible = True
                ' Excel is quit, a collection runs, and each COM object is released with
                ' FinalReleaseComObject so the Excel process can end.
                xlApp.Quit()
                GC.Collect()
                GC.WaitForPendingFinalizers()
                If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(xlApp)
                If System.Runtime.InteropServices.Marshal.IsComObject(xlWorkDoc) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(xlWorkDoc)
                If System.Runtime.InteropServices.Marshal.IsComObject(xWm) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(xWm)
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Datos cargados y guardados", 1)
            End If
            PicMsg.Focus()
            ' Replaces the rows added to the grid during the import with the database contents.
            llenaGrid()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the code is already in the grid and True otherwise. Each non-matching
    ''' grid row scanned repeats the same database lookup of the code and sets validaExistencia to
    ''' True if it returns something other than "" or "NULL". With an empty grid the loop never
    ''' runs, so the result is True and validaExistencia stays False.
    ''' </summary>
    Private Function validaExistenciaExcel(actividad As String) As Boolean
        ' vbFalse is 0 and vbTrue is -1, so i starts at 0 and the Boolean results become False and
        ' True.
        Dim i As Integer = vbFalse
        Dim total As Integer = DgvActividades.Rows.Count() - 1
        i = vbFalse
        ' True (not in the grid): the caller inserts it, or updates it when validaExistencia finds
        ' it in tblActividades; False (in the grid): the caller only updates it.
        validaExistenciaExcel = vbTrue
        validaExistencia = vbFalse
        While i <= total

            ' Column 0 is the code column, filled by llenaGrid and by the import.
            If actividad = DgvActividades(0, i).Value.ToString.Trim Then
                validaExistenciaExcel = vbFalse
                Exit Function
            End If
            i = i + 1
            validaExistenciaExcel = vbTrue
            ' Runs once per scanned row, so one new code against a 50-row grid issues 50 identical
            ' queries.
            Dim busqueda = iCLSdevuelveDts.DevuelveValor("*", "tblActividades", "where codactiv='" & SqlTexto(actividad) & "'", "S")
            If busqueda <> "" And busqueda <> "NULL" Then
                validaExistencia = vbTrue
            End If
        End While
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example it's
    ''' becomes it''s; Nothing is returned unchanged.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    Private Sub tsbSalir_Click_1(sender As Object, e As EventArgs)
        MyBase.Dispose()
        Me.Close()
    End Sub

    Private Sub grbEncabezado_Enter(sender As Object, e As EventArgs) Handles grbEncabezado.Enter

    End Sub

    ''' <summary>
    ''' The process combo is shown only for productive activities, the only type whose process the
    ''' save stores.
    ''' </summary>
    Private Sub rbProductivo_CheckedChanged(sender As Object, e As EventArgs) Handles rbProductivo.CheckedChanged
        If rbProductivo.Checked Then
            cmbProceso.Visible = True
        Else
            cmbProceso.Visible = False
        End If
    End Sub

    Private Sub tsbSalir_Click_2(sender As Object, e As EventArgs) Handles tsbSalir.Click
        MyBase.Dispose()
        Me.Close()
    End Sub
End Class
