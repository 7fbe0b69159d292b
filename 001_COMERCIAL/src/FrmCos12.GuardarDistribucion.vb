' Saves the proration grid dgvProrrateo into tblDistribucion as rows with folio 0 for a given date
' and level. It also toggles a classification checklist that locks parts of the form while it is
' open. guardar first clears earlier folio-0 rows for that date and level. It then walks the grid
' in order and looks up product ids in a table chosen by OdbConnection.sTipoSistema. Rows with no
' value in column 2 only set the service id that the inserted rows after them reuse, so the row
' order in the grid matters.
Partial Public Class FrmCos12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so a value can be placed inside a quoted SQL literal; Convert.ToString
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function
    Private Sub guardar(ByVal dfecha2 As DateTime, ByVal sNivel As String)
        Dim sIdprod As String = Nothing
        Dim sIdServic As String = Nothing
        If dgvProrrateo.RowCount > 0 Then
            ' Removes the rows saved earlier with folio 0 for the same date and level, so saving
            ' again replaces them instead of adding duplicates.
            If iCLSdevuelveDts.DevuelveValor("count(folio)", "tblDistribucion", "where fecha='" & dfecha2.ToString("yyyy-MM-dd") & " ' and folio=0" & "and Ordenpro='" & Replace(sNivel, "'", "''") & "'", "I") > 0 Then
                iClsManttoTablas.operacion("delete from tblDistribucion where fecha='" & dfecha2.ToString("yyyy-MM-dd") & " ' and folio=0 " & "and Ordenpro='" & Replace(sNivel, "'", "''") & "'")
            End If
            For i = 0 To dgvProrrateo.RowCount - 1
                ' The date literal depends on the system type: a braced "{^yyyy/MM/dd}" form in
                ' one case and a quoted string otherwise. It is rebuilt for each row but has the
                ' same value every time.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    OdbConnection.sFecha = "{^" & dfecha2.ToString("yyyy/MM/dd") & "}"
                Else
                    OdbConnection.sFecha = "'" & dfecha2.ToString("yyyy/MM/dd") & "'"
                End If

                ' A row with no column 2 value is not inserted. It only stores the service id that
                ' each later inserted row uses until the next such row.
                If dgvProrrateo(2, i).Value Is Nothing Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sIdServic = iCLSdevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "where ccodigop01='" & TextoSql(dgvProrrateo(0, i).Value) & "'", "I").Trim
                    Else
                        sIdServic = iCLSdevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & TextoSql(dgvProrrateo(0, i).Value) & "'", "I").Trim
                    End If
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sIdprod = iCLSdevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "where ccodigop01='" & TextoSql(dgvProrrateo(1, i).Value) & "'", "S").Trim
                    Else
                        sIdprod = iCLSdevuelveDts.DevuelveValor("cidproducto", "admproductos", "where ccodigoproducto='" & TextoSql(dgvProrrateo(1, i).Value) & "'", "S").Trim
                    End If
                    ' The new cost is column 8 / column 7 + column 9; for example, 10 / 4 + 1.5 =
                    ' 4. It is then rounded to OdbConnection.iDecimalesUnidades decimals before
                    ' the insert.
                    Dim ndistr As String = CDbl(dgvProrrateo(8, i).Value / CDbl(dgvProrrateo(7, i).Value)) + CDbl(dgvProrrateo(9, i).Value)
                    ' Ordenpro takes the row's column 0 code. The other values map from the grid
                    ' as cantidad 6, costouni 4, costoord 3, factor 7, resultad 8, composic 9 and
                    ' distribu 5.
                    iClsManttoTablas.operacion("INSERT INTO tblDistribucion(folio,fecha,Ordenpro,idprodu01,idservic,cantidad,costouni,costoord,factor,resultad,composic,distribu,costonue) values" _
                       & "(0," & OdbConnection.sFecha & ",'" & TextoSql(dgvProrrateo(0, i).Value) & "'," & sIdprod & "," & sIdServic & "," & CDbl(dgvProrrateo(6, i).Value) & "," & CDbl(dgvProrrateo(4, i).Value) & "," & CDbl(dgvProrrateo(3, i).Value) & "," _
                       & CDbl(dgvProrrateo(7, i).Value) & "," & CDbl(dgvProrrateo(8, i).Value) & "," & CDbl(dgvProrrateo(9, i).Value) & "," & CDbl(dgvProrrateo(5, i).Value) & "," & CDbl(FormatNumber(ndistr, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True)) & ")")
                End If
            Next
        Else
            ' Reached only when the grid has no rows, so nothing is deleted or saved.
            MsgBox("No hay datos existentes para el prorrateo")
        End If
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Closes the distribution panel and gives the menu back.
        pnlDistri.Visible = False
        tsMenu.Enabled = True
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' The checklist's visibility is the toggle state: when it is hidden this opens it, and
        ' when it is shown this closes it.
        If chkLisClasif.Visible = False Then
            lblClasif.Visible = True
            chkLisClasif.Visible = True
            ' Rebuilt from column 1 of dgvValorClasif each time it opens, with every item
            ' unchecked, so earlier ticks are not kept.
            chkLisClasif.Items.Clear()
            ' These buttons and dgvServicios stay disabled while the checklist is open and are
            ' enabled again in the closing branch.
            ToolStripButton2.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton3.Enabled = False
            dgvServicios.Enabled = False
            For i = 0 To dgvValorClasif.Rows.Count - 1
                chkLisClasif.Items.Add(dgvValorClasif(1, i).Value, False)
            Next
        Else
            lblClasif.Visible = False
            chkLisClasif.Visible = False
            ToolStripButton2.Enabled = True
            ToolStripButton5.Enabled = True
            ToolStripButton3.Enabled = True
            dgvServicios.Enabled = True
        End If
    End Sub

    Private Sub dgvValorClasif_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _
        dgvValorClasif.CellContentClick

    End Sub

    Private Sub dgvServicios_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvServicios.CellContentClick

    End Sub

End Class
