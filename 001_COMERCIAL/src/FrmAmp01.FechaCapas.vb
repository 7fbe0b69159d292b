' Places and fills the popup editors that assign layers to the current component row: lots,
' pedimentos or serial numbers. capas picks the popup by product type code. "17" and "9" open
' pnlMovCapas with column headers for lots or pedimentos, "4" opens pnlSeries, and any other code
' does nothing. ponerdtpicker lays a date picker over the current cell of the layer grid. Both
' methods read the form-level values sTipoCapa and sMovimiento and position controls from the
' CurrentCell rectangle.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

#Region "DECLARACIONES"
#End Region
#Region "FUNCIONES/PROCEDIMIENTOS"
    Private Sub ponerdtpicker()
        Try
            Dim x As Integer
            ' The return-date picker on dgvDevCapas is used only for lot entries; every other
            ' combination uses dtpFechaProd over dgvCapas.
            If sTipoCapa = "LOTES" And sMovimiento = "Entrada" Then
                r = dgvDevCapas.GetCellDisplayRectangle(dgvDevCapas.CurrentCell.ColumnIndex, dgvDevCapas.CurrentCell.RowIndex, True)
                dgvDevCapas.GetCellDisplayRectangle(dgvDevCapas.CurrentCell.ColumnIndex, dgvDevCapas.CurrentCell.RowIndex, True)
                dtpFechaDev.Width = r.Width
                ' Because the width was just set to r.Width, x always equals r.X. For example,
                ' with r.X = 40 the picker lands at X = 203 and Y = r.Y + 5.
                x = r.X + r.Width - dtpFechaDev.Width
                dtpFechaDev.Location = New Point((x + 163), (r.Y + 5))
                dtpFechaDev.Visible = True
                ' The value resets to the current date and time each time the picker is shown.
                dtpFechaDev.Value = Now
                dtpFechaDev.Focus()
            Else
                r = dgvCapas.GetCellDisplayRectangle(dgvCapas.CurrentCell.ColumnIndex, dgvCapas.CurrentCell.RowIndex, True)
                dgvCapas.GetCellDisplayRectangle(dgvCapas.CurrentCell.ColumnIndex, dgvCapas.CurrentCell.RowIndex, True)
                dtpFechaProd.Width = r.Width
                x = r.X + r.Width - dtpFechaProd.Width
                dtpFechaProd.Location = New Point((x + 163), (r.Y + 5))
                dtpFechaProd.Visible = True
                dtpFechaProd.Value = Now
                dtpFechaProd.Focus()
            End If

        Catch ex As Exception
            ' Any error, such as having no current cell, is only reported, and the picker keeps
            ' its previous state.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub capas(ByRef sTipoProd)
        ' The type code comes in untyped and is compared as text, so the number 17 and the string
        ' "17" both match.
        If sTipoProd = "17" Or sTipoProd = "9" Then
            Dim r As New Rectangle                                                                                                           'Devuelve las coordenadas de la celda donde el puntero del Mouse a dado click
            Dim sCapa As String
            r = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)        'Ahora Desde el DatagridView Solicita el RECTANGULO 
            DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)            'Ahora Desde el DatagridView Solicita el RECTANGULO 
            Dim X As Integer
            X = r.X - 120
            ' The net horizontal shift is +55 pixels. With r.X = 200 the panel goes to X = 255 and
            ' Y = r.Y + 43.
            pnlMovCapas.Location = New Point((X + 175), (r.Y + 43))
            If sTipoProd = "17" Then
                C01.HeaderText = "Lote"
                C02.HeaderText = "F. Fabricación"
                C03.HeaderText = "F. Caducidad"
                C04.HeaderText = "Existencias"
                ' sCapa tells llenarCapas which kind of layer to load.
                sCapa = "LOTES"
                lblCapa.Text = "Asignación de Lotes"
            Else
                C01.HeaderText = "Pedimento"
                C02.HeaderText = "F. Pedimento"
                C03.HeaderText = "Aduana"
                C04.HeaderText = "Disponible"
                sCapa = "PEDIMENTOS"
                lblCapa.Text = "Asignación de Pedimentos"
            End If
            C05.HeaderText = "Cantidad"
            pnlMovCapas.Visible = True
            grbDetalle.Enabled = True
            grbMovMp.Enabled = True
            tstMenu.Enabled = True
            ' On an exit, the folio and layer name in columns 9 and 10 feed llenarCapas. The
            ' variables are then written back to those same cells.
            If sMovimiento = "Salida" Then
                Dim sFolio As String = DgvComponente.Item(9, DgvComponente.CurrentRow.Index).Value
                Dim sNomCapa As String = DgvComponente.Item(10, DgvComponente.CurrentRow.Index).Value
                llenarCapas(sFolio, sNomCapa, sCapa)
                DgvComponente.Item(10, DgvComponente.CurrentRow.Index).Value = sNomCapa
                DgvComponente.Item(9, DgvComponente.CurrentRow.Index).Value = sFolio
            Else
                ' On an entry, the grid starts empty so new layers can be typed in.
                dgvCapas.Rows.Clear()
            End If
            dgvCapas.Focus()
        ElseIf sTipoProd = "4" Then
            Dim r As New Rectangle                                                                                                           'Devuelve las coordenadas de la celda donde el puntero del Mouse a dado click
            r = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)      'Ahora Desde el DatagridView Solicita el RECTANGULO 
            DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)          'Ahora Desde el DatagridView Solicita el RECTANGULO 
            Dim X As Integer
            X = r.X - 120
            ' The net shift here is +56 pixels horizontally and +38 vertically, slightly different
            ' from the layer panel.
            pnlSeries.Location = New Point((X + 176), (r.Y + 38))
            pnlSeries.Visible = True
            ' The select-all button appears only while the add-material panel is open.
            If PnlAgregaMp.Visible = True Then
                btnSelecTodo.Visible = True
            Else
                btnSelecTodo.Visible = False
            End If
            grbDetalle.Enabled = True
            grbMovMp.Enabled = True
            tstMenu.Enabled = True
            ' Column 11 and column 9 feed llenarSeries, and afterwards they are written back to
            ' the row.
            Dim sNumMovDet As String = DgvComponente.Item(11, DgvComponente.CurrentRow.Index).Value
            Dim sFolio As String = DgvComponente.Item(9, DgvComponente.CurrentRow.Index).Value
            llenarSeries(sNumMovDet, sFolio)
            DgvComponente.Item(9, DgvComponente.CurrentRow.Index).Value = sFolio
            DgvComponente.Item(11, DgvComponente.CurrentRow.Index).Value = sNumMovDet
            ' Focus moves into the series grid so the user can pick serials at once.
            dgvSeries.Focus()
        End If
    End Sub
#End Region
End Class
