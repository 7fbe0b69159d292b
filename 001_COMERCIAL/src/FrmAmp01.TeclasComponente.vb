' Handles F2 on the component grid: for the selected raw-material row it either opens a
' stock-control panel or applies inline quantity checks. It first rejects dummy elements by
' looking up the product's id in sustitucionmulti. It then splits on sMovimiento: the "Salida"
' path issues material, and every other value takes the return path. In both paths the product's
' control code, read from mgw10005 or admProductos depending on sTipoSistema, chooses between the
' layer panel for lots and pedimentos, the series panel, or checks on the row's own cells. Panels
' are positioned from the current cell's rectangle and handed to llenarCapas or llenarSeries, and
' form-level fields such as iRenEnter, sTipoCapa and the width offsets are shared with the rest of
' the class.
Imports ConexionDG

Partial Public Class FrmAmp01
    Inherits Form

    ''' <summary>
    ''' Reacts only to F2; every other key passes through untouched. All values come from the
    ''' current row of DgvComponente by column name, so a renamed column raises an exception that
    ''' the Catch below shows as a message.
    ''' </summary>
    Private Sub DgvComponente_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvComponente.KeyDown
        Dim ipos As Integer
        Dim iExistenciaAlterna As Integer
        Dim lRectangulo As Rectangle
        Dim vpos As Integer

        Try
            If e.KeyCode = Keys.F2 Then
                ' Suppression is set up front because most branches leave with Exit Sub and never
                ' reach the second assignment near the end. The integer 1 converts implicitly to
                ' True, as with the Visible and Enabled assignments below.
                e.SuppressKeyPress = 1
                'ENCONTRAR EL ID DEL PRODUCTO CUANDO EL COMPONENTE ES MATERIA PRIMA
                Dim iElementoIdProdp As Integer
                ' Both queries double single quotes in the product code so that a code containing
                ' an apostrophe stays inside the SQL literal. Only the mgw10005 query adds ORDER
                ' BY, so its Top 1 picks the lowest idprodp. For example, with rows 15 and 1000000
                ' it returns 15 and the row passes the check.
                If sTipoSistema = "AdminPAQ" Then
                    iElementoIdProdp = iclsDevuelveDts.DevuelveValor("Top 1 st.idprodp", "sustitucionmulti st inner join mgw10005 p on st.idprodp = p.CIDPRODU01", "where p.CCODIGOP01 = '" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "' ORDER BY st.idprodp", "I")
                Else
                    iElementoIdProdp = iclsDevuelveDts.DevuelveValor("Top 1 st.idprodp", "sustitucionmulti st inner join admProductos p on st.idprodp = p.CIDPRODUCTO", "where p.CCODIGOPRODUCTO = '" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "I")
                End If
                'Verificamos que no se trate de un componente dummy (vienen de PM consumos multiples)
                If iElementoIdProdp > 999999 Then
                    ' Ids above 999999 are refused. For example, 1000000 stops here while 999999
                    ' continues.
                    MsgBox("No se permite el consumo de un elemento Dummy", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' The row index is stored only after the dummy check passes, so a rejected row
                ' leaves the previous value in the form-level field.
                iRenEnter = DgvComponente.CurrentRow.Index
                ' The comparison is exact, so any other text, including an empty string, takes the
                ' return branch further down.
                If sMovimiento = "Salida" Then
                    ' These columns become editable and the layer button appears before the
                    ' control code is known, so series and plain products also leave them in this
                    ' state.
                    tsbAgregaCapa.Visible = 1
                    C01.ReadOnly = False
                    C02.ReadOnly = False
                    C03.ReadOnly = False
                    Dim sControlExistencia As String

                    ' Unlike the return branch, an unrecognized sTipoSistema falls back to "0"
                    ' here, which matches none of the codes below and goes to the inline checks.
                    If sTipoSistema = "AdminPAQ" Then
                        sControlExistencia = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                        sControlExistencia = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    Else
                        sControlExistencia = "0"
                    End If
                    ' Codes are compared as trimmed strings, so " 17" matches but "017" would not.
                    ' Code 17 sets up lots and code 9 sets up pedimentos.
                    If sControlExistencia = "17" Or sControlExistencia = "9" Then
                        lRectangulo = New Rectangle
                        lRectangulo = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 1)
                        Dim lRectanguloRef As Rectangle = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 1)
                        vpos = Me.DgvComponente.CurrentCell.ColumnIndex
                        ' The third argument 1 converts to True, so the rectangle is clipped to
                        ' the visible part of the cell. With cell X = 300 and iWidWndVencida =
                        ' 200, the panel lands at X = 520, six pixels below the cell top.
                        ipos = lRectangulo.X - (iWidWndVencida)
                        Me.pnlMovCapas.Location = New Point(ipos + 420, lRectangulo.Y + 6)
                        ' Header texts and sTipoCapa must be set before llenarCapas, which
                        ' receives sTipoCapa as its third argument.
                        If sControlExistencia = "17" Then
                            C01.HeaderText = "Lote"
                            C02.HeaderText = "F. Fabricación"
                            C03.HeaderText = "F. Caducidad"
                            C04.HeaderText = "Existencias"
                            sTipoCapa = "LOTES"
                            lblCapa.Text = "Asignación de Lotes"
                        Else
                            'Los productos de ADM que son lotes, pedimentos us uno o más controles
                            'las capas que vienen, vienen como pedimentos 
                            C01.HeaderText = "Pedimento"
                            C02.HeaderText = "F. Pedimento"
                            C03.HeaderText = "Aduana"
                            C04.HeaderText = "Disponible"
                            sTipoCapa = "PEDIMENTOS"
                            lblCapa.Text = "Asignación de Pedimentos"
                        End If
                        C05.HeaderText = "Cantidad"
                        ' The cell value is compared through late binding. Zero or a negative
                        ' value shows the stock message instead of opening the panel, and both
                        ' outcomes leave through the Exit Sub below.
                        If DgvComponente.Item("C05", DgvComponente.CurrentRow.Index).Value > 0 Then
                            Me.pnlMovCapas.Visible = 1
                            grbDetalle.Enabled = 0
                            grbMovMp.Enabled = 0
                            tstMenu.Enabled = 1
                            ' The issue path passes the C01 and C02 cells, while the return path
                            ' passes C08 and C02 to the same method.
                            llenarCapas(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value, DgvComponente.Item("C02", DgvComponente.CurrentRow.Index).Value, sTipoCapa)
                            dgvCapas.Focus()
                        Else
                            MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.OkOnly)
                        End If
                        Exit Sub
                    Else
                        If sControlExistencia = "4" Then 'seires
                            Dim lRectanguloRef As Rectangle
                            lRectangulo = New Rectangle
                            tsbAgregarSerie.Visible = 1
                            cSerie.ReadOnly = 0
                            lRectangulo = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 0)
                            lRectanguloRef = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 1)
                            vpos = Me.DgvComponente.CurrentCell.ColumnIndex
                            ' The series panel uses an unclipped rectangle (0 converts to False)
                            ' and the iWidCapa offset instead of iWidWndVencida.
                            ipos = lRectangulo.X - (iWidCapa)
                            Me.pnlSeries.Location = New Point(ipos + 150, lRectangulo.Y + 2)
                            ' A non-positive C05 exits before the buttons and group boxes below
                            ' are changed.
                            If DgvComponente.Item("C05", DgvComponente.CurrentRow.Index).Value > 0 Then
                                Me.pnlSeries.Visible = 1
                            Else
                                MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.OkOnly)
                                Exit Sub
                            End If
                            'verificamos que Mas por Menos no este dejando visible el boton para importar las salidas
                            If PnlAgregaMp.Visible = True Then
                                ' In the issue path, the select-all button follows PnlAgregaMp's
                                ' visibility; the return path applies the opposite rule.
                                btnSelecTodo.Visible = 1
                            Else
                                btnSelecTodo.Visible = 0
                            End If
                            grbDetalle.Enabled = 1
                            grbMovMp.Enabled = 1
                            tstMenu.Enabled = 1
                            ' Arguments are C02 then C01 here, while the return path passes C04
                            ' then C08.
                            llenarSeries(DgvComponente.Item("C02", DgvComponente.CurrentRow.Index).Value, DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value)
                            dgvSeries.Focus()
                            Exit Sub
                        Else
                            'Si es multcapa o multiserie
                            If sControlExistencia = "28" Or sControlExistencia = "12" Or sControlExistencia = "20" Or sControlExistencia = "25" Then
                                ' Multiple-layer or multiple-series codes only prepare their panel
                                ' and do not exit, so the quantity checks below still run for
                                ' them.
                                ponerCapasMultiples(sControlExistencia)
                                visualizaPanelMultiple(sControlExistencia)
                            End If
                            If sTipoSistema = "AdminPAQ" Then
                                ' The flag comes from the parameter table of whichever system is
                                ' active. A value of 1 makes the requested C05 be compared with
                                ' C03.
                                iExistenciaAlterna = iclsDevuelveDts.DevuelveValor("CBANOBLI01", "mgw10000", "", "I")
                            Else
                                iExistenciaAlterna = iclsDevuelveDts.DevuelveValor("CBANOBLIGATORIOEXISTENCIA", "admParametros", "", "I")
                            End If
                            If iExistenciaAlterna = 1 Then 'las existencias .NO son actualizada por el exe (capas, PEPS, lotes)
                                ' For example, with C05 = 12 and C03 = 10, the message appears,
                                ' C07 is reset to zero with iDecimalesUnidades decimals and the
                                ' handler stops.
                                If CDbl(DgvComponente.Item("C05", DgvComponente.CurrentRow.Index).Value) > CDbl(DgvComponente.Item("C03", DgvComponente.CurrentRow.Index).Value) Then
                                    MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.OkOnly)
                                    DgvComponente.Item("C07", DgvComponente.CurrentRow.Index).Value = FormatNumber(0, iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.UseDefault)
                                    Exit Sub
                                End If
                            End If
                            ' A negative C04 zeroes "Cantidad" and stops. Because
                            ' IncludeLeadingDigit is TriState.False, zero is formatted without its
                            ' leading digit, for example ".00" with two decimals.
                            If CDbl(DgvComponente.Item("C04", DgvComponente.CurrentRow.Index).Value) < 0 Then
                                DgvComponente.Item("Cantidad", DgvComponente.CurrentRow.Index).Value = FormatNumber(0.0, iDecimal, TriState.False, TriState.UseDefault, TriState.UseDefault)
                                Exit Sub
                            End If
                            ' The setting is read as text, trimmed and converted with CDbl; a
                            ' non-numeric value throws and ends in the Catch. Only the value 2
                            ' enables the substitute checks.
                            If CDbl(iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 AND ctipodoc=102", "S").Trim) = 2 Then
                                ' Rows marked "SP" in C08 get C02 reset to "0.00" and must be
                                ' split among their substitutes.
                                If DgvComponente.Item("C08", DgvComponente.CurrentRow.Index).Value = "SP" Then
                                    MsgBox("Se debe de distribuir la cantidad requerida en sus materias sustitutas", MsgBoxStyle.OkOnly)
                                    DgvComponente.Item("C02", DgvComponente.CurrentRow.Index).Value = "0.00"
                                    Exit Sub
                                End If
                                ' The message fires only when ENT already has text and
                                ' pnlCapasMulti is showing.
                                If DgvComponente.Item("ENT", DgvComponente.CurrentRow.Index).Value <> "" Then
                                    If pnlCapasMulti.Visible = True Then
                                        MsgBox("Debes de introducir una cantidad", MsgBoxStyle.OkOnly)
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' VB's Or does not short-circuit, so all four cells are read even when
                            ' the first comparison is true. If both comparisons fail, the warning
                            ' about the default warehouse is shown.
                            If DgvComponente.Item("comp", DgvComponente.CurrentRow.Index).Value <= DgvComponente.Item("salida", DgvComponente.CurrentRow.Index).Value Or DgvComponente.Item("entrada", DgvComponente.CurrentRow.Index).Value >= DgvComponente.Item("entregado", DgvComponente.CurrentRow.Index).Value Then
                                ' When either comparison holds, the row's "Cantidad" text is
                                ' copied into ENT and nothing else runs.
                                If DgvComponente.Item("A031", DgvComponente.CurrentRow.Index).Value <= DgvComponente.Item("Exist_real", DgvComponente.CurrentRow.Index).Value Or DgvComponente.Item("E01", DgvComponente.CurrentRow.Index).Value >= DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value Then
                                    Dim sCapa As String
                                    sCapa = DgvComponente.Item("Cantidad", DgvComponente.CurrentRow.Index).Value
                                    DgvComponente.Item("ENT", DgvComponente.CurrentRow.Index).Value = sCapa
                                    Exit Sub
                                End If
                                ' The following rows are adjusted only when Exist_real has text
                                ' and the current row's E01 contains "P-Mz".
                                If DgvComponente.Item("Exist_real", DgvComponente.CurrentRow.Index).Value <> "" Then
                                    If DgvComponente.Item("E01", DgvComponente.CurrentRow.Index).Value.ToString().Contains("P-Mz") Then
                                        Dim j As Integer = DgvComponente.CurrentRow.Index + 1
                                        ' The scan starts at the row after the current one and
                                        ' stops at the first row whose ID lacks "P-Mz". For
                                        ' example, from row 4 with rows 5 and 6 marked and row 7
                                        ' not, only rows 5 and 6 change.
                                        For j = j To DgvComponente.RowCount - 1
                                            If DgvComponente.Item("ID", j).Value.ToString().Contains("P-Mz") Then
                                                ' Rows with positive A031 take C07 into C01; the
                                                ' rest get C05 zeroed with iDecimalesUnidades
                                                ' decimals.
                                                If DgvComponente.Item("A031", j).Value > 0 Then
                                                    DgvComponente.Item("C01", j).Value = DgvComponente.Item("C07", j).Value
                                                Else
                                                    DgvComponente.Item("C05", j).Value = FormatNumber(0.0, iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.UseDefault)
                                                End If
                                            Else
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            Else
                                MsgBox("No hay existencias en el almacén predeterminado", MsgBoxStyle.Exclamation)
                            End If
                        End If
                    End If
                Else
                    'sMovimiento <> Salida

                    Dim xExist As Double
                    ' The return path needs prior issues. Salida_act is looked up by the row's
                    ' iddp, trimmed and converted to Double, and zero blocks the return.
                    xExist = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & DgvComponente.Item("iddp", DgvComponente.CurrentCell.RowIndex).Value, "S").Trim
                    If xExist = 0 Then
                        MsgBox("Lo sentimos no se puede ingresar materia prima ya que no hay salidas de este material de esta orden ", MsgBoxStyle.OkOnly)
                        DgvComponente.Item("Entrada_Actual", DgvComponente.CurrentCell.RowIndex).Value = "0.00"
                        Exit Sub
                    End If
                    Dim sControlExistencia As String

                    ' Every system other than mgw10005 reads admProductos here; there is no "0"
                    ' fallback as in the issue branch.
                    If sTipoSistema = "AdminPAQ" Then
                        sControlExistencia = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    Else
                        sControlExistencia = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(DgvComponente.Item("C01", DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    End If
                    'Aqui metemos las capas
                    tsbAgregaCapa.Visible = 1
                    C01.ReadOnly = False
                    C02.ReadOnly = False
                    C03.ReadOnly = False
                    ' Codes 17 and 9 open the return layer panel, except on the mgw10005 system,
                    ' which refuses returns of these products outright.
                    If sControlExistencia = "17" Or sControlExistencia = "9" Then
                        If sTipoSistema = "AdminPAQ" Then
                            MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        lRectangulo = New Rectangle
                        lRectangulo = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 1)
                        Dim lRectanguloRef As Rectangle = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 3)
                        vpos = Me.DgvComponente.CurrentCell.ColumnIndex
                        ' The return panel uses iWidWndMovim. Lots are placed 20 pixels right and
                        ' 15 down; pedimentos are placed 45 right at the cell top, and the panel
                        ' is then hidden.
                        ipos = lRectangulo.X - (iWidWndMovim)
                        If sControlExistencia = "17" Then
                            Me.pnlDevLotes.Location = New Point(ipos + 20, lRectangulo.Y + 15)
                            sTipoCapa = "LOTES"
                            lblDevCapas.Text = "Asignación de Lotes"
                            pnlDevLotes.Visible = 1
                        Else
                            Me.pnlDevLotes.Location = New Point(ipos + 45, lRectangulo.Y)
                            sTipoCapa = "PEDIMENTOS"
                            lblDevCapas.Text = "Asignación de Pedimentos"
                            pnlDevLotes.Visible = 0
                        End If

                        ' Unlike the issue path, grbMovMp stays enabled while grbDetalle is
                        ' disabled.
                        grbDetalle.Enabled = 0
                        grbMovMp.Enabled = 1
                        tstMenu.Enabled = 1

                        llenarCapas(DgvComponente.Item("C08", DgvComponente.CurrentRow.Index).Value, DgvComponente.Item("C02", DgvComponente.CurrentRow.Index).Value, sTipoCapa)

                        dgvCapas.Focus()
                        Exit Sub
                    Else
                        ' Series returns are refused on mgw10005 just like lots and pedimentos.
                        If sControlExistencia = "4" Then 'seires
                            If sTipoSistema = "AdminPAQ" Then
                                MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.OkOnly)
                                Exit Sub
                            End If
                            Dim lRectanguloRef As Rectangle
                            lRectangulo = New Rectangle
                            tsbAgregarSerie.Visible = 1
                            ' Series cells are read-only on returns, whereas the issue path makes
                            ' them editable.
                            cSerie.ReadOnly = 1

                            ' The rectangle is clipped (3 converts to True). The panel is placed
                            ' 130 pixels left and 30 up from the offset position, but it is left
                            ' hidden.
                            lRectangulo = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 3)
                            lRectanguloRef = DgvComponente.GetCellDisplayRectangle(Me.DgvComponente.CurrentCell.ColumnIndex, Me.DgvComponente.CurrentCell.RowIndex, 0)
                            vpos = Me.DgvComponente.CurrentCell.ColumnIndex
                            ipos = lRectangulo.X - (iWidCapaRtr)
                            Me.pnlSeries.Location = New Point(ipos - 130, lRectangulo.Y - 30)
                            pnlSeries.Visible = 0
                            'verificamos que Mas por Menos no este dejando visible el boton para importar las salidas
                            If PnlAgregaMp.Visible = True Then
                                ' This is the inverse of the issue path: the select-all button
                                ' shows only while PnlAgregaMp is hidden.
                                btnSelecTodo.Visible = 0
                            Else
                                btnSelecTodo.Visible = 1
                            End If
                            grbDetalle.Enabled = 1
                            grbMovMp.Enabled = 1
                            tstMenu.Enabled = 1
                            llenarSeries(DgvComponente.Item("C04", DgvComponente.CurrentRow.Index).Value, DgvComponente.Item("C08", DgvComponente.CurrentRow.Index).Value)
                            dgvSeries.Focus()
                            Exit Sub
                        Else
                            'Si es multcapa o multiserie
                            If sControlExistencia = "28" Or sControlExistencia = "12" Or sControlExistencia = "20" Or sControlExistencia = "25" Then
                                ' As on issues, multiple codes prepare their panel and continue to
                                ' the quantity step.
                                ponerCapasMultiples(sControlExistencia)
                                visualizaPanelMultiple(sControlExistencia)
                            End If
                            ' This lookup uses the "ident" column rather than the "iddp" column
                            ' used in the first check.
                            xExist = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE ident=" & DgvComponente.Item("ident", DgvComponente.CurrentRow.Index).Value, "S").Trim
                            ' For example, with E402 = 10, Salida_act = 4 and salida = 6, 4 < 6,
                            ' so Cantidad becomes 10 - 4 = 6. Otherwise Cdif takes c999's value.
                            If xExist < DgvComponente.Item("salida", DgvComponente.CurrentRow.Index).Value Then
                                DgvComponente.Item("Cantidad", DgvComponente.CurrentRow.Index).Value = CDbl(DgvComponente.Item("E402", DgvComponente.CurrentRow.Index).Value) - xExist
                            Else
                                DgvComponente.Item("Cdif", DgvComponente.CurrentRow.Index).Value = DgvComponente.Item("c999", DgvComponente.CurrentRow.Index).Value
                            End If
                        End If
                    End If
                End If
                ' Only the paths that fall through without an earlier Exit Sub reach this line.
                e.SuppressKeyPress = 1
            End If
        Catch ex As Exception
            ' Any failure in the block, such as a missing column name, a failed CDbl conversion or
            ' having no current row, is shown as a message and the key handling ends.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
