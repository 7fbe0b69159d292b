' Handles the multiple-layer assignment panel. Pressing F3 on column 1 of dgvMateriaPrima reads
' the product's control code, and for codes 28, 12, 20 or 25 it sets which dgvCapaMulti columns
' show and opens pnlCapasMulti. For code 25 the panel lists one row per stored layer of the
' product and warehouse. For the other codes it starts with one blank row, which btnMulti fills
' from a serial picked through catalogoF3 before adding a fresh row. All steps share iRenEnter,
' the dgvMateriaPrima row captured on F3, and sTipoSistema, which selects the column positions and
' queries used. PnlRango stays disabled while the panel is open, until tsbCancelarMult enables it
' again.
Imports System.Linq
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Private Sub dgvMateriaPrima_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMateriaPrima.KeyDown
        Dim iNumCol As Integer
        Dim sTipo As String = Nothing
        Try
            If e.KeyCode = Keys.F3 Then
                iNumCol = dgvMateriaPrima.CurrentCell.ColumnIndex
                ' The row index is kept in iRenEnter so the panel and btnMulti keep working on
                ' this product even if the grid selection later moves.
                iRenEnter = dgvMateriaPrima.CurrentRow.Index
                If iNumCol = 1 Then
                    ' The product code comes from column 1 in this branch and from column 0 in the
                    ' other. Single quotes are doubled so the code fits inside the quoted where
                    ' clause. If sTipoSistema matches neither value, sTipo stays Nothing, which
                    ' equals none of the four codes, so the panel stays closed.
                    If sTipoSistema = "AdminPAQ" Then
                        sTipo = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Replace(Convert.ToString(dgvMateriaPrima.Item(1, dgvMateriaPrima.CurrentRow.Index).Value), "'", "''") & "'", "S").Trim
                    ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                        sTipo = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(Convert.ToString(dgvMateriaPrima.Item(0, dgvMateriaPrima.CurrentRow.Index).Value), "'", "''") & "'", "S").Trim
                    End If
                    ' Columns and title are configured first, then the panel is opened and its
                    ' rows are loaded.
                    If sTipo = "28" Or sTipo = "12" Or sTipo = "20" Or sTipo = "25" Then
                        ponerCapasMultiples(sTipo)
                        visualizaPanelMultiple(sTipo)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error is shown as a critical message, and the key press has no further effect.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides the layer grid's columns and sets its title for one of four codes. cCantidadM
    ''' is visible in all four cases. Any other code leaves the columns and title unchanged.
    ''' </summary>
    Private Sub ponerCapasMultiples(ByVal sTipoCapa As String)
        'pedimento,lote,serie,fabricacion fecha y caducidad
        If sTipoCapa = "28" Then
            cSerieM.Visible = True
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = True
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de lote, serie y pedimento"
            'pedimento y serie 
        ElseIf sTipoCapa = "12" Then
            cSerieM.Visible = True
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = False
            cFabricacionM.Visible = False
            cCaducidadM.Visible = False
            cDisponibleM.Visible = False
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de serie y pedimento"
            'lote yserie
        ElseIf sTipoCapa = "20" Then
            cSerieM.Visible = True
            cPedimentoM.Visible = False
            cFechaM.Visible = False
            cLoteM.Visible = True
            cFabricacionM.Visible = False
            cCaducidadM.Visible = False
            cDisponibleM.Visible = False
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de serie y lote"
            'pedimento y lote 
        ElseIf sTipoCapa = "25" Then
            cSerieM.Visible = False
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = True
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de lote y pedimento"
        End If
    End Sub
    Private Sub visualizaPanelMultiple(ByVal stipo As String)
        Dim odt As DataTable
        Try
            ' The panel is placed at a fixed point and brought to the front, and PnlRango is
            ' disabled so it can't be used while the panel is open.
            pnlCapasMulti.Location = New Point(481, 2)
            PnlRango.Enabled = False
            pnlCapasMulti.BringToFront()
            pnlCapasMulti.Visible = True
            ' The grid is rebuilt from scratch on each opening, so rows from an earlier session
            ' are dropped.
            dgvCapaMulti.Rows.Clear()
            ' Codes other than 25 start with one blank row for btnMulti to fill. Code 25 lists
            ' existing layers instead and hides btnMulti, so no serial is picked for it.
            If stipo <> "25" Then
                dgvCapaMulti.Rows.Add()
                btnMulti.Visible = True
            Else
                btnMulti.Visible = False
                If sTipoSistema = "AdminPAQ" Then
                    ' In this branch the returned table is read, but no rows are added to the
                    ' grid.
                    odt = iclsDevuelveDts.DevuelveDTS("", "", "", 1).Tables(0)
                Else
                    ' Layers are filtered by the product code in column 0 and the warehouse code
                    ' in column 4 of the iRenEnter row.
                    odt = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,cidcapa", "admcapasproducto M25 inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen", "where ccodigoproducto='" & Replace(Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value), "'", "''") & "' and ccodigoalmacen='" & Replace(Convert.ToString(dgvMateriaPrima.Item(4, iRenEnter).Value), "'", "''") & "'", 2).Tables(0)
                    For k = 0 To odt.Rows.Count - 1
                        ' Column 0 is left blank, columns 1 to 5 take the first five fields, and
                        ' column 8 takes cidcapa. Column 6 shows the stock with iDecimalesUnidades
                        ' decimals and digit grouping, and column 7 starts at zero. Example: with
                        ' 2 decimals and stock 1234.5, an en-US culture shows "1,234.50" and
                        ' "0.00".
                        dgvCapaMulti.Rows.Add("", odt(k).Item(0), odt(k).Item(1), odt(k).Item(2), odt(k).Item(3), odt(k).Item(4), FormatNumber(odt(k).Item(5), iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.True), FormatNumber(0, iDecimalesUnidades), odt(k).Item(6))
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Undoes the panel state set in visualizaPanelMultiple. The grid rows stay until the next
    ''' opening clears them.
    ''' </summary>
    Private Sub tsbCancelarMult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelarMult.Click
        PnlRango.Enabled = True
        pnlCapasMulti.Visible = False
    End Sub
    Private Sub btnMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        Dim odt As DataTable
        Dim SWHERE As String = Nothing
        Dim iExistencia As Integer
        Try
            If sTipoSistema = "AdminPAQ" Then
                ' catalogoF3's result lands in SWHERE, which is stored in column 0 and used for
                ' duplicate checks. The two branches swap the order of CIDSERIE and CNUMEROSERIE
                ' and read the product code from column 1 or column 0. Only serials with CESTADO=1
                ' are offered, and the filter ends in "and ".
                SWHERE = catalogoF3("CNUMEROSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CIDSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(Convert.ToString(dgvMateriaPrima.Item(1, iRenEnter).Value), "'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                odt = iclsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                iExistencia = iclsDevuelveDts.DevuelveValor("", "", "", "")
            Else
                SWHERE = catalogoF3("CIDSERIE", "CNUMEROLOTE + '-->' + CPEDIMENTO", "CNUMEROSERIE", "admNumerosSerie", "where CIDPRODUCTO=" & iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & Replace(Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value), "'", "''") & "'", "S") & " and CESTADO=1 and ", FrmGen002_Busquedas)
                ' Field order, used by the mapping below: 0 CPEDIMENTO, 1 CFECHAPEDIMENTO, 2
                ' CNUMEROLOTE, 3 CFECHAFABRICACION, 4 CFECHACADUCIDAD, 5 cidserie.
                odt = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,cidserie", "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto", "where CIDSERIE='" & Replace(SWHERE, "'", "''") & "' and ccodigoproducto='" & Replace(Convert.ToString(dgvMateriaPrima.Item(0, iRenEnter).Value), "'", "''") & "'", 5).Tables(0)
                ' The "I" result is stored as an Integer, and it selects which grid columns
                ' receive which fields.
                iExistencia = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admNumerosSerie M36 inner join admProductos M05 on M36.CIDPRODUCTO=M05.CIDPRODUCTO", "where CIDSERIE='" & Replace(SWHERE, "'", "''") & "'", "I")
            End If
            'buscamos si ya existe la serie para evitar repetirla ,e la columna tres del grid de capas
            If dgvCapaMulti.Rows.Count > 0 Then
                ' Every row is scanned, including the current one. If a row already holds the same
                ' value in column 0, the current row's column 0 is cleared, btnMulti stays visible
                ' for another pick, and the method exits before any new row is added.
                For kx = 0 To dgvCapaMulti.Rows.Count - 1
                    If SWHERE = dgvCapaMulti.Item(0, kx).Value Then
                        MsgBox("La serie ya se ecuentra dentro de la colección", MsgBoxStyle.OkOnly)
                        dgvCapaMulti.Item(0, dgvCapaMulti.CurrentRow.Index).Value = ""
                        btnMulti.Visible = True
                        Exit Sub
                    End If
                Next
            End If
            dgvCapaMulti.Item(0, dgvCapaMulti.CurrentRow.Index).Value = SWHERE
            If iExistencia = 1 Then
                ' odt(0) reads the first row, so an empty result raises an error that the Catch
                ' shows. For value 1: column 1 gets CPEDIMENTO, columns 4 and 6 get
                ' CFECHAPEDIMENTO, column 5 gets CNUMEROLOTE, column 8 gets cidserie, and column 7
                ' ends as 1.
                dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(2)
                dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(1)
                dgvCapaMulti.Item(1, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(0)
                dgvCapaMulti.Item(6, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(1)
                dgvCapaMulti.Item(7, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(4)
                dgvCapaMulti.Item(8, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(5)
                dgvCapaMulti.Item(7, dgvCapaMulti.CurrentRow.Index).Value = 1
                'serie y lote
            ElseIf iExistencia = 9 Then
                ' For value 9: column 4 gets CNUMEROLOTE, column 5 gets CFECHAPEDIMENTO, and
                ' column 6 gets CPEDIMENTO.
                dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(2)
                dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(1)
                dgvCapaMulti.Item(6, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(0)
                dgvCapaMulti.Item(7, dgvCapaMulti.CurrentRow.Index).Value = 1
                'pedimento y serie
            Else
                ' Any other value, including 0: column 1 gets CFECHAPEDIMENTO, column 2 gets
                ' CPEDIMENTO, column 6 gets CFECHACADUCIDAD, and column 8 gets cidserie.
                dgvCapaMulti.Item(1, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(1)
                dgvCapaMulti.Item(2, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(0)
                dgvCapaMulti.Item(6, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(4)
                dgvCapaMulti.Item(8, dgvCapaMulti.CurrentRow.Index).Value = odt(0).Item(5)
                dgvCapaMulti.Item(7, dgvCapaMulti.CurrentRow.Index).Value = 1
            End If
            ' After a successful pick the button hides and a blank row is appended for the next
            ' entry.
            btnMulti.Visible = False
            dgvCapaMulti.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
