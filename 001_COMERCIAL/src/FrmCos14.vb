''' <summary>
''' Lets the user distribute one selected expense across cost centres and their processes, and saves
''' the distribution to tblAsignaGto. bttnCodigo_Click picks the expense into iIdGasto, and
''' llenarGrid loads the stored lines for it. desplegarVentana adds a light-blue centre (parent) row
''' with one child row per process. tstAnalizar_Click checks that the parents total 100 and that
''' each parent's children total 100, inserts the new child lines, and reloads. The percentage
''' editing in Valid and CellEndEdit keeps txtTotal and txtTotalCc current, and the r and textGrid
''' fields carry state between the grid events.
''' </summary>
Public Class FrmCos14
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl
    ''' <summary>
    ''' Display rectangle of the cell where ponerboton last placed btnGrid. catalogoF3 opens the
    ''' search dialog there; until a button has been placed it stays empty, so the dialog opens at
    ''' the grid's top-left corner.
    ''' </summary>
    Dim r As Rectangle = Nothing
    ''' <summary>
    ''' Identifier of the selected expense. It is set only by bttnCodigo_Click, and nuevo does not
    ''' reset it.
    ''' </summary>
    Dim iIdGasto As Integer
    ''' <summary>
    ''' Characters typed into the percentage cell during the current edit, which Valid uses to limit
    ''' length and decimal places.
    ''' </summary>
    Dim textGrid As String = Nothing

    Private Sub FrmCos14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IClsConfiguraControl.InicializaForm(Me, "Asignación de gastos a los centros de costo")
        ' Starts with one blank row so column 0 has a cell where the first centre code can be
        ' entered.
        Me.DgvGastos.Rows.Add()
        textGrid = ""
    End Sub

    Private Sub tstAnalizar_Click(sender As Object, e As EventArgs) Handles tstAnalizar.Click
        Try
            ' With no expense chosen, the click does nothing and shows no message.
            If txtCodigoP.Text <> "" Or txtNombreP.Text <> "" Then
                'VALIDACIONES DEL PORCENTAJE
                If CDbl(txtTotal.Text) = 100 Then

                    ' Starts with the name in row 0's column 1, so a failure in the first group is
                    ' reported under that row's name.
                    Dim comparar As String = DgvGastos.Item(1, 0).Value() 'Variable q contendra a los padres
                    Dim costo As Double = 0

                    ' Count - 2 leaves out the trailing blank row that the grid always ends with.
                    For i = 0 To DgvGastos.Rows.Count - 2
                        ' Blank rows that agregarRenglon or desplegarVentana added between groups
                        ' have an empty column 0 and are skipped.
                        If DgvGastos.Item(0, i).Value() <> "" Then
                            If DgvGastos.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue Then
                                ' The first parent has no earlier group to check. Each later
                                ' parent closes the previous group before its sum is reset.
                                If i > 0 Then
                                    If costo <> 100 Or costo = 0 Then
                                        MsgBox("En el " & comparar & " no tiene la distribución del 100% en los procesos")
                                        Exit Sub
                                    End If
                                    costo = 0
                                End If
                                comparar = DgvGastos.Item(1, i).Value()
                            Else
                                Dim costo2 As Double
                                ' Child rows are created with "" in column 3, so an untouched
                                ' process counts as 0%.
                                If DgvGastos.Item(3, i).Value() = "" Then
                                    costo2 = 0
                                Else
                                    costo2 = DgvGastos.Item(3, i).Value()
                                End If
                                costo = costo + costo2
                            End If

                        End If
                    Next

                    ' The loop only checks a group when the next parent appears, so the last group
                    ' is checked here.
                    If costo <> 100 Or costo = 0 Then
                        MsgBox("En el " & comparar & " no tiene la distribución del 100% en los procesos")
                        Exit Sub
                    End If

                    ' Each new centre line (idAsig "0") is stored with its share of the expense:
                    ' the parent row's percentage times its own, so the stored lines total 100.
                    Dim porcentaje As Double = 0
                    ' Parent rows never get a column 5 value, and rows from llenarGrid carry their
                    ' stored idasigna, so only child rows added by desplegarVentana ("0") are
                    ' inserted.
                    For i = 0 To DgvGastos.Rows.Count - 1
                        ' porcentaje keeps the latest parent's share for all the child rows below
                        ' it, until the next parent row.
                        If DgvGastos.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue Then porcentaje = DgvGastos.Item(3, i).Value()
                        If DgvGastos.Item(5, i).Value() = "0" Then
                            ' Column 4 of a child row holds the idconcepto that desplegarVentana
                            ' read, and it is stored as the centre.
                            ClsFuncionesTK.ConsultaParametros("INSERT INTO tblAsignaGto (idcentro, idgasto, porcentaje) VALUES (@p0, @p1, @p2)", CInt(DgvGastos.Item(4, i).Value()), iIdGasto, porcentaje * DgvGastos.Item(3, i).Value() / 100)
                        End If
                    Next


                    MsgBox("La transacción se realizo de forma correcta")

                    ' After the reload every line carries its idasigna, so running the check again
                    ' does not insert the same lines twice.
                    llenarGrid()
                Else
                    MsgBox("La distribución del porcentaje de los centros de costos debe de ser 100%")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvGastos_KeyUp(sender As Object, e As KeyEventArgs) Handles DgvGastos.KeyUp
        Try
            ' Arrow keys only move the search button to, or away from, the new current cell.
            If (e.KeyValue = Keys.Down) Or (e.KeyValue = Keys.Up) Or (e.KeyValue = Keys.Left) Or (e.KeyValue = Keys.Right) Then
                ubicarCelda(DgvGastos.CurrentCell.ColumnIndex, DgvGastos.CurrentRow.Index)
            ElseIf (e.KeyValue = Keys.Tab) Then
                ubicarCelda(DgvGastos.CurrentCell.ColumnIndex, DgvGastos.CurrentRow.Index)
                ' On Tab, a row is added only at the second-to-last row and this column, or on the
                ' last row (the ElseIf below), and only if the current row has a code.
                If DgvGastos.CurrentCell.ColumnIndex = DgvGastos.Columns.Count - 10 And DgvGastos.CurrentRow.Index + 2 = DgvGastos.RowCount Then
                    If DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value <> "" Then
                        ' A total of up to 100 still allows another row. The exact 100 check
                        ' happens only in tstAnalizar_Click.
                        If CDbl(txtTotal.Text) <= 100 = True Then
                            agregarRenglon()
                        Else
                            MsgBox("Haz superado el 100% de la distribución")
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 3)
                        Exit Sub
                    End If
                ElseIf DgvGastos.CurrentRow.Index + 1 = DgvGastos.RowCount Then
                    If DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value <> "" Then
                        If CDbl(txtTotal.Text) <= 100 = True Then
                            agregarRenglon()
                        Else
                            MsgBox("Haz superado el 100% de la distribución", MsgBoxStyle.Information)
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", 42)
                        Exit Sub
                    End If
                End If
            ElseIf (e.KeyCode = Keys.F3) Then
                ' F3 opens the centre search, which acts only when the current cell is in column
                ' 0.
                desplegarVentana(Nothing)

            ElseIf (e.KeyCode = Keys.F6) Then
                ' F6 adds a row only on the last row, and only if that row already has a code.
                If DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value <> "" Then
                    If DgvGastos.CurrentRow.Index = DgvGastos.RowCount - 1 Then
                        If CDbl(txtTotal.Text) <= 100 = True Then
                            agregarRenglon()
                        Else
                            MsgBox("Haz superado el 100% de la distribución")
                        End If
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos por introducir", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Delete Then
                ' No or Cancel leaves the grid untouched.
                If MsgBox("¿Deseas eliminar el registro seleccionado?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    If DgvGastos.RowCount > 0 Then
                        ' Rows not yet saved carry "0" and are only removed from the grid. Other
                        ' rows are also deleted from the table by their idasigna.
                        If DgvGastos.Item(5, DgvGastos.CurrentRow.Index).Value <> "0" Then
                            iClsManttoTablas.operacion("DELETE FROM tblAsignaGto WHERE idasigna=" & CLng(DgvGastos.Item(5, DgvGastos.CurrentRow.Index).Value).ToString(Globalization.CultureInfo.InvariantCulture))
                        End If
                        DgvGastos.Rows.Remove(DgvGastos.CurrentRow)
                        btnGrid.Visible = False
                        ' Column 9 is not 0, so this only hides the button again.
                        ubicarCelda(9, 0)
                        ' Rebuilds the total from the remaining centre (parent) rows, skipping the
                        ' trailing blank one, as editing a percentage does.
                        txtTotal.Text = 0
                        For i = 0 To DgvGastos.Rows.Count - 2
                            If DgvGastos.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue Then txtTotal.Text += Val(DgvGastos.Item(3, i).Value())
                        Next

                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                    End If

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ubicarCelda(ByVal col1 As Integer, ByVal ren1 As Integer)
        ' Only an empty column-0 cell in the current row gets the search button. ren1 is not read.
        If col1 = 0 Then
            If Column1.ReadOnly = False Then
                If DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value = "" Then
                    ponerboton()
                End If
            End If
        Else
            btnGrid.Visible = False
        End If
    End Sub


    Private Sub agregarRenglon()
        ' Clears the message area before validating.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 3)
        ' Column 1 holds the name, or for child rows the process key, that the search filled in.
        ' Without it no row is added.
        If DgvGastos.Item(1, DgvGastos.CurrentRow.Index).Value = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No ha introducido el código de producto", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
            Exit Sub
        End If
        ' The grid's trailing blank row counts as a row, so 100 rows means 99 real lines.
        If DgvGastos.Rows.Count = 100 Then
            MsgBox("No se pueden generar más de 99 partidas", MsgBoxStyle.Exclamation)
        Else
            DgvGastos.Rows.Add()
            ' Moves to column 0 of the row after the current one. That is the new row only when
            ' the current row was the last.
            DgvGastos.CurrentCell = DgvGastos.Item(0, DgvGastos.CurrentRow.Index + 1)

            ubicarCelda(0, DgvGastos.CurrentRow.Index + 1)


        End If
    End Sub

    ''' <summary>
    ''' sCodProd is ByRef so Valid can read the chosen code. The other callers pass Nothing and
    ''' ignore it.
    ''' </summary>
    Sub desplegarVentana(ByRef sCodProd As String)
        Try
            Dim sOperacion As String
            ' rdbCP picks which concept type the search lists: "1" when checked, "2" otherwise.
            If rdbCP.Checked = True Then
                sOperacion = "1"
            Else
                sOperacion = "2"
            End If
            If DgvGastos.CurrentCell.ColumnIndex = 0 Then
                Dim Cad As String = Nothing
                ' The condition ends in "AND", so it is a prefix for the search form to complete
                ' rather than a whole clause.
                Cad = catalogoF3("codconcep", "nomconcep", "codconcep", "tblConcepGastosPrinovio ", "WHERE tipo='" & sOperacion & "' AND ", FrmGen002_Busquedas)
                If Cad <> "" Then
                    sCodProd = Cad
                    ' Marks the row as a parent. "PADRE" in column 4 stands where child rows hold
                    ' a concept id, and the light-blue colour is how every other method recognises
                    ' parent rows.
                    DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value = "▼ " + Cad
                    DgvGastos.Item(1, DgvGastos.CurrentRow.Index).Value = FrmGen002_Busquedas.GDescripcion
                    DgvGastos.Item(2, DgvGastos.CurrentRow.Index).Value = Cad
                    DgvGastos.Item(4, DgvGastos.CurrentRow.Index).Value = "PADRE"
                    DgvGastos.CurrentRow.DefaultCellStyle.BackColor = Color.LightBlue

                    'Agregar sus procesos de los centros de costos padres

                    Dim dts As DataTable
                    ' Lists the processes linked to the chosen concept code. Quotes in the code
                    ' are doubled before it goes into the WHERE text.
                    dts = iCLSdevuelveDts.DevuelveDTS("clave,nombre,idconcepto", "tblConcepGastosPrinovio CG inner join procesos PR on CG.idproceso=PR.id_pross", "where codconcep='" & sCodProd.Replace("'", "''") & "'", 0).Tables(0)

                    For i = 0 To dts.Rows.Count - 1
                        ' Each child gets an empty percentage and "0" in column 5, which marks it
                        ' as not yet saved for tstAnalizar_Click and the Delete key.
                        DgvGastos.Rows.Add({"      » " & dts(i)(1), dts(i)(0), sCodProd, "", dts(i)(2), "0"})
                    Next
                    ' Leaves a blank row after the group for the next centre code.
                    DgvGastos.Rows.Add()
                End If
                DgvGastos.Focus()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        Dim pos As Point
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
        pos.X = r.X
        pos.Y = r.Y
        ' The cell rectangle is in grid coordinates, so it is turned into screen coordinates for
        ' the dialog's manual position.
        pos = DgvGastos.PointToScreen(pos)
        catalogoF3 = ""
        f.StartPosition = FormStartPosition.Manual
        ' The search form's parameters travel through shared globals, which must be set before
        ' ShowDialog.
        If f.Name = "FrmGen002_Busquedas" Then
            GCampo1 = cmp1
            GCampo2 = cmp2
            GCampo3 = cmp3
            Gtabla = tbl
            GCondicion = cond
            ' The search runs its query, as BuscaF3 has it do.
            FrmGen002_Busquedas.cargaMiDT = cFND_noCargaMiDT
            f.Left = pos.X
            ' Cells lower than 512 pixels on screen get a smaller offset, so the dialog stays
            ' closer to the cell.
            If pos.Y > 512 Then
                f.Top = pos.Y + 26 - 10
            Else
                f.Top = pos.Y + 50
            End If
        Else
            f.Left = pos.X + 10
            f.Top = pos.Y + 72
            ' Other forms receive the current row's column 5 value instead of search parameters.
            GCampo1 = DgvGastos.Item(5, DgvGastos.CurrentRow.Index).Value.ToString.Trim
        End If
        f.ShowDialog()
        btnGrid.Visible = False
        ' A cancelled search leaves GCodigo empty, which desplegarVentana treats as "nothing
        ' chosen".
        catalogoF3 = FrmGen002_Busquedas.GCodigo
    End Function

    Private Sub ponerboton()
        ' Saves the cell rectangle in r so catalogoF3 can open the dialog at the same spot.
        r = DgvGastos.GetCellDisplayRectangle(DgvGastos.CurrentCell.ColumnIndex, DgvGastos.CurrentCell.RowIndex, True)
        Dim rec = DgvGastos.GetCellDisplayRectangle(DgvGastos.CurrentCell.ColumnIndex, DgvGastos.CurrentCell.RowIndex, True)
        ' Aligns the button with the cell's right edge. For example, a cell at X 10 with width 100
        ' and a 20-wide button gives 90, and the button is placed at 92.
        Dim sumar As Integer = r.X + r.Width - btnGrid.Width
        btnGrid.Location = New Point(sumar + 2, r.Y + 15)
        btnGrid.Visible = True
    End Sub

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        Try
            desplegarVentana(Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmCos14_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its handle is gone, unless disposal is already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub DgvGastos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvGastos.CellClick
        Try
            ' A negative row index means a header was clicked, which only hides the button.
            If e.RowIndex < 0 = False Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
                ubicarCelda(e.ColumnIndex, e.RowIndex)
            Else
                btnGrid.Visible = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvGastos_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvGastos.EditingControlShowing

        ' Removing before adding keeps Valid attached once, even when the grid reuses the same
        ' editing control across edits.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
        ' Each edit starts with no characters accepted yet.
        textGrid = ""
    End Sub

    Private Sub Valid(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Dim letra As Char = e.KeyChar
            Dim cantCarac As Integer = 14
            Dim cantCaracDec As Integer = 2

            If DgvGastos.CurrentCell.ColumnIndex = 3 Then
                ' Percentage cells accept only digits, the decimal point and Backspace. Every
                ' other key is swallowed by setting Handled.
                If Char.IsDigit(letra) Or letra = ChrW(Keys.Back) Or letra = "." Then
                    If letra <> ChrW(Keys.Back) Then
                        ' textGrid holds the characters accepted so far in this edit, not the cell
                        ' text. Once it has a point, at most 2 digits may follow,
                        ' so "12.34" rejects any further digit. Without a point, keys are accepted
                        ' while it is at most 16 long.
                        If textGrid.Contains(".") Then 'rebizamos si hay decimales para poner el limite 
                            Dim partes As Array = textGrid.Split("."c)
                            Dim pt As Integer = partes(1).ToString.Length
                            If partes(1).ToString.Length < cantCaracDec And textGrid.Length > ((cantCarac + cantCaracDec) + 1 - 1) = False Then
                                textGrid = textGrid & letra
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        Else
                            If textGrid.Length > ((cantCarac + cantCaracDec) + 1 - 1) = False Then
                                textGrid = textGrid & letra
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        End If
                    Else

                        ' Backspace drops the last tracked character and then reaches the cell
                        ' normally. The cursor position is not taken into account.
                        If textGrid.Length > 0 Then
                            textGrid = textGrid.Substring(0, textGrid.Length - 1)
                        End If
                    End If
                Else
                    e.Handled = True
                End If
            ElseIf DgvGastos.CurrentCell.ColumnIndex = 0 Then
                ' Any key in column 0 opens the search. The key goes through the shared sTextoF3
                ' for the duration of the search and is cleared afterwards.
                sTextoF3 = e.KeyChar
                Dim sCodProd As String = Nothing
                desplegarVentana(sCodProd)
                DgvGastos.EndEdit()
                ' Replaces the "▼ " text that desplegarVentana wrote with the bare code. If the
                ' search was cancelled, sCodProd is still Nothing and the cell is cleared.
                DgvGastos.Item(0, DgvGastos.CurrentRow.Index).Value = sCodProd
                sTextoF3 = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvGastos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvGastos.CellEndEdit
        Try
            ' Only percentage edits update the totals. The column is read from CurrentCell, not
            ' from e.
            If DgvGastos.CurrentCell.ColumnIndex = 3 Then
                If DgvGastos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightBlue Then
                    Dim centroCosto As Double
                    ' Editing a parent recomputes txtTotal over all parent rows. For example, 60
                    ' and 50 give 110, which is reported, and the total is reset to 0 while the
                    ' cell values stay.
                    For i = 0 To DgvGastos.Rows.Count - 1
                        If DgvGastos.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue Then
                            centroCosto += Val(DgvGastos.Item(3, i).Value())
                        End If
                    Next
                    txtTotal.Text = centroCosto
                    If CDbl(txtTotal.Text) > 100 Then
                        MsgBox("Ha superado el 100% de la distribución de los centros de costos, realice la distribución de forma correcta")
                        txtTotal.Text = 0
                    End If

                Else
                    ' For a child row, column 2 holds the code of its parent, which groups its
                    ' siblings.
                    Dim comparar As String = DgvGastos.Item(2, e.RowIndex).Value()
                    Dim centroCosto As Double = 0
                    For i = 0 To DgvGastos.Rows.Count - 2
                        ' Sums the percentages of rows sharing the edited row's parent code in
                        ' column 2. The trailing blank row is left out of the sum.
                        If DgvGastos.Item(2, i).Value = comparar And DgvGastos.Rows(i).DefaultCellStyle.BackColor <> Color.LightBlue Then
                            ' Parent rows and blank rows are excluded by the colour and column 4
                            ' checks, so txtTotalCc shows only the processes of this centre.
                            If CStr(DgvGastos.Item(4, i).Value()) <> "" Then
                                centroCosto += Val(DgvGastos.Item(3, i).Value())
                            End If
                        End If
                    Next
                    txtTotalCc.Text = centroCosto


                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empty. bttnCodigo_Click reads rdbGIF directly when searching.
    ''' </summary>
    Private Sub rdbGIF_CheckedChanged(sender As Object, e As EventArgs) Handles rdbGIF.CheckedChanged

    End Sub

    Private Sub bttnCodigo_Click(sender As Object, e As EventArgs) Handles bttnCodigo.Click
        Try
            Dim sOperacion As String
            ' The expense search lists either GIF or MOD expense types, depending on rdbGIF.
            If rdbGIF.Checked = True Then
                sOperacion = "GIF"
            Else
                sOperacion = "MOD"
            End If
            GCampo1 = "codgtoext"
            GCampo2 = "nomgtoext"
            GCampo3 = "idgtoext"
            Gtabla = "tblgextras"

            GCondicion = "where tipogasto='" & sOperacion & "' and "
            ' The search reads its parameters from the globals set just above.
            IClsConfiguraControl.BuscaF3(txtCodigoP, 0, 18, Nothing)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigoP.Text = FrmGen002_Busquedas.GCodigo
                txtNombreP.Text = FrmGen002_Busquedas.GDescripcion
                ' The chosen expense's identifier drives llenarGrid, the inserts in
                ' tstAnalizar_Click and the delete in tstGrafico_Click.
                iIdGasto = FrmGen002_Busquedas.Gidentificador
                llenarGrid()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenarGrid()
        Dim dts As DataTable
        ' Loads every stored line of the expense with its concept, process name, percentage,
        ' concept id and idasigna.
        dts = iCLSdevuelveDts.DevuelveDTS("CC.codconcep,CC.nomconcep,PR.nombre,AC.Porcentaje,CC.idconcepto,AC.idasigna", "tblAsignaGto AC inner join tblConcepGastosPrinovio CC on AC.idcentro=CC.idconcepto inner join procesos PR on CC.idproceso=PR.id_pross", "where AC.idgasto=" & iIdGasto, 0).Tables(0)
        DgvGastos.Rows.Clear()
        txtTotal.Text = 0
        For i = 0 To dts.Rows.Count - 1

            ' Stored lines are added as flat rows, not light-blue parents. Column 2 holds the
            ' process name here rather than a parent code, and column 5 holds idasigna.
            Me.DgvGastos.Rows.Add({dts(i)(0).ToString.Trim(), dts(i)(1).ToString.Trim(), dts(i)(2).ToString.Trim(), FormatNumber(dts(i)(3), iDecimalesUnidades), dts(i)(4), dts(i)(5)})
            ' txtTotal becomes the sum of the stored shares, which is 100 when a full distribution
            ' was saved.
            txtTotal.Text += dts(i)(3)
        Next
        ' Restores the trailing blank row that every other method expects.
        DgvGastos.Rows.Add()
        btnGrid.Visible = True
    End Sub

    Private Sub tstFormula_Click(sender As Object, e As EventArgs) Handles tstFormula.Click
        nuevo()
    End Sub
    ''' <summary>
    ''' Clears the screen for a new expense. iIdGasto keeps its value, but txtCodigoP is emptied, so
    ''' tstGrafico_Click will not delete until another expense is chosen.
    ''' </summary>
    Private Sub nuevo()
        txtCodigoP.Clear()
        txtNombreP.Clear()
        DgvGastos.Rows.Clear()
        DgvGastos.Rows.Add()
        btnGrid.Visible = 0
        txtTotal.Text = "0"

    End Sub

    Private Sub tstGrafico_Click(sender As Object, e As EventArgs) Handles tstGrafico.Click
        Try
            If txtCodigoP.Text <> "" Then
                If MsgBox("Deseas eliminar la asignación del gasto con sus centros de costos", vbYesNo) = MsgBoxResult.Yes Then
                    ' Removes every stored line of the selected expense in one statement, then
                    ' clears the form.
                    iClsManttoTablas.operacion("DELETE FROM tblAsignaGto where idgasto=" & iIdGasto)
                    nuevo()
                End If
            Else
                MsgBox("No hay elementos para eliminar")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empty. Cell clicks are handled in DgvGastos_CellClick.
    ''' </summary>
    Private Sub DgvGastos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvGastos.CellContentClick

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Closes the form, which ends in the HandleDestroyed disposal above.
        Me.Close()
    End Sub
End Class
