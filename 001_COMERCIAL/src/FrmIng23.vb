''' <summary>
''' Edits a named collection of formulas: a grid of named variables with numeric values (dgvValores)
''' and a grid of formula texts (DgvFormulas) that refer to variables as [name]. A collection can be
''' loaded by typing its name or by picking it from a search list. Either way desplegar fills both
''' grids, records the loaded formula texts in aFormulaAnt and switches sOperacion from "Nuevo" to
''' "Actualiza"; nuevo switches it back. Saving inserts or updates the name, variable and formula
''' rows, using hidden id columns where "0" marks a row not yet stored, and a changed stored formula
''' is also rewritten in estruc_producto rows whose FORMULA begins with that formula's id and a
''' colon. Toolbar buttons and drag-and-drop append tokens to the current formula, and Button1 puts
''' the variable values into it and evaluates it with a VBScript ScriptControl, treating Round
''' specially.
''' </summary>
Public Class FrmIng23
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iClsManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' "Nuevo" until desplegar loads a collection, then "Actualiza"; tsbGuardar_Click reads it to
    ''' decide whether the name has to be looked up at all.
    ''' </summary>
    Dim sOperacion As String
    ''' <summary>
    ''' Variable name as it was when an edit of dgvValores began; paired with sValorNue to rename
    ''' [name] references inside formulas.
    ''' </summary>
    Dim sValorAnt As String
    Dim sValorNue As String
    ''' <summary>
    ''' Formula texts as loaded, indexed by DgvFormulas row; tsbGuardar_Click compares row i with
    ''' entry i, so entries must stay aligned with grid rows, which is why the row delete handler
    ''' also removes the matching entry.
    ''' </summary>
    Dim aFormulaAnt As String()
    ''' <summary>
    ''' Scratch table shared by desplegar and bttnCodigo_Click; tsbEliminar_Click declares its own
    ''' local with the same name.
    ''' </summary>
    Dim dtFormula As DataTable

    Private Sub FrmIng23_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim toolTip1 As New ToolTip()
            With toolTip1
                .IsBalloon = True
                .ToolTipIcon = ToolTipIcon.Info
                .ToolTipTitle = "LORLEREL i® Producción"
                .AutomaticDelay = 20000
                ' Setting AutomaticDelay also resets the other delays from it, so InitialDelay has
                ' to be assigned afterwards to keep its own 3000 ms value.
                .InitialDelay = 3000
                'establece el texto de descripción para un control determinado  
                .SetToolTip(btnSum, "Realiza la operación de Suma entre dos valore A+B=C")
                .SetToolTip(btnRes, "Realiza la operación de Resta entre dos valore A-B=C")
                .SetToolTip(btnMulti, "Realiza la operación de Multiplicación entre dos valore A*B=C")
                .SetToolTip(btnDiv, "Realiza la operación de División entre dos valore A/B=C")
                .SetToolTip(btnMod, "Devuelve el resto de una división A Mod B")
                .SetToolTip(btnExp, "Realiza el exponencial entre dos números A^B=C")
                .SetToolTip(btnParenIzq, "Abre parentesis según la presedencia de la operación")
                .SetToolTip(btnParenDer, "Cierra parentesis según la presedencia de la operación")
                .SetToolTip(btnComa, "Simbolo que te permite dividir los parametros de una función")
                .SetToolTip(btnRound1, "Redondea x con y lugares decimales")
                .SetToolTip(btnAbs, "Devuelve el valor absoluto de x")
                .SetToolTip(btnRaiz, "Devuelve la raíz cuadrada de x")
            End With
            IClsConfiguraControl.InicializaForm(Me, "Catálogo de Fórmulas")
            Me.BackColor = System.Drawing.SystemColors.Control
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", cNumInicio)

            ' The form starts with one blank variable row (name, value "1", id "0") and one blank
            ' formula row (text, id "0"); an id of "0" tells the save routine that the row must be
            ' inserted.
            sOperacion = "Nuevo"
            dgvValores.Rows.Add("", "1", "0")

            ' Lets a variable dragged from dgvValores be dropped onto a formula cell, see
            ' DgvFormulas_DragDrop.
            DgvFormulas.AllowDrop = True
            DgvFormulas.Rows.Add("", "0")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub picMensajes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMensajes.LostFocus
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", eOpcGral1)
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Try

            Dim idNombreFormula As Integer

            ' A name is required, because every stored variable and formula hangs off the id of
            ' that name.
            If TxtCodigo.Text <> "" Then
                '...................................................................................
                '................................GUARDAR...........................................
                '...................................................................................
                'Buscamos el id del nombre de la formula
                Dim sIdNombre As String = If(sOperacion = "Nuevo", "NULL", iCLSdevuelveDts.DevuelveValor("idnomform", "tblnombreformula", "where nombre='" & ValidarSQL(TxtCodigo.Text) & "'", "S"))
                Dim bNuevoNombre As Boolean = (sIdNombre = "NULL")
                If bNuevoNombre Then
                    iClsManttoTablas.operacion("INSERT INTO tblnombreformula(nombre)values('" & ValidarSQL(TxtCodigo.Text) & "')")
                    ' The insert does not return the generated key, so the id is read back by name
                    ' straight after inserting.
                    sIdNombre = iCLSdevuelveDts.DevuelveValor("idnomform", _
                                                           "tblnombreformula", _
                                                           "where nombre='" & ValidarSQL(TxtCodigo.Text) & "'", _
                                                           "I")
                End If
                ' The id text converts implicitly to Integer here; a non-numeric result raises an
                ' exception that ends up in the Catch below.
                idNombreFormula = sIdNombre

                'Guardamos los valores de las variables
                For i As Integer = 0 To dgvValores.RowCount - 1
                    ' Rows with a blank or Nothing name are skipped (Nothing compares equal to ""
                    ' in VB), so the starter row and the grid's new row are not saved.
                    If dgvValores.Item(0, i).Value <> "" Then
                        ' A new name forces an insert even for rows that still carry ids of
                        ' another collection; e.g. loading "A", changing the name to "B" and
                        ' saving copies every row under B's id and leaves A's rows as they were.
                        If bNuevoNombre OrElse dgvValores.Item(2, i).Value = "0" Then
                            ' The value goes through CDbl and is written with the invariant
                            ' culture, so 2.5 reaches the SQL text as 2.5 even when the current
                            ' culture uses a comma as decimal separator.
                            iClsManttoTablas.operacion("INSERT INTO tblValorFormula(idnomform,nombre,valor)values('" & idNombreFormula & "','" & ValidarSQL(dgvValores.Item(0, i).Value) & "'," & CDbl(dgvValores.Item(1, i).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                        Else
                            ' Stored rows are updated by the idvalor kept in hidden column 2.
                            iClsManttoTablas.operacion("update tblValorFormula set nombre='" & ValidarSQL(dgvValores.Item(0, i).Value) & "',valor=" & CDbl(dgvValores.Item(1, i).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where idvalor=" & dgvValores.Item(2, i).Value)
                        End If

                    End If
                Next

                'Guardamos las fórmulas
                For i As Integer = 0 To DgvFormulas.RowCount - 1
                    If DgvFormulas.Item(0, i).Value <> "" Then
                        ' Same rule as for variables, with the formula id kept in hidden column 1.
                        If bNuevoNombre OrElse DgvFormulas.Item(1, i).Value = "0" Then
                            iClsManttoTablas.operacion("INSERT INTO tblFormulas(idnomform,formula)values('" & idNombreFormula & "','" & ValidarSQL(DgvFormulas.Item(0, i).Value) & "')")
                        Else
                            ' Only stored rows whose text differs from what desplegar recorded are
                            ' rewritten; unchanged rows are left alone in both tables.
                            If aFormulaAnt(i).CompareTo(DgvFormulas.Item(0, i).Value) <> 0 Then
                                ' Despite its name this holds the formula id from column 1, which
                                ' is the prefix used in estruc_producto FORMULA values of the form
                                ' "id:text".
                                Dim sFormulaAnt As String = CStr(DgvFormulas.Item(1, i).Value)
                                Dim sFormulaNue As String = CStr(DgvFormulas.Item(0, i).Value)
                                Dim sAguja As String = "=1]"
                                ' Every closing bracket becomes "=1]"; for formula id 7 and text
                                ' "[a]*2" the matching estruc_producto rows get FORMULA
                                ' "7:[a=1]*2".
                                sFormulaNue = sFormulaNue.Replace("]", sAguja)


                                ' The branches differ only in the substring function, SUBSTR or
                                ' SUBSTRING, chosen by sTipoSistema; Length + 1 covers the id plus
                                ' the colon, so for id 7 the first 2 characters are compared with
                                ' "7:".
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iClsManttoTablas.operacion("update estruc_producto set formula='" & sFormulaAnt & ":" & ValidarSQL(sFormulaNue) & "' where SUBSTR(FORMULA,1," & sFormulaAnt.Length + 1 & ")='" & sFormulaAnt & ":'")
                                Else
                                    iClsManttoTablas.operacion("update estruc_producto set formula='" & sFormulaAnt & ":" & ValidarSQL(sFormulaNue) & "' where SUBSTRING(FORMULA,1," & sFormulaAnt.Length + 1 & ")='" & sFormulaAnt & ":'")
                                End If
                                ' tblFormulas keeps the plain text without the "=1" marks.
                                iClsManttoTablas.operacion("update tblFormulas set formula='" & ValidarSQL(DgvFormulas.Item(0, i).Value) & "' where idformula=" & DgvFormulas.Item(1, i).Value)
                            End If
                        End If
                    End If
                Next

                ' Reloading after saving gives new rows their real ids, refreshes aFormulaAnt and
                ' leaves the form in "Actualiza" mode, so a second save updates instead of
                ' inserting again.
                desplegar(iCLSdevuelveDts.DevuelveValor("idnomform", _
                                                           "tblnombreformula", _
                                                           "where nombre='" & ValidarSQL(TxtCodigo.Text) & "'", _
                                                           "S").Trim)

                'Mostrar Mensaje 
                MsgBox("La transacción se realizó de forma correcta")

            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", eOpcGral4)
                picMensajes.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the tables for one name id; the id is placed unquoted in the where
    ''' clause, so it must be numeric text. On an exception the message is shown and sOperacion
    ''' keeps its previous value.
    ''' </summary>
    Private Sub desplegar(ByVal sidNombre As String)

        Try

            dgvValores.Rows.Clear()
            DgvFormulas.Rows.Clear()

            'Desplegamos los valores de las variables
            dtFormula = iCLSdevuelveDts.DevuelveDTS("nombre,valor,idvalor", _
                                                    "tblValorFormula", _
                                                    "where idnomform=" & sidNombre, _
                                                    0).Tables(0)

            DgvFormulas.Rows.Clear()
            For i As Integer = 0 To dtFormula.Rows.Count - 1


                ' Columns are name, value and id; name and value are trimmed text, and the id is
                ' passed as the raw field value.
                dgvValores.Rows.Add( _
                                    dtFormula(i)(0).ToString.Trim, _
                                    dtFormula(i)(1).ToString.Trim, _
                                    dtFormula(i)(2))

            Next


            'Desplegamos las fórmulas
            dtFormula = iCLSdevuelveDts.DevuelveDTS("formula,idformula", _
                                                    "tblFormulas", _
                                                    "where idnomform=" & sidNombre, _
                                                    0).Tables(0)

            DgvFormulas.Rows.Clear()
            ' ReDim to Count - 1 gives exactly one entry per formula row; with no formulas it
            ' becomes an empty array.
            ReDim aFormulaAnt(dtFormula.Rows.Count - 1)
            For i As Integer = 0 To dtFormula.Rows.Count - 1


                DgvFormulas.Rows.Add( _
                                    dtFormula(i)(0).ToString.Trim, _
                                    dtFormula(i)(1))

                ' The trimmed text matches what was put in the cell, so an unedited row compares
                ' equal on save.
                aFormulaAnt(i) = dtFormula(i)(0).ToString.Trim

            Next


            sOperacion = "Actualiza"

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub bttnCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnCodigo.Click
        Try

            ' idnomform is selected twice, as Codigo and as Identificador, so the id can be read
            ' back from the search form's identifier field.
            dtFormula = iCLSdevuelveDts.DevuelveDTS("idnomform as Codigo,nombre as Descripcion,idnomform as Identificador", _
                                                    "tblnombreformula", _
                                                    "", _
                                                    0).Tables(0)

            IClsConfiguraControl.BuscaF3(TxtCodigo, 0, 1, dtFormula)

            Dim sidNombre As String
            ' The selection comes back through shared fields of FrmGen002_Busquedas after BuscaF3
            ' returns; an empty GCodigo is taken as no selection and leaves the grids untouched.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                TxtCodigo.Text = FrmGen002_Busquedas.GDescripcion
                sidNombre = FrmGen002_Busquedas.Gidentificador
                desplegar(sidNombre)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvFormulas_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvFormulas.CellClick
    End Sub

    Private Sub txtFormula_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula.KeyPress
        ' Key handling for the formula text box is handed to ICLSLlenaControl.formulas together
        ' with the event args.
        ICLSLlenaControl.formulas(e, txtFormula)

    End Sub

    Private Sub txtFormula_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormula.HandleDestroyed

    End Sub

    Private Sub TsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbSalir.Click

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub DgvFormulas_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvFormulas.CellEndEdit
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub DgvFormulas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvFormulas.KeyDown
        Try
            ' Delete removes one stored formula only when no estruc_producto FORMULA starts with
            ' its id and a colon; the prefix length comes from CInt(id).ToString, so id 12
            ' compares the first 3 characters with "12:".
            If e.KeyCode = Keys.Delete Then

                If MsgBox("Deseas eliminar la fórmula seleccionado", MsgBoxStyle.YesNo) = vbYes Then
                    If iCLSdevuelveDts.DevuelveValor("FORMULA", _
                                                     "estruc_producto", _
                                                     "where SUBSTRING(FORMULA,1," & CInt(DgvFormulas.Item(1, DgvFormulas.CurrentRow.Index).Value).ToString.Length + 1 & ")='" & DgvFormulas.Item(1, DgvFormulas.CurrentRow.Index).Value & ":'", "S") = "NULL" Then
                        iClsManttoTablas.operacion("delete from tblformulas where idformula=" & DgvFormulas.Item(1, DgvFormulas.CurrentRow.Index).Value)
                        Dim iFila As Integer = DgvFormulas.CurrentRow.Index
                        ' The Nothing check covers a form that never loaded a collection, and the
                        ' length check covers rows added with F4 after loading, which have no
                        ' entry in aFormulaAnt.
                        If aFormulaAnt IsNot Nothing AndAlso iFila < aFormulaAnt.Length Then
                            Dim lFormulas As New System.Collections.Generic.List(Of String)(aFormulaAnt)
                            lFormulas.RemoveAt(iFila)
                            aFormulaAnt = lFormulas.ToArray()
                        End If
                        DgvFormulas.Rows.RemoveAt(iFila)
                    Else
                        MsgBox("Esta fórmula NO SE PUEDE ELIMINAR debido a que esta asignada a una o varias estructura")
                    End If
                End If

            ElseIf e.KeyCode = Keys.F4 Then

                ' F4 appends a blank formula row with id "0", which the save routine inserts.
                DgvFormulas.Rows.Add("", "0")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ' F4 typed in the cell being edited reaches the grid's KeyDown, as Windows hands it on (Mono keeps it in the editing box).
    Private Sub DgvFormulas_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DgvFormulas.EditingControlShowing
        ' The editing control can be reused for later cells, so removing before adding keeps
        ' EditorFormula_KeyDown from being attached more than once.
        RemoveHandler e.Control.KeyDown, AddressOf EditorFormula_KeyDown
        AddHandler e.Control.KeyDown, AddressOf EditorFormula_KeyDown
    End Sub

    Private Sub EditorFormula_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only F4 is forwarded, so Delete inside the editor still deletes text instead of removing
        ' the row.
        If e.KeyCode = Keys.F4 Then DgvFormulas_KeyDown(DgvFormulas, e)
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click

        Try
            ' Only the grid is checked here; the collection itself must also exist under the typed
            ' name, otherwise nothing is deleted and no message is shown.
            If DgvFormulas.RowCount > 0 Then
                If MsgBox("Deseas eliminar todas las fórmulas de la colección", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim idFormulaNombre As String
                    idFormulaNombre = iCLSdevuelveDts.DevuelveValor("idnomform", "tblnombreformula", "where nombre='" & ValidarSQL(TxtCodigo.Text) & "'", "S")
                    If idFormulaNombre <> "NULL" Then
                        'Buscamos las formula de la colección
                        Dim dtFormula As DataTable
                        dtFormula = iCLSdevuelveDts.DevuelveDTS("FR.idformula", _
                                                                 "tblnombreformula NFR inner join tblFormulas FR on NFR.idnomform=fr.idnomform", _
                                                                 "where nombre='" & ValidarSQL(TxtCodigo.Text) & "'", _
                                                                 0).Tables(0)


                        Dim sFormula As String
                        Dim bFormulaEliminar As Boolean = True
                        ' Each formula id of the collection is looked up as an "id:" prefix in
                        ' estruc_producto, and the scan stops at the first hit because a single
                        ' use is enough to refuse.
                        For i As Integer = 0 To dtFormula.Rows.Count - 1

                            ' The idformula field converts implicitly to String, and its text
                            ' length sets the prefix length, as in the save routine.
                            Dim sFormulaFront As String = dtFormula(i)(0)
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                sFormula = iCLSdevuelveDts.DevuelveValor("FORMULA", _
                                                                         "estruc_producto", _
                                                                         "where SUBSTR(FORMULA,1," & sFormulaFront.Length + 1 & ") = '" & sFormulaFront & ":'", "S")
                            Else
                                sFormula = iCLSdevuelveDts.DevuelveValor("FORMULA", _
                                                                         "estruc_producto", _
                                                                         "where SUBSTRING(FORMULA,1," & sFormulaFront.Length + 1 & ") = '" & sFormulaFront & ":'", "S")
                            End If


                            If sFormula <> "NULL" Then
                                bFormulaEliminar = False
                                Exit For
                            End If

                        Next

                        If bFormulaEliminar = True Then
                            ' Child rows (formulas, then values) are deleted before the name row
                            ' they refer to; nuevo then resets the form to an empty "Nuevo" state.
                            iClsManttoTablas.operacion("delete from tblFormulas where idnomform=" & idFormulaNombre)
                            iClsManttoTablas.operacion("delete from tblValorFormula where idnomform=" & idFormulaNombre)
                            iClsManttoTablas.operacion("delete from tblnombreformula where idnomform=" & idFormulaNombre)
                            nuevo()
                        Else
                            MsgBox("Esta fórmula NO SE PUEDE ELIMINAR debido a que esta asignada a una o varias estructura")
                        End If
                    End If
                End If
            Else
                MsgBox("No existen colección de fórmulas para ser eliminadas")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub FrmIng23_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        ' Disposes the form when its window handle goes away without a dispose already in
        ' progress.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub TxtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCodigo.TextChanged

    End Sub

    Private Sub TxtCodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCodigo.LostFocus
        Try
            ' Leaving the name box with a name that already exists loads that collection;
            ' desplegar clears both grids first, so rows not yet saved are replaced.
            If TxtCodigo.Text <> "" Then
                Dim sidNombre As String
                sidNombre = iCLSdevuelveDts.DevuelveValor("idnomform", "tblnombreformula", "WHERE nombre='" & ValidarSQL(TxtCodigo.Text) & "'", "S")
                If sidNombre <> "NULL" Then
                    desplegar(sidNombre)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub TsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbNuevo.Click
        nuevo()
    End Sub

    ''' <summary>
    ''' Back to "Nuevo" with one blank row in each grid; aFormulaAnt is left as it is, and in this
    ''' mode every row is inserted on save, so it is not read.
    ''' </summary>
    Private Sub nuevo()
        TxtCodigo.Clear()
        DgvFormulas.Rows.Clear()
        dgvValores.Rows.Clear()
        dgvValores.Rows.Add("", "1", "0")
        DgvFormulas.Rows.Add("", "0")
        sOperacion = "Nuevo"
    End Sub

    Private Sub dgvValores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvValores.KeyDown
        Try
            ' Delete removes a variable only when no formula text contains it as "[name]"; the
            ' brackets make the match exact, so deleting "a" is not blocked by "[ab]".
            If e.KeyCode = Keys.Delete Then

                If MsgBox("Deseas eliminar el valor de la variable seleccionada", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim sBusca As String = dgvValores.Item(0, dgvValores.CurrentRow.Index).Value
                    Dim sBusca2 As String

                    For i As Integer = 0 To DgvFormulas.RowCount - 1
                        sBusca2 = DgvFormulas.Item(0, i).Value
                        ' Cells of the grid's new row can hold Nothing, and calling Contains on
                        ' Nothing would throw.
                        If sBusca2 IsNot Nothing AndAlso sBusca2.Contains("[" & sBusca & "]") Then
                            MsgBox("No se puede eliminar las variable seleccionada, ya que está asignada a una fórmula")
                            Exit Sub
                        End If
                    Next

                    iClsManttoTablas.operacion("delete from tblValorFormula where idvalor=" & dgvValores.Item(2, dgvValores.CurrentRow.Index).Value)
                    dgvValores.Rows.RemoveAt(dgvValores.CurrentRow.Index)
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 appends a blank variable row with value "1" and id "0".
                dgvValores.Rows.Add("", "1", "0")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvValores_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvValores.DragDrop

    End Sub

    Private Sub dgvValores_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvValores.MouseDown
        Try
            If dgvValores.Item(dgvValores.CurrentCell.ColumnIndex, dgvValores.CurrentRow.Index).Value IsNot Nothing Then
                Dim beginIndex As Integer
                ' The drag payload is the Int32 index of the row under the mouse;
                ' DgvFormulas_DragDrop reads it back by asking for that type.
                beginIndex = dgvValores.HitTest(e.X, e.Y).RowIndex
                dgvValores.DoDragDrop(beginIndex, DragDropEffects.All)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub DgvFormulas_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DgvFormulas.DragOver
        ' Accepting every effect lets a drop land anywhere on the formula grid; the drop handler
        ' decides what to do with it.
        e.Effect = DragDropEffects.All
    End Sub

    Private Sub DgvFormulas_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DgvFormulas.DragDrop
        Try
            Dim selectedIndex As Integer = Convert.ToInt32(e.Data.GetData(Type.GetType("System.Int32")))

            ' Drag coordinates are in screen space and must be converted to the grid's client
            ' space before hit testing.
            Dim p As Point = DgvFormulas.PointToClient(New Point(e.X, e.Y))
            Dim hti As DataGridView.HitTestInfo = DgvFormulas.HitTest(p.X, p.Y)
            ' Only a drop on a cell does anything, and the reference always goes to column 0 of
            ' the target row; dropping "largo" on a row holding "2*" gives "2*[largo]".
            If hti.Type = DataGridViewHitTestType.Cell Then

                Dim targetRowIndex As Integer = hti.RowIndex
                Dim targetColumnIndex As Integer = 0
                DgvFormulas.Rows(targetRowIndex).Cells(targetColumnIndex).Value = DgvFormulas.Rows(targetRowIndex).Cells(targetColumnIndex).Value & "[" & dgvValores.Rows(selectedIndex).Cells(0).Value & "]"

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' One handler for every operator button, telling them apart by control name and always
    ''' appending to column 0 of the current row, not to text being typed in an editor.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click, _
                                                                                          btnRes.Click, _
                                                                                          btnMulti.Click, _
                                                                                          btnDiv.Click, _
                                                                                          btnExp.Click, _
                                                                                          btnParenDer.Click, _
                                                                                          btnParenIzq.Click, _
                                                                                          btnMod.Click, _
                                                                                          btnRaiz.Click, _
                                                                                          btnAbs.Click, _
                                                                                          btnRound1.Click, _
                                                                                          btnComa.Click
        Try
            Dim bt As System.Windows.Forms.Button
            bt = sender
            ' Round, Abs and Sqr are appended as function names with an opening parenthesis,
            ' leaving the arguments and the closing parenthesis to the user.
            If bt.Name = "btnRound1" Then
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & "Round("
            ElseIf bt.Name = "btnAbs" Then
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & "Abs("
            ElseIf bt.Name = "btnRaiz" Then
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & "Sqr("
            ElseIf bt.Name = "btnMod" Then
                ' Mod and the exponent button get spaces on both sides, so a word operator stays
                ' apart from the numbers next to it.
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = (DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & " ") & bt.Text & " "
            ElseIf bt.Name = "btnExp" Then
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = (DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & " ") & bt.Text & " "
            Else
                DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value & bt.Text

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' A Nothing cell compares equal to "" here as well, so an untouched new row also gets
            ' the message.
            If DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value = "" Then
                MsgBox("No existe una Fómula para evaluar... Favor de generar una Fórmula")
                Exit Sub
            End If
            Dim Formula As String

            Formula = DgvFormulas.Rows(DgvFormulas.CurrentRow.Index).Cells(0).Value

            Dim formulaArray As Char() = Formula.ToArray()
            Dim Formula3 As String
            Dim iBandera As Byte
            Dim sValorBusca As String
            Dim iFor As Integer = 0

            iBandera = 0
            sValorBusca = Nothing
            ' Copies every character outside brackets and replaces each [name] with the value from
            ' buscaValor; with a = 3, "[a]*2" becomes "3*2", and an unknown name becomes an empty
            ' string, leaving "*2".
            For i As Integer = 0 To formulaArray.Length - 1
                If formulaArray(i) = "[" Then
                    iBandera = 1
                Else
                    If formulaArray(i) <> "]" Then
                        If iBandera = 1 Then
                            sValorBusca = sValorBusca & formulaArray(i)
                        Else
                            Formula3 = Formula3 & formulaArray(i)
                        End If

                    Else
                        If formulaArray(i) = "]" Then
                            Formula3 = Formula3 & buscaValor(sValorBusca)
                            iBandera = 0
                            sValorBusca = ""
                            iFor = iFor + 1
                        End If
                    End If


                End If
            Next

            Dim sc = New MSScriptControl.ScriptControl()
            ' The script engine evaluates the substituted text as a VBScript expression, so
            ' operators and functions follow VBScript rules.
            sc.UseSafeSubset = True
            sc.Language = "VBScript"

            'Validamos que exista un Round
            If Formula3.Contains("Round") Then
                If Formula3.Contains(",") Then

                    Dim formula3Array As Char() = Formula3.ToArray()
                    Dim Formula4 As String
                    Dim Formula5 As String
                    Dim iBanderaR As Byte
                    iBanderaR = 3
                    Formula4 = Nothing
                    Formula5 = Nothing
                    Dim iRound As Integer
                    Dim i6 As Integer

                    ' Trace of "Round(6.28318*1,2)": the letters are dropped while iBanderaR is 3,
                    ' "(" sets it to 1, "6.28318*1" goes to Formula4, "," sets it to 0, "2" goes
                    ' to Formula5 and the final ")" is dropped.
                    For i6 = 0 To formula3Array.Length - 1
                        If formula3Array(i6) = "(" And iBanderaR = 3 Then
                            iBanderaR = 1
                        ElseIf formula3Array(i6) = "," Then
                            iBanderaR = 0
                        ElseIf formula3Array(i6) <> ")" And iBanderaR = 0 Then
                            Formula5 = Formula5 & formula3Array(i6)
                        Else
                            If iBanderaR = 1 Then
                                Formula4 = Formula4 & formula3Array(i6)
                            End If
                        End If
                    Next

                    ' Eval returns an Object; CDbl turns it into a number, its text goes into the
                    ' box and is parsed back with CDbl for rounding.
                    txtResult.Text = CDbl(sc.Eval(Formula4))
                    ' Formula5 picks both decimals and midpoint rule: "0+" or plain "0" round away
                    ' from zero (2.5 gives 3), while "0-" rounds to even (2.5 gives 2).
                    If Formula5.Contains("+") Then
                        iRound = CInt(Formula5.Substring(0, Formula5.IndexOf("+")))
                        txtResult.Text = Math.Round(CDbl(txtResult.Text), iRound, MidpointRounding.AwayFromZero)
                    ElseIf Formula5.Contains("-") Then
                        iRound = CInt(Formula5.Substring(0, Formula5.IndexOf("-")))
                        txtResult.Text = Math.Round(CDbl(txtResult.Text), iRound, MidpointRounding.ToEven)
                    Else
                        iRound = CInt(Formula5)
                        txtResult.Text = Math.Round(CDbl(txtResult.Text), iRound, MidpointRounding.AwayFromZero)

                    End If
                Else
                    ' Round without a comma is refused and nothing is evaluated.
                    MsgBox("Expresión no valida, faltan parametros")

                End If
            Else
                ' Without Round the whole substituted expression is evaluated in one call.
                txtResult.Text = CDbl(sc.Eval(Formula3))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Linear search of dgvValores by exact name; returns the value text of the first matching row,
    ''' or an empty string when no row matches.
    ''' </summary>
    Public Function buscaValor(ByVal sValor As String) As String

        Dim strValoresV As String = ""
        Try


            For j As Integer = 0 To dgvValores.RowCount - 1

                If dgvValores.Item(0, j).Value = sValor Then
                    strValoresV = dgvValores.Item(1, j).Value
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


        Return strValoresV
    End Function

    Private Sub dgvValores_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvValores.CellBeginEdit
        ' Always captures the name in column 0 of the current row, whichever column is about to be
        ' edited.
        sValorAnt = dgvValores.Rows(dgvValores.CurrentRow.Index).Cells(0).Value
    End Sub

    Private Sub dgvValores_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvValores.CellEndEdit
        Try
            ' Renames every "[old]" to "[new]" in all non-empty formulas; renaming "a" to "ancho"
            ' turns "[a]*2" into "[ancho]*2", and editing the value column leaves the name
            ' unchanged, so Replace changes nothing.
            sValorNue = dgvValores.Rows(dgvValores.CurrentRow.Index).Cells(0).Value
            For j As Integer = 0 To DgvFormulas.RowCount - 1
                Dim sFormula As String = DgvFormulas.Rows(j).Cells(0).Value
                If sFormula <> "" Then
                    sFormula = sFormula.Replace("[" & sValorAnt & "]", "[" & sValorNue & "]")
                    DgvFormulas.Rows(j).Cells(0).Value = sFormula
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub



End Class
