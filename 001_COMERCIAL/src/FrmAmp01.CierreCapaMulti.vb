' Adds the closing check, the multi-layer (series and lot) capture panel and the component-grid
' and raw-material-code handlers to the FrmAmp01 form. FormClosing asks for confirmation when
' nothing is saved (bGrabado = 0) and there are unsupplied components or captured entries.
' ToolStripButton6 opens pnlCapasMulti for the row held in iRenEnter. btnMulti_Click then picks a
' series through catalogoF3, loads its data and fills the current dgvCapaMulti row. The query
' strings are built by concatenation, with single quotes doubled so that codes containing an
' apostrophe stay inside the SQL literal.
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether closing would lose work; with bGrabado other than 0 it never asks and the
    ''' form closes freely.
    ''' </summary>
    Private Sub FrmAmp01_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim bCerrar As Boolean = False

        If bGrabado = 0 Then

            If DgvComponente.Rows.Count > 0 Then

                Dim iContador As Double = 0
                ' Stops one row short of the end, so the grid's last row is never summed; with a
                ' single row the loop does not run.
                For iRen = 0 To DgvComponente.Rows.Count - 2
                    ' Rows whose column13 is "M" add nothing. Example: non-"M" rows with pending 5
                    ' and 0 give iContador = 5, which is above 0 and triggers the question.
                    If DgvComponente.Item("column13", iRen).Value <> "M" Then

                        iContador += DgvComponente.Item("cpendientesurtirmp1", iRen).Value
                    End If

                Next

                If iContador > 0 Then
                    bCerrar = True
                End If
            End If
            ' Any row at all in DgvEntradas is enough to ask, whatever its contents.
            If DgvEntradas.Rows.Count > 0 Then
                bCerrar = True
            End If
        End If

        If bCerrar Then
            ' No cancels the close and the form stays open.
            If MsgBox("Deseas salir del módulo sin guardar cambios", vbYesNo) = MsgBoxResult.No Then
                e.Cancel = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the form into multi-layer capture: only the panel, grbMovMp and the add button stay
    ''' usable while the main menu and the detail group are locked.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        pnlCapasMulti.Visible = True
        grbDetalle.Enabled = False
        grbMovMp.Enabled = True
        tstMenu.Enabled = False
        tsbagregar.Enabled = True

        ' Resets the pending quantity of the row being captured (iRenEnter) to zero, written with
        ' iDecimal decimals, a leading zero, parentheses for negatives and no digit grouping.
        DgvComponente.Item("cpendientesurtirmp1", iRenEnter).Value = FormatNumber(0, iDecimal, TriState.True, TriState.True, TriState.False)
    End Sub

    Private Sub dgvCapaMulti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellContentClick

    End Sub

    Private Sub txtCodMp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodMp.KeyDown
        ' And binds tighter than Or, so this reads as F3 or a key value from 112 to 122 (F1
        ' through F11). Any of those function keys therefore opens the search with BbanderaF3 = 1;
        ' every other key resets it to 0.
        If e.KeyCode = Keys.F3 Or e.KeyValue < 112 = False And e.KeyValue > 122 = False Then
            BbanderaF3 = 1
            buscaMP()
        Else

            BbanderaF3 = 0

        End If
    End Sub

    Private Sub DgvComponente_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvComponente.CellClick
        Try
            ' An empty grid has no current row, so the later lookups would fail.
            If DgvComponente.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Only column 13 depends on the product's stock-control type. The table and field
            ' names differ between the AdminPAQ and the other database layout, and the code comes
            ' from the clicked grid's current row.
            If e.ColumnIndex = 13 Then
                If iclsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"),
                      IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Replace(Convert.ToString(DgvComponente.Item("ccodigop01_emision", DgvComponente.CurrentRow.Index).Value), "'", "''") & "'", "I") = 3 Then
                    ' Control type 3 shows the grid button and makes Column14 editable. Any other
                    ' type hides the button and locks the column, while clicks on other columns
                    ' only show the button.
                    ponerBoton()
                    Column14.ReadOnly = False
                Else

                    btnGrid.Visible = False
                    Column14.ReadOnly = True
                End If

            Else

                btnGrid.Visible = True

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Chooses a series for the product of the row being captured and copies its data into the
    ''' current dgvCapaMulti row. It then appends a new row for the next series.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        Dim tablaDatos As DataTable
        Try
            Dim serie As String = Nothing
            Dim iControlExi As Integer
            If sTipoSistema = "AdminPAQ" Then

                serie = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CIDSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item("cproducto", iRenEnter).Value), "'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                tablaDatos = iclsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                iControlExi = iclsDevuelveDts.DevuelveValor("", "", "", "")
            Else
                ' For an "Entrada" movement, the lookup is narrowed to series already tied to
                ' movements whose CTEXTOEXTRA1 equals the production order in txtOrdProd, for the
                ' product in the cproducto cell.
                If sMovimiento = "Entrada" Then
                    serie = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "M32.CIDSERIE", "admMovimientos M10 inner join admMovimientosSerie M36 on M10.CIDMOVIMIENTO=M36.CIDMOVIMIENTO " &
                                                  " inner join admNumerosSerie M32 on M36.CIDSERIE=M32.CIDSERIE", "where CIDDOCUMENTODE=33 and CTEXTOEXTRA1='" & Replace(txtOrdProd.Text, "'", "''") & "' and M10.CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item("cproducto", iRenEnter).Value), "'", "''") & "'", "S") & " and ", FrmGen002_Busquedas)
                    tablaDatos = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,cidserie", "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto", "where CNUMEROSERIE='" & Replace(serie, "'", "''") & "' and ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item("cproducto", iRenEnter).Value), "'", "''") & "'", 1).Tables(0)
                Else

                    ' Otherwise only series with CESTADO=1 are offered. The product is taken from
                    ' the ccodigopromateria cell when banAgregaMp is 0, or from txtCodMp when a
                    ' raw material is being added.
                    If banAgregaMp = 0 Then
                        serie = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CIDSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item("ccodigopromateria", iRenEnter).Value), "'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                        tablaDatos = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,cidserie", "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto", "where CNUMEROSERIE='" & Replace(serie, "'", "''") & "' and ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item("ccodigopromateria", iRenEnter).Value), "'", "''") & "'", 1).Tables(0)
                    Else
                        serie = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CIDSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(txtCodMp.Text, "'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                        tablaDatos = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,cidserie", "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto", "where CNUMEROSERIE='" & Replace(serie, "'", "''") & "' and ccodigoproducto='" & Replace(txtCodMp.Text, "'", "''") & "'", 0).Tables(0)
                    End If


                End If

                ' The stock-control type of the chosen series' product decides below which columns
                ' get filled.
                iControlExi = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admNumerosSerie M36 inner join admProductos M05 on M36.CIDPRODUCTO=M05.CIDPRODUCTO", "where CNUMEROSERIE='" & Replace(serie, "'", "''") & "'", "I")
            End If

            ' Compares against every row except the last. A repeated series blanks cnumeroserie,
            ' hides btnMulti and leaves without adding a row.
            If dgvCapaMulti.Rows.Count > 0 Then
                For i = 0 To dgvCapaMulti.Rows.Count - 2
                    If serie = dgvCapaMulti.Item("cserie", i).Value Then
                        MsgBox("La serie ya se ecuentra dentro de la colección", vbExclamation)
                        dgvCapaMulti.Item("cnumeroserie", dgvCapaMulti.CurrentRow.Index).Value = ""
                        btnMulti.Visible = False

                        Exit Sub
                    End If
                Next
            End If

            ' If the series query returned no rows, reading tablaDatos(0) raises an exception and
            ' the Catch only shows its message.
            dgvCapaMulti.Item("cserie", dgvCapaMulti.CurrentRow.Index).Value = serie
            ' Values are read by position in the selected column list: 0 pedimento, 1 pedimento
            ' date, 2 lot, 3 manufacture date, 4 expiry date, 5 series id.
            If iControlExi = 2 Then
                dgvCapaMulti.Item("clote", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(1)
                dgvCapaMulti.Item("csellomatriz", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(2)
                dgvCapaMulti.Item("cnumerooa", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(3)
                dgvCapaMulti.Item("cfechaOA", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(4)
                dgvCapaMulti.Item("cmarca", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(5)
                dgvCapaMulti.Item("cestilos", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(6)
                dgvCapaMulti.Item("ibastanteproducto", dgvCapaMulti.CurrentRow.Index).Value = 1
            ElseIf iControlExi = 1 Then

                dgvCapaMulti.Item("cfechafabricacion", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(3)
                dgvCapaMulti.Item("cfechacaducidad", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(4)
                dgvCapaMulti.Item("cnumerolote", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(2)
                dgvCapaMulti.Item("iBastanteProducto", dgvCapaMulti.CurrentRow.Index).Value = 0
            Else

                dgvCapaMulti.Item("CNumeroPedimento", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(0)
                dgvCapaMulti.Item("dFechapedimento", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(1)
                dgvCapaMulti.Item("dfechafabricacion", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(3)
                dgvCapaMulti.Item("dfechacaducidad", dgvCapaMulti.CurrentRow.Index).Value = tablaDatos(0)(4)
                dgvCapaMulti.Item("ilote", dgvCapaMulti.CurrentRow.Index).Value = 2
            End If

            btnMulti.Visible = False
            ' The added row becomes the target for the next series, and btnMulti stays hidden
            ' until it is shown again.
            dgvCapaMulti.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
