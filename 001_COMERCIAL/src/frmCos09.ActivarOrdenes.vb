' Drives the order-activation mode of this form. One button resets the panel and loads the active
' top-level production plan entries into two combo boxes and a source list. Three radio buttons
' switch which selectors and transfer buttons are usable. Four buttons move entries between the
' source list and the destination list. Every list entry is the display string built by the load
' query, and moving an entry back and forth leaves its text unchanged.
Imports Newtonsoft.Json
Partial Public Class frmCos09

    Inherits System.Windows.Forms.Form

#Region "Click"
    ''' <summary>
    ''' Both combos and both lists are reset before reloading, so repeated clicks do not stack
    ''' duplicate entries. All process buttons are disabled except Salir, while the menu and process
    ''' group are enabled.
    ''' </summary>
    Private Sub btnActivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivar.Click
                    Try
            cmbAbrir1.Text = "" : cmbAbrir2.Text = "" : ltbDestino.Items.Clear() : ltbFuente.Items.Clear()

                    pnlAbrir.Visible = True
                    pnlMenu.Enabled = True
                    grbproceso.Enabled = True
                    btnTerminar.Enabled = False
                    btnCerrar.Enabled = False
                    btnAbrir.Enabled = False
                    btnActivar.Enabled = False
                    btnDesactivar.Enabled = False
                    btnSalir.Enabled = True
                    lblTitulo.Text = "Activar Órdenes de Producción"
                    cmbAbrir1.Items.Clear() : cmbAbrir2.Items.Clear()
                    Dim DtsConsulta As DataTable
            ' The two branches build the same display text in different SQL dialects. AdminPAQ
            ' tables use IIF and the .T. boolean literal. Other tables use CASE, treat a NULL
            ' seriedoc as empty and compare bactiva to 1. For orden 5, folio A12, tipodoc OP and
            ' an empty seriedoc the text is 5A12->OP; with seriedoc B it is 5A12->OP_B. Only rows
            ' with seccion 1 and padre '0' are read, ordered by orden then folio.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        DtsConsulta = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0'  and bactiva=.T. order by orden,folio", 0).Tables(0)
                    Else
                        DtsConsulta = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0'  and bactiva=1 order by orden,folio", 0).Tables(0)
                    End If
                    If DtsConsulta.Rows.Count > 0 Then
                        For K As Integer = 0 To DtsConsulta.Rows.Count - 1
                            cmbAbrir1.Items.Add(DtsConsulta.Rows(K).Item(0).ToString.Trim)
                            cmbAbrir2.Items.Add(DtsConsulta.Rows(K).Item(0).ToString.Trim)
                            ltbFuente.Items.Add(DtsConsulta.Rows(K).Item(0).ToString.Trim)
                        Next
                        ' With no rows, both combos stay blank from the reset above. Otherwise
                        ' both start on the first entry in orden order.
                        cmbAbrir1.Text = DtsConsulta.Rows(0).Item(0).ToString.Trim
                        cmbAbrir2.Text = DtsConsulta.Rows(0).Item(0).ToString.Trim
                    End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "CheckedChanged"

    ''' <summary>
    ''' In folio mode a range is picked with both combos. Of the transfer buttons, only move-all is
    ''' enabled, so the whole source list goes across at once.
    ''' </summary>
    Private Sub RdbFolioAct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFolioAct.CheckedChanged

        If rdbFolioAct.Checked Then
            cmbAbrir1.Enabled = True
            cmbAbrir2.Enabled = True
            dtpFechaAct1.Enabled = False
            dtpFechaAct2.Enabled = False
            ltbDestino.Enabled = False
            ltbFuente.Enabled = True
            btnAgregaUnoSolo.Enabled = False
            btnAgregaTodos.Enabled = True
            btnQuitaUno.Enabled = False
            btnQuitaTodos.Enabled = False


        End If
    End Sub
    ''' <summary>
    ''' Date mode enables both date pickers and the second combo. Of the transfer buttons, only
    ''' return-all is enabled.
    ''' </summary>
    Private Sub RdbFechaAct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFechaAct.CheckedChanged

        If rdbFechaAct.Checked Then
            cmbAbrir1.Enabled = False
            cmbAbrir2.Enabled = True
            dtpFechaAct1.Enabled = True
            dtpFechaAct2.Enabled = True
            ltbDestino.Enabled = False
            ltbFuente.Enabled = True
            btnAgregaUnoSolo.Enabled = False
            btnAgregaTodos.Enabled = False
            btnQuitaUno.Enabled = False
            btnQuitaTodos.Enabled = True


        End If
    End Sub
    ''' <summary>
    ''' Free mode enables both lists, the one-by-one buttons and return-all. Move-all and the first
    ''' date picker stay disabled.
    ''' </summary>
    Private Sub RdbLibreAct_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLibreAct.CheckedChanged

        If rdbLibreAct.Checked Then
            cmbAbrir1.Enabled = True
            cmbAbrir2.Enabled = True

            dtpFechaAct1.Enabled = False
            dtpFechaAct2.Enabled = True
            ltbDestino.Enabled = True
            ltbFuente.Enabled = True
            btnAgregaUnoSolo.Enabled = True
            btnAgregaTodos.Enabled = False
            btnQuitaUno.Enabled = True
            btnQuitaTodos.Enabled = True


        End If
    End Sub
#End Region

#Region "Click"
    ''' <summary>
    ''' Moves the selected source entry to the end of the destination list. With nothing selected,
    ''' adding a null item throws, and the Catch shows its message before anything is removed.
    ''' </summary>
    Private Sub BtnAgregaUnoSolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaUnoSolo.Click
        
                    Try


            Dim index As Integer
            If ltbFuente.Items.Count > 0 Then
                'Pasa el Item(s) de un ListBox al otro ("Fuente" a "Destino")
                ltbDestino.Items.Add(ltbFuente.SelectedItem)
                ' The index is saved before removal so the selection can stay in about the same
                ' place. Removing index 2 of 3 items leaves 2 items, which equals the index, so it
                ' steps back to 1, the new last item. Removing index 0 of 3 keeps 0, which is now
                ' the former second item.
                index = ltbFuente.SelectedIndex
                ltbFuente.Items.RemoveAt(ltbFuente.SelectedIndex)
                ' Selecciona Item en ListBox

                If ltbFuente.Items.Count = index Then
                    If index > 0 Then
                        index = (index - 1)
                    End If

                End If

                ' The guard avoids setting SelectedIndex on an empty list, which would throw.
                If ltbFuente.Items.Count > 0 Then
                    ltbFuente.SelectedIndex = index
                End If


                ' Selecciona Item en ListBox
                ltbDestino.SelectedIndex = 0

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies every source entry in order to the end of the destination, then clears the source.
    ''' Clearing only after the loop keeps the indexes valid while copying. Unlike the single-item
    ''' handlers, this one has no Try, so an exception here is not caught.
    ''' </summary>
    Private Sub BtnAgregaTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaTodos.Click
        
                    'Pasa el Item(s) de un ListBox al otro ("Fuente" a "Destino")


            For X As Integer = 0 To ltbFuente.Items.Count - 1
                ltbDestino.Items.Add(ltbFuente.Items(X))
            Next
            ' Selecciona Item en ListBox
            If ltbDestino.Items.Count > 0 Then
                ltbDestino.SelectedIndex = 0
            End If
            ltbFuente.Items.Clear()

    End Sub

    ''' <summary>
    ''' Mirrors BtnAgregaUnoSolo_Click, moving from destination back to source and using the same
    ''' saved-index rule to keep a selection in the destination. Unlike the forward move, it sets no
    ''' selection in the receiving list.
    ''' </summary>
    Private Sub BtnQuitaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitaUno.Click
        
                    Try


            Dim index As Integer
            If ltbDestino.Items.Count > 0 Then
                ltbFuente.Items.Add(ltbDestino.SelectedItem)
                index = ltbDestino.SelectedIndex
                ltbDestino.Items.RemoveAt(ltbDestino.SelectedIndex)

                ' Selecciona Item en ListBox
                If ltbDestino.Items.Count = index Then
                    If index > 0 Then
                        index = index - 1
                    End If
                End If

                If ltbDestino.Items.Count > 0 Then
                    ltbDestino.SelectedIndex = index
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns all destination entries to the end of the source list, after any entries already
    ''' there, then selects the first source entry.
    ''' </summary>
    Private Sub BtnQuitaTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitaTodos.Click
        
        For X As Integer = 0 To ltbDestino.Items.Count - 1
            ltbFuente.Items.Add(ltbDestino.Items(X))
        Next
        ltbDestino.Items.Clear()
        ' Selecciona Item en ListBox
        If ltbFuente.Items.Count > 0 Then
            ltbFuente.SelectedIndex = 0
        End If
    End Sub
#End Region

End Class
