' Closes, reopens and deactivates production orders in planea_produccion; every list, combo and
' filter shares one order label, built as orden plus folio, "->", tipodoc, and "_" plus seriedoc
' when a serie exists. btnAbrir and BtnDesactivar each open pnlAbrir, lock the menu and every
' action button, and fill cmbAbrir1, cmbAbrir2 and ltbFuente with labels read from the table.
' terminar builds a WHERE clause from whichever filter radio is checked, reads the matching rows,
' and issues one UPDATE per row. Every query has two forms chosen by OdbConnection.sTipoSistema:
' "AdminPAQ" uses FoxPro syntax (IIF, .T./.F., {^...} dates), and any other value uses CASE and
' 1/0.
Imports System.Data.SqlClient
Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Call cerrar()
    End Sub

    ''' <summary>
    ''' It lists closed top-level orders (seccion=1,
    ''' padre='0', bcierrecos set) and disables the menu and every action button so only the panel
    ''' can be used.
    ''' </summary>
    Private Sub btnAbrir_Click(sender As Object, e As EventArgs) Handles btnAbrir.Click
        Try
            pnlAbrir.Visible = True
            pnlMenu.Enabled = False
            grbproceso.Enabled = False
            ltbDestino.Items.Clear()
            ltbFuente.Items.Clear()

            btnTerminar.Enabled = False
            btnCerrar.Enabled = False
            btnAbrir.Enabled = False
            btnActivar.Enabled = False
            btnDesactivar.Enabled = False
            btnSalir.Enabled = False
            lblTitulo.Text = "Abrir Órdenes de Producción"

            cmbAbrir1.Items.Clear()
            cmbAbrir2.Items.Clear()
            Dim resultado As DataTable
            ' Label example: orden 12, folio "A", tipodoc "OP", seriedoc "X" gives "12A->OP_X",
            ' because LTRIM strips the padding STR(orden,50) adds before folio is appended. Only
            ' the non-AdminPAQ branch also treats a NULL seriedoc as having no serie.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                resultado = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=.T. order by orden", 0).Tables(0)
            Else
                resultado = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=1 order by orden", 6).Tables(0)
            End If
            ' With no rows the combos and ltbFuente stay empty, and SelectedIndex is not set.
            If resultado.Rows.Count > 0 Then

                For i As Int32 = 0 To (resultado.Rows.Count - 1)
                    cmbAbrir1.Items.Add(resultado(i)(0).ToString.Trim)
                    cmbAbrir2.Items.Add(resultado(i)(0).ToString.Trim)
                    ltbFuente.Items.Add(resultado(i)(0).ToString.Trim)
                Next
                ' Preselects the first order in the list and in both combos.
                ltbFuente.SelectedIndex = 0
                cmbAbrir1.Text = resultado(0)(0).ToString.Trim
                cmbAbrir2.Text = resultado(0)(0).ToString.Trim
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub btnTerminar_Click(sender As Object, e As EventArgs) Handles btnTerminar.Click
        Call terminar("Terminar")
    End Sub

    ''' <summary>
    ''' stipo "Terminar" closes orders; any other value takes the bactiva branch in the update loop.
    ''' The filter radios are checked in this order: folio, date, then free list.
    ''' </summary>
    Private Sub terminar(stipo As String)
        Try
            Dim Where As String = Nothing
            Dim datos As DataTable

            If rdbFolio.Checked = True Then
                pnlProceso.Visible = True
                Dim pre As String
                ' A "_" in the label means it carries a serie, so the compared expression must
                ' append seriedoc too. The start folio decides this, and in a range the end folio
                ' decides it for the end lookup.
                If cmbFolioInicio.Text.Contains("_") Then
                    pre = "+'_'+seriedoc"
                Else
                    pre = ""
                End If
                Dim preFin As String = ""
                If cmbFolioFin.Text.Contains("_") Then preFin = "+'_'+seriedoc"
                ' When start and end are the same, the match is on the label itself, with no
                ' bcierrecos condition, so an already closed order can be selected again.
                If cmbFolioInicio.Text.Trim = cmbFolioFin.Text.Trim Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Where = "WHERE seccion=1 AND padre='0' and alltrim(str(orden,50)+folio)+'->'+alltrim(tipodoc" & pre & ")='" & cmbFolioInicio.Text.Replace("'", "''") & "'"
                    Else
                        Where = "WHERE seccion=1 AND padre='0' and ltrim(rtrim(str(orden,50)+folio))+'->'+LTRIM(RTRIM(tipodoc" & pre & "))='" & cmbFolioInicio.Text.Replace("'", "''") & "'"
                    End If

                Else
                    ' Holds the "not closed" literal: ".F." for the FoxPro logical on AdminPAQ,
                    ' otherwise "0".
                    Dim valocosnp As String = "0"
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        valocosnp = ".F."
                    End If
                    ' The start and end labels are turned into ident values, looked up only among
                    ' top-level orders that are not closed. The range then takes every section 1
                    ' top-level order between them. Example: start ident 40 and end ident 55
                    ' select idents 40 through 55, whatever their bcierrecos.
                    Dim FolioInicio As String = iCLSdevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" & pre & "))='" & cmbFolioInicio.Text.Trim.Replace("'", "''") & "' AND padre='0' and bcierrecos=" & valocosnp, "S").Trim
                    Dim FolioFin As String = iCLSdevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" & preFin & "))='" & cmbFolioFin.Text.Trim.Replace("'", "''") & "' AND padre='0' and bcierrecos=" & valocosnp, "S").Trim
                    Where = "WHERE seccion=1 AND padre='0' and ident>=" & FolioInicio & " and ident<=" & FolioFin

                End If

            ElseIf rdbFecha.Checked = True Then
                pnlProceso.Visible = True
                ' FormatDateTime returns a string, and assigning it back to Date drops the time of
                ' day. Both bounds are inclusive.
                Dim fechaInicio As Date = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
                Dim fechaFin As Date = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The format writes "{^" and "}" around the date, which is a FoxPro strict
                    ' date literal. The other branch compares cfechaex01 against a quoted yyyyMMdd
                    ' string.
                    Where = "WHERE seccion=1 AND padre='0' and cfechaex01>=" & fechaInicio.ToString("{^yyyy/MM/dd}") & " and cfechaex01<=" & fechaFin.ToString("{^yyyy/MM/dd}")
                Else
                    Where = "WHERE seccion=1 AND padre='0' and cfechaex01>='" & fechaInicio.ToString("yyyyMMdd") & "' and cfechaex01<='" & fechaFin.ToString("yyyyMMdd") & "'"
                End If
            ElseIf rdbLibre.Checked = True Then
                ' An empty destination list restores the panels and returns before any query runs.
                If lsbDestino.Items.Count = 0 Then
                    MsgBox("Selecciona al menos 1 elemento")
                    pnlProceso.Visible = False
                    pnlMenu.Enabled = True
                    grbproceso.Enabled = True
                    Exit Sub
                Else
                    ' Each item adds one equality on the label, followed by " OR ". The serie
                    ' suffix is decided per item by its own "_". Example: "12A->OP" and
                    ' "13B->OP_X" yield two clauses, and only the second appends seriedoc.
                    For i As Int32 = 0 To (lsbDestino.Items.Count - 1)
                        Dim preplanea As String
                        If lsbDestino.Items(i).ToString.Contains("_") Then
                            preplanea = "+'_'+seriedoc"
                        Else
                            preplanea = ""
                        End If
                        Where = Where & "RTRIM(LTRIM(str(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" & preplanea & "))='" & lsbDestino.Items(i).ToString.Replace("'", "''") & "' OR "
                    Next
                    ' Removes the four characters of the last trailing " OR " before the clauses
                    ' are wrapped in parentheses.
                    Dim longitud As Integer = Where.Length
                    Where = Where.Substring(0, longitud - 4)
                    Where = "WHERE seccion=1 AND padre='0' and (" & Where & ")"
                End If

            End If
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dim consulta = "orden,folio,tipodoc,idprodu01,seriedoc"
                Dim tabla = "planea_produccion"
                ' Only on AdminPAQ, the joined column list, table name and WHERE clause must be
                ' 2048 characters or fewer, or the run stops before querying. A long free list is
                ' the usual way past it.
                Dim consultadato As String = consulta + tabla + Where
                If consultadato.Length > 2048 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino")
                    Exit Sub
                End If
                ' Selected columns are indexed by position below: 0 orden, 1 folio, 2 tipodoc, 4
                ' seriedoc. Index 3 is not used in the loop.
                datos = iCLSdevuelveDts.DevuelveDTS(consulta, tabla, Where, 0).Tables(0)
            Else
                datos = iCLSdevuelveDts.DevuelveDTS("orden,folio,tipodoc,idprodu01,seriedoc", "planea_produccion", Where, 6).Tables(0)
            End If

            ' Each row is updated by its orden, folio, tipodoc and seriedoc, so every row sharing
            ' those four values is changed together.
            For i As Int32 = 0 To datos.Rows.Count - 1
                If stipo = "Terminar" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Closing sets bcierrecos on and BACTIVA off, in the back end's own
                        ' boolean literals.
                        iClsManttoTablas.operacion("update planea_produccion set bcierrecos=.T.,BACTIVA=.F. where orden=" & datos(i)(0) & " and folio='" & datos(i)(1).ToString.Trim.Replace("'", "''") & "' and tipodoc='" & datos(i)(2).ToString.Trim.Replace("'", "''") & "' and seriedoc='" & datos(i)(4).ToString.Replace("'", "''") & "'")
                    Else
                        iClsManttoTablas.operacion("update planea_produccion set bcierrecos=1,BACTIVA=0 where orden=" & datos(i)(0) & " and folio='" & datos(i)(1).ToString.Trim.Replace("'", "''") & "' and tipodoc='" & datos(i)(2).ToString.Trim.Replace("'", "''") & "' and seriedoc='" & datos(i)(4).ToString.Replace("'", "''") & "'")
                    End If
                    ' bestatus=2 is written in a second statement, with the same key, for both
                    ' back ends.
                    iClsManttoTablas.operacion("update planea_produccion set bestatus=2 where orden=" & datos(i)(0) & " and folio='" & datos(i)(1).ToString.Trim.Replace("'", "''") & "' and tipodoc='" & datos(i)(2).ToString.Trim.Replace("'", "''") & "' and seriedoc='" & datos(i)(4).ToString.Replace("'", "''") & "'")
                Else
                    ' Outside "Terminar", only AdminPAQ gets an update (bactiva=1); other back
                    ' ends change nothing in this branch.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        iClsManttoTablas.operacion("update planea_produccion set bactiva=1 where orden=" & datos(i)(0) & " and folio='" & datos(i)(1).ToString.Trim.Replace("'", "''") & "' and tipodoc='" & datos(i)(2).ToString.Trim.Replace("'", "''") & "' and seriedoc='" & datos(i)(4).ToString.Replace("'", "''") & "'")
                    End If
                End If
            Next
            ' The success message appears even when no row matched. llenarFiltros is then called
            ' to refill the filter controls.
            MsgBox("El proceso término de forma satisfactoria")
            pnlProceso.Visible = False
            Call llenarFiltros()
        Catch error_t As Exception
            System.Windows.Forms.MessageBox.Show(error_t.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the btnAbrir sequence, but first blanks both combo texts. It lists only closed
    ''' orders whose bactiva is off, sorted by orden then folio, and does not preselect an item in
    ''' ltbFuente.
    ''' </summary>
    Private Sub BtnDesactivar_Click(sender As Object, e As EventArgs) Handles btnDesactivar.Click
        Try
            cmbAbrir1.Text = ""
            cmbAbrir2.Text = ""
            ltbDestino.Items.Clear()
            ltbFuente.Items.Clear()


            pnlAbrir.Visible = True
            pnlMenu.Enabled = False
            grbproceso.Enabled = False


            btnTerminar.Enabled = False
            btnCerrar.Enabled = False
            btnAbrir.Enabled = False
            btnActivar.Enabled = False
            btnDesactivar.Enabled = False
            btnSalir.Enabled = False
            lblTitulo.Text = "Desactivar Órdenes de Producción"

            cmbAbrir1.Items.Clear()
            cmbAbrir2.Items.Clear()
            Dim resultado As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Same label expression as in btnAbrir, so these entries match the label
                ' comparisons in terminar.
                resultado = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=.T. and bactiva=.F. order by orden,folio", 0).Tables(0)
            Else
                resultado = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=1 and bactiva=0 order by orden,folio", 6).Tables(0)
            End If
            If resultado.Rows.Count > 0 Then

                For i As Int32 = 0 To (resultado.Rows.Count - 1)
                    cmbAbrir1.Items.Add(resultado(i)(0).ToString.Trim)
                    cmbAbrir2.Items.Add(resultado(i)(0).ToString.Trim)
                    ltbFuente.Items.Add(resultado(i)(0).ToString.Trim)
                Next
                cmbAbrir1.Text = resultado(0)(0).ToString.Trim
                cmbAbrir2.Text = resultado(0)(0).ToString.Trim
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
