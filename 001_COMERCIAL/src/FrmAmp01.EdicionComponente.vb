' Handles the start of an edit in the C01 column of DgvComponente. It reads how the row's product
' controls its stock and, instead of a plain cell edit, opens the matching panel for lots,
' pedimentos, series or the multiple-layer codes. Lookups go through iclsDevuelveDts.DevuelveValor
' with SQL built from the row's product code, using AdminPAQ tables or admProductos depending on
' OdbConnection.sTipoSistema. The handler shares form-level state with the panel code: it sets
' iColum, iRenEnter and sTipoCapa, and sMovimiento ("Entrada" or "Salida") chooses between the
' return panel pnlDevLotes and the movement panel pnlMovCapas.
Imports ObjetosLORLERELi.LORLERELIdatosCOM
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports ObjetosLORLERELi.LORLERELIdatosCOM.DatosComercial
Imports System.Data.SqlClient

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

#Region "Sección Código Manejo Capas"
    ''' <summary>
    ''' iColum is stored before the column test, so it holds the index of every edited column, not
    ''' only C01.
    ''' </summary>
    Private Sub DgvComponente_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvComponente.CellBeginEdit
        Dim sl_controlexistencia As String
        iColum = e.ColumnIndex
        lblTitCapa.Text = ""  ''inicializamos el titulo de la capa
        If iColum = C01.Index Then
            ' The add button is enabled only when the first entry of MovsCorrectos equals 1; IIf
            ' yields 1 or 0, which VB converts to True or False.
            tsbagregar.Enabled = IIf(MovsCorrectos(0) = 1, 1, 0)


            'Obtenemos el Componente de la Tabla sustitucionmulti buscando en la primer ocurrencia
            Dim sIdProducto As String
            ' The substitution check runs only for outgoing movements while g_EntradaMP is
            ' nonzero.
            If sMovimiento = "Salida" And g_EntradaMP <> 0 Then
                ' Reads configuration entry 42 for document type 102; only values 1 and 3 trigger
                ' the product lookup below.
                Dim m_sustmulti As String = iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 and ctipodoc=102", "I")
                'Solo si la consulta esta configurada para usar el ULTIMO componente
                If m_sustmulti = 1 Or m_sustmulti = 3 Then
                    'Extraemos el id del producto factura
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Single quotes in the product code are doubled so the code stays inside
                        ' the SQL string literal. This query orders by idprodp, so Top 1 returns
                        ' the lowest id; the admProductos query below has no ordering.
                        sIdProducto = iclsDevuelveDts.DevuelveValor("Top 1 st.idprodp", "sustitucionmulti st inner join mgw10005 p on st.idprodp = p.CIDPRODU01", "where p.CCODIGOP01 = '" & Convert.ToString(DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "' order by idprodp", "I")
                    Else
                        sIdProducto = iclsDevuelveDts.DevuelveValor("Top 1 st.idprodp", "sustitucionmulti st inner join admProductos p on st.idprodp = p.CIDPRODUCTO", "where p.CCODIGOPRODUCTO = '" & Convert.ToString(DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "I")
                    End If
                    'Verificando si el id del producto es DUMMY 
                    If sIdProducto = 0 Then
                        MsgBox("No se permite el consumo de un elemento Dummy", MsgBoxStyle.Critical)
                        DgvComponente.EndEdit()
                        Exit Sub
                    End If
                End If
            End If

            ' The stock-control code comes from the product catalog of the active system, matched
            ' by the product code in the current row's C01 cell.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sl_controlexistencia = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Convert.ToString(DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                sl_controlexistencia = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
            Else
                ' For any other system the string becomes "False", which matches none of the codes
                ' below, so the handler ends without opening a panel.
                sl_controlexistencia = False
            End If


            ' Code 17 is handled as lots and code 9 as pedimentos; both place their panel relative
            ' to the edited cell.
            If sl_controlexistencia = "17" Or sl_controlexistencia = "9" Then 'Si la Existencia se controla por lote,series o pedimentos  muestra panel de movimiento capas         
                Dim point As New Rectangle
                Dim iCoordenadaX As Integer
                iRenEnter = DgvComponente.CurrentRow.Index
                point = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
                Dim rec As Rectangle
                rec = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, False)
                ' With a cell displayed at X=400, Y=100, pnlDevLotes is placed at (223, 120) and
                ' pnlMovCapas at (473, 101).
                iCoordenadaX = point.X - 257

                ' AdminPAQ returns cannot take layer data, so the edit is cancelled and the
                ' handler stops before any panel is shown.
                If sMovimiento = "Entrada" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.Critical)
                        e.Cancel = True
                        DgvComponente.CancelEdit()
                        Exit Sub
                    End If
                    pnlDevLotes.Location = New Point(iCoordenadaX + 80, point.Y + 20)
                Else
                    ' For outgoing movements the first three columns become editable and the
                    ' add-layer button is shown.
                    tsbAgregaCapa.Visible = True
                    C01.ReadOnly = False
                    C02.ReadOnly = False
                    C03.ReadOnly = False
                    pnlMovCapas.Location = New Point(iCoordenadaX + 330, point.Y + 1) 'de 100
                End If
                ' For incoming movements the cell edit is cancelled and pnlDevLotes collects the
                ' lot or pedimento data instead; sTipoCapa tells the panel code which kind it is.
                If sl_controlexistencia = "17" And sMovimiento = "Entrada" Then 'manejo de existencia por lote
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                    sTipoCapa = "LOTES"
                    lblDevCapas.Text = "Asignación de Lotes"
                    pnlDevLotes.visible = IIf(OdbConnection.sTipoSistema = "AdminPAQ", 0, 1) 'de True
                    e.Cancel = True
                    DgvComponente.CancelEdit()
                ElseIf sl_controlexistencia = "9" And sMovimiento = "Entrada" Then 'Manejo de existencia por series
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                    sTipoCapa = "PEDIMENTOS"
                    lblDevCapas.Text = "Asignación de Pedimentos"
                    pnlDevLotes.visible = IIf(OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL", 1, 0) 'de True
                    e.Cancel = True
                    DgvComponente.CancelEdit()
                ElseIf sl_controlexistencia = "17" Then 'Manejo de Existencia por lotes
                    C01.HeaderText = "Lote"
                    C02.HeaderText = "F. Fabricación"
                    C03.HeaderText = "F. Caducidad"
                    C04.HeaderText = "Existencias"
                    sTipoCapa = "LOTES"
                    lblCapa.Text = "Asignación de Lotes"
                    C05.HeaderText = "Cantidad"
                    If DgvComponente.Item(C04.Index, DgvComponente.CurrentRow.Index).Value > 0 Then
                        pnlMovCapas.Visible = True
                    Else
                        MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else 'Manejor para series y pedimentos
                    C01.HeaderText = "Pedimento"
                    C02.HeaderText = "F. Pedimento"
                    C03.HeaderText = "No Aduana"
                    If sMovimiento = "Salida" Then
                        C04.HeaderText = "Disponible"
                        C04.ReadOnly = False
                    Else
                        C04.HeaderText = "Aduana"
                        C04.ReadOnly = True
                    End If
                    sTipoCapa = "PEDIMENTOS"
                    lblCapa.Text = "Asignación de Pedimentos"
                    C05.HeaderText = "Cantidad"
                    pnlMovCapas.visible = 1 'de True
                End If
                ' The detail group, the movement group and the menu are enabled here, while the
                ' series branch disables them while its panel is open.
                grbDetalle.Enabled = 1 'de True
                grbMovMp.Enabled = 1 'de True
                tstMenu.Enabled = 1 'de True

                ' llenarCapas receives the row values in a different order for each movement: code
                ' and C02 for outgoing, C04 and code for incoming. Afterwards the cells are
                ' reassigned from the same locals.
                If sMovimiento = "Salida" Then
                    Dim sCampVal As String = DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value
                    Dim sCampValDes As String = DgvComponente.Item(C02.Index, DgvComponente.CurrentRow.Index).Value
                    Call llenarCapas(sCampVal, sCampValDes, sTipoCapa)
                    DgvComponente.Item(C02.Index, DgvComponente.CurrentRow.Index).Value = sCampValDes 'Combo
                    DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value = sCampVal  'Codigos
                Else
                    Dim sCampValDes As String = DgvComponente.Item(C04.Index, DgvComponente.CurrentRow.Index).Value
                    Dim sCampVal As String = DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value
                    Call llenarCapas(sCampValDes, sCampVal, sTipoCapa)
                    DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value = sCampVal  'Codigos
                    DgvComponente.Item(C04.Index, DgvComponente.CurrentRow.Index).Value = sCampValDes  'Combo
                End If

                ' Focus moves to dgvCapas so typing continues in the layer grid.
                dgvCapas.Focus()

            ElseIf sl_controlexistencia = "4" Then 'Si la existencia se controla por Serie

                ' In AdminPAQ only the message is shown; the edit is neither cancelled nor ended
                ' here.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    MsgBox("No es posible devolver productos configurados con lotes, pedimentos y series", MsgBoxStyle.Critical)
                Else
                    Dim point As New Rectangle
                    Dim iCoordenadaX As Integer

                    point = New Rectangle
                    point = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
                    Dim rec As Rectangle
                    rec = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, False)
                    ' With a cell displayed at X=400, Y=700 the series panel lands at (375, 130);
                    ' BringToFront keeps it above sibling controls.
                    iCoordenadaX = point.X - 143

                    pnlSeries.BringToFront()
                    pnlSeries.Location = New Point(iCoordenadaX + 118, point.Y + -570) 'de 100 a - 576

                    ' At least one unit in C04 is required before the series panel opens;
                    ' otherwise nothing below runs.
                    If DgvComponente.Item(C04.Index, DgvComponente.CurrentRow.Index).Value >= 1 Then
                        pnlSeries.Visible = 1 'de True
                    Else
                        MsgBox("No hay suficientes existencias para realizar esta operación", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    ' The visibility is set again a few steps below with the opposite test, and
                    ' that later assignment remains: btnSelecTodo ends up visible only when
                    ' PnlAgregaMp is visible.
                    If PnlAgregaMp.Visible = 0 Then
                        btnSelecTodo.Visible = 1 'de True
                    Else
                        btnSelecTodo.Visible = 0 'de False
                    End If
                    ' While the series panel is open, the detail group, the movement group and the
                    ' menu are disabled.
                    grbDetalle.Enabled = 0 'de False
                    grbMovMp.Enabled = 0 'de False
                    tstMenu.Enabled = 0 'de False   
                    txtCantidadSerie.Text = ""
                    If PnlAgregaMp.Visible = 0 Then
                        btnSelecTodo.Visible = 0 'de False
                    Else
                        btnSelecTodo.Visible = 1 'de True
                    End If
                    tsbAgregarSerie.Visible = 1 'de True
                    cSerie.ReadOnly = 0 'de False
                    ' The current row is saved in iRenEnter before the series list is filled.
                    iRenEnter = DgvComponente.CurrentRow.Index
                    Dim sCampVal As String = DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value
                    Dim sCampValDes As String = DgvComponente.Item(C02.Index, DgvComponente.CurrentRow.Index).Value
                    ' llenarSeries gets the code and the C02 value; the cells are reassigned from
                    ' the locals afterwards, C02 first.
                    Call llenarSeries(sCampVal, sCampValDes)
                    DgvComponente.Item(C02.Index, DgvComponente.CurrentRow.Index).Value = sCampValDes
                    DgvComponente.Item(C01.Index, DgvComponente.CurrentRow.Index).Value = sCampVal
                    dgvSeries.Focus()

                End If
            ElseIf sl_controlexistencia = "28" Then 'Manejo de existencia por pallet
                ' The pallet, serie-lote and both pedimento codes each record the row, then call
                ' ponerCapasMultiples before visualizaPanelMultiple, passing the same control code
                ' to both.
                iRenEnter = DgvComponente.CurrentRow.Index
                Call ponerCapasMultiples(sl_controlexistencia)
                Call visualizaPanelMultiple(sl_controlexistencia)
            ElseIf sl_controlexistencia = "12" Then 'De Serie - Lote  
                iRenEnter = DgvComponente.CurrentRow.Index
                Call ponerCapasMultiples(sl_controlexistencia)
                Call visualizaPanelMultiple(sl_controlexistencia)
            ElseIf sl_controlexistencia = "20" Then 'Manejo de existencia por Pedimento
                iRenEnter = DgvComponente.CurrentRow.Index
                Call ponerCapasMultiples(sl_controlexistencia)
                Call visualizaPanelMultiple(sl_controlexistencia)
            ElseIf sl_controlexistencia = "25" Then 'Manejo de existencia por Pedimento
                iRenEnter = DgvComponente.CurrentRow.Index
                Call ponerCapasMultiples(sl_controlexistencia)
                Call visualizaPanelMultiple(sl_controlexistencia)
            End If

        End If

    End Sub
#End Region


End Class
