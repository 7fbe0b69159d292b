' Handlers for a form that picks a range of production orders from planea_produccion and moves
' them between two list boxes. Choosing a start folio in cmbFolioInicio looks up that row's ident
' and refills cmbFolioFin with folios from that ident onward, so the end of the range cannot come
' before the start. The button handlers shift items between lsbFuente and lsbDestino, either one
' at a time or all at once.
Imports System.Data.SqlClient
Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    Private Sub cmbFolioInicio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFolioInicio.SelectedIndexChanged
        Try
            Dim folioorden As String = cmbFolioInicio.Text
            ' The closed-flag literal depends on the backend: AdminPAQ compares bcierrecos with
            ' the logical false literal ".F.", other systems with 0.
            Dim mcierre As String = "0"
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                mcierre = ".F."
            End If
            Dim mFolioini As String
            Dim orden2 As String = folioorden

            ' Displayed folios look like orden+folio, then "->", then tipodoc, with "_"+seriedoc
            ' appended only when a series exists. For example, orden 12, folio "A", tipodoc "OP"
            ' and seriedoc "X" give "12A->OP_X". The series is added to the match expression only
            ' when the selected text shows one.
            If folioorden.Contains("_") Then
                orden2 = "+'_'+seriedoc"
            Else
                orden2 = ""
            End If
            ' Only root rows (padre='0') that are not closed can be matched, and the ident
            ' returned is the lower bound for the end-folio list.
            mFolioini = iCLSdevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" & orden2 & "))='" & cmbFolioInicio.Text.Trim.Replace("'", "''") & "' AND padre='0' and bcierrecos=" & mcierre, "S").Trim
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' This rebuilds the same display string as the start list, using IIF for AdminPAQ
                ' and CASE for other systems, and orders by ident so the list follows the order of
                ' the start list.
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND ident>=" & mFolioini & " AND padre='0' and bcierrecos=" & mcierre & " order by ident").Tables(0)
            Else
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND ident>=" & mFolioini & " AND padre='0' and bcierrecos=" & mcierre & " order by ident").Tables(0)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnAgregaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaUno.Click
        Try
            If lsbFuente.Items.Count > 0 Then
                Dim puntero As Integer

                ' If nothing is selected, an exception is raised and the Catch shows its message.
                lsbDestino.Items.Add(lsbFuente.SelectedItem)
                puntero = lsbFuente.SelectedIndex
                lsbFuente.Items.RemoveAt(lsbFuente.SelectedIndex)
                ' Keeps the selection at the same position, stepping back one when the last item
                ' was removed. For example, removing index 2 of 3 leaves 2 items, so index 1 is
                ' selected.
                If puntero = lsbFuente.Items.Count Then
                    If puntero > 0 Then

                        puntero = puntero - 1
                    End If
                End If
                If lsbFuente.Items.Count > 0 Then
                    lsbFuente.SelectedIndex = puntero
                End If
                lsbDestino.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnAgregaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaTodo.Click
        Dim cont1, Ucont As Integer

        Ucont = lsbFuente.Items.Count - 1

        ' Items are copied in their original order, and the source is cleared only after the copy.
        For cont1 = 0 To Ucont
            lsbDestino.Items.Add(lsbFuente.Items(cont1))
        Next
        If lsbDestino.Items.Count > 0 Then
            lsbDestino.SelectedIndex = 0
        End If
        lsbFuente.Items.Clear()

    End Sub
    Private Sub btnRegresaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresaUno.Click
        Try
            If lsbDestino.Items.Count > 0 Then
                Dim puntero As Integer

                lsbFuente.Items.Add(lsbDestino.SelectedItem)
                puntero = lsbDestino.SelectedIndex
                lsbDestino.Items.RemoveAt(lsbDestino.SelectedIndex)
                ' Uses the same selection rule as btnAgregaUno, applied to the destination list.
                If lsbDestino.Items.Count = puntero Then
                    If puntero > 0 Then
                        puntero = puntero - 1
                    End If
                End If
                If lsbDestino.Items.Count > 0 Then
                    lsbDestino.SelectedIndex = puntero
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnRegresaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresaTodo.Click

        Dim cont1, Ucont As Integer

        Ucont = lsbDestino.Items.Count - 1

        For cont1 = 0 To Ucont
            lsbFuente.Items.Add(lsbDestino.Items(cont1))
        Next
        lsbDestino.Items.Clear()
        If lsbFuente.Items.Count > 0 Then
            lsbFuente.SelectedIndex = 0
        End If
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub
End Class
