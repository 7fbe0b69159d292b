' Shows a floating panel where several layers or series are picked for the raw-material row
' iRenEnter of dgvMateriaPrima. visualizaPanelMultiple opens the panel, locks PnlRango and fills
' dgvCapaMulti either with one blank row or with the stock layers queried for that row's product
' and warehouse. A click in column 1 places btnMulti over the clicked cell; pressing it runs
' catalogoF3, which passes the query parts to a search form through shared OdbConnection fields
' and reads the chosen key back from FrmGen002_Busquedas.GCodigo. btnMulti_Click then fills the
' current row from that key and appends a new blank row. The wait cursor set on opening is reset
' in this file only by tsbCancelarMult_Click, which also hides the panel and unlocks PnlRango.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any stipo other than "25" gives one empty row and hides btnMulti; "25" loads the stored
    ''' layers and shows the button.
    ''' </summary>
    Private Sub visualizaPanelMultiple(ByVal stipo As String)
        'para cada renglon de la materia prima o producto
        Cursor = Cursors.WaitCursor
        Try
            pnlCapasMulti.Location = New Point(96, 21)
            ' PnlRango stays disabled until the panel is cancelled, so input goes only to the
            ' panel.
            PnlRango.Enabled = False
            pnlCapasMulti.BringToFront()
            pnlCapasMulti.Visible = True
            ' Clearing first keeps rows from an earlier opening out of the grid for this row.
            dgvCapaMulti.Rows.Clear()
            If stipo <> "25" Then   'lotes y series
                dgvCapaMulti.Rows.Add()
                btnMulti.Visible = False '1 siguiente 0 ingresar
            Else
                btnMulti.Visible = True
                Dim TDtsCapas As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    TDtsCapas = iclsDevuelveDts.DevuelveDTS("", "", "", ConexionModo).Tables(0)
                Else
                    ' The product code comes from column 0 and the warehouse code from column 1 of
                    ' row iRenEnter; each single quote is doubled, so O'B becomes O''B inside the
                    ' SQL literal.
                    TDtsCapas = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,cidcapa", "admcapasproducto M25 inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen",
                                                                        "where ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value).Replace("'", "''") & "' and ccodigoalmacen='" & Convert.ToString(dgvMateriaPrima.Item(1, iRenEnter).Value).Replace("'", "''") & "'", ConexionModo).Tables(0)
                    For I = 0 To TDtsCapas.Rows.Count - 1
                        ' Column 1 gets the raw existence (field 5), column 2 the lot (field 2),
                        ' column 3 the pedimento (field 0), column 4 its date (field 1) and column
                        ' 5 the manufacture date (field 3). Column 6 gets the existence formatted
                        ' to iDecimalesUnidades places, column 7 gets zero in the same format and
                        ' column 8 gets cidcapa (field 6); with 2 places, 12.5 shows as 12.50
                        ' beside 0.00.
                        dgvCapaMulti.Rows.Add("", TDtsCapas(I)(5), TDtsCapas(I)(2), TDtsCapas(I)(0), TDtsCapas(I)(1), TDtsCapas(I)(3), FormatNumber(TDtsCapas(I)(5), OdbConnection.iDecimalesUnidades), FormatNumber(0, OdbConnection.iDecimalesUnidades), TDtsCapas(I)(6))
                    Next
                End If
            End If
        Catch ex As Exception
            ' On error the panel stays open with whatever rows were added before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub dgvCapaMulti_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCapaMulti.CellClick
        Application.DoEvents()
        ' Only column 1 gets the button; a click in any other column hides it.
        If e.ColumnIndex = 1 Then
            ponerBoton2()
        Else
            btnMulti.Visible = False
        End If
    End Sub
    Private Sub ponerBoton2()

        Application.DoEvents()
        Dim das As Integer

        'obtener la posicion X,Y de la celda 
        Dim rec As Rectangle = New Rectangle()

        ' Passing True clips the rectangle to the visible part of the cell, so the button lands
        ' where the cell is drawn.
        rec = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, True)
        Dim recColumn As Rectangle = New Rectangle()
        recColumn = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, False)

        btnMulti.Size = New Point(90, 25)
        ' This right-aligns the button in the cell: with X=200 and Width=120, das=200+120-90=230,
        ' so both right edges meet at 320.
        das = rec.X + rec.Width - btnMulti.Width

        btnMulti.Location = New Point(das, rec.Y + 1)
        btnMulti.Visible = True
    End Sub
    Private Sub tsbCancelarMult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelarMult.Click
        Cursor = Cursors.Default
        ' Rows in dgvCapaMulti are kept, so reopening goes through visualizaPanelMultiple, which
        ' clears them.
        PnlRango.Enabled = True
        pnlCapasMulti.Visible = False
    End Sub
    Private Sub btnMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        Application.DoEvents()
        Try
            Dim TDtsCapas As DataTable
            Dim SCLAVEREG As String = Nothing
            Dim Lserie As Integer
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                SCLAVEREG = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CIDSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(1, iRenEnter).Value).Replace("'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                TDtsCapas = iclsDevuelveDts.DevuelveDTS("", "", "", ConexionModo).Tables(0)
                Lserie = iclsDevuelveDts.DevuelveValor("", "", "", "")

            Else
                ' The search lists series from movements with CIDDOCUMENTODE 33 whose CTEXTOEXTRA1
                ' matches column 1 of the material row, limited to the product id found from the
                ' code in column 2.
                SCLAVEREG = catalogoF3("M32.CIDSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CNUMEROSERIE", "admMovimientos M10 inner join admMovimientosSerie M36 on M10.CIDMOVIMIENTO=M36.CIDMOVIMIENTO " & _
                                       " inner join admNumerosSerie M32 on M36.CIDSERIE=M32.CIDSERIE", "where CIDDOCUMENTODE=33 and CTEXTOEXTRA1='" & Convert.ToString(dgvMateriaPrima.Item(1, iRenEnter).Value).Replace("'", "''") & "' and M10.CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(2, iRenEnter).Value).Replace("'", "''") & "'", "S") & " and ", FrmGen002_Busquedas)
                ' SCLAVEREG goes unquoted into the numeric CIDSERIE condition here and in the next
                ' query.
                TDtsCapas = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,cidserie", "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto", "where CIDSERIE=" & SCLAVEREG & " and ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value).Replace("'", "''") & "'", ConexionModo).Tables(0)
                ' The CCONTROLEXISTENCIA value decides below which grid columns get the series
                ' data.
                Lserie = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admNumerosSerie M36 inner join admProductos M05 on M36.CIDPRODUCTO=M05.CIDPRODUCTO", "where CIDSERIE=" & SCLAVEREG & "", "I")
            End If
            If dgvCapaMulti.Rows.Count > 0 Then
                For i = 0 To dgvCapaMulti.Rows.Count - 1
                    ' Column 2 of every row is compared with the new key. On a match, column 1 of
                    ' the current row is cleared and the method leaves without adding a row.
                    If SCLAVEREG = dgvCapaMulti.Item(2, i).Value Then
                        MsgBox("La serie ya se ecuentra dentro de la colección", vbOKOnly + vbInformation)
                        dgvCapaMulti.Item(1, dgvCapaMulti.CurrentRow.Index).Value = ""
                        btnMulti.Visible = False
                        Exit Sub
                    End If
                Next
            End If
            dgvCapaMulti.Item(2, dgvCapaMulti.CurrentRow.Index).Value = SCLAVEREG
            ' Every branch reads row 0, so the series query must return a row. With 1, the six
            ' fields go in query order to columns 3 to 8. With 3, the pedimento goes to column 4,
            ' its date to column 8 and the lot to column 3. Any other value fills columns 3 to 6
            ' only. Column 9 is set to 1 in all three cases.
            If Lserie = 1 Then
                dgvCapaMulti.Item(3, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(0)
                dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(1)
                dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(2)
                dgvCapaMulti.Item(6, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(3)
                dgvCapaMulti.Item(7, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(4)
                dgvCapaMulti.Item(8, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(5)
                dgvCapaMulti.Item(9, dgvCapaMulti.CurrentRow.Index).Value = 1
            ElseIf Lserie = 3 Then
                dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(0)
                dgvCapaMulti.Item(8, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(1)
                dgvCapaMulti.Item(3, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(2)
                dgvCapaMulti.Item(9, dgvCapaMulti.CurrentRow.Index).Value = 1
            Else
                dgvCapaMulti.Item(3, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(0)
                dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(1)
                dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(2)
                dgvCapaMulti.Item(6, dgvCapaMulti.CurrentRow.Index).Value = TDtsCapas(0)(3)
                dgvCapaMulti.Item(9, dgvCapaMulti.CurrentRow.Index).Value = 1
            End If
            btnMulti.Visible = False
            ' The new blank row takes the next selection, so several series can be collected.
            dgvCapaMulti.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Only f's type-specific setup depends on its name; the result is always read from
    ''' FrmGen002_Busquedas.GCodigo.
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As System.Windows.Forms.Form) As String
        Application.DoEvents()
        Try
            Dim rec As Rectangle = New Rectangle()
            Dim pt As Point = New Point()
            pt.X = rec.X
            pt.Y = rec.Y
            ' A default rectangle is (0,0), so pt becomes the screen position of the grid's
            ' top-left corner.
            pt = dgvCapaMulti.PointToScreen(pt)

            catalogoF3 = ""
            f.StartPosition = FormStartPosition.Manual
            If f.Name = "FrmGen002_Busquedas" Then
                OdbConnection.GCampo1 = cmp1
                OdbConnection.GCampo2 = cmp2
                OdbConnection.GCampo3 = cmp3
                OdbConnection.Gtabla = tbl
                OdbConnection.GCondicion = cond
                f.Left = pt.X
                ' For pt.Y=300, Top is 300+34-252=82; for pt.Y=200, Top is 473, which places the
                ' form below the grid.
                If pt.Y > 268 Then
                    f.Top = pt.Y + 34 - 252
                Else
                    f.Top = pt.Y + 273
                End If
            Else
                f.Left = pt.X + 74
                ' Both branches give pt.Y+15, since 39-24 is 15.
                If pt.Y < 400 Then
                    f.Top = pt.Y + 39 - 24
                Else
                    f.Top = pt.Y + 15
                End If
                ' Other forms receive only column 2 of the current material row in GCampo1.
                OdbConnection.GCampo1 = dgvMateriaPrima.Item(2, dgvMateriaPrima.CurrentRow.Index).Value.ToString.Trim
            End If
            ' The dialog is modal, so GCodigo is read only after the user closes it.
            f.ShowDialog()
            catalogoF3 = FrmGen002_Busquedas.GCodigo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
End Class
