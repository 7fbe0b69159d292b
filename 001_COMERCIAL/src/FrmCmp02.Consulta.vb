' Runs a production-order query from a toolbar button: it checks the start and end orders, resets
' the summary grid and process filter, resolves the ident range and order/folio parts, then starts
' a background worker that calls getMateriasPrimas. Form fields carry the values from the click
' handler to the worker.
Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Eventos"
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try

            ' An empty start list means no orders were loaded, so the query is stopped before any
            ' parsing.
            If (CmbOrdProdIni.Items.Count = 0) Then
                MsgBox("No tiene información a consultar")
                Exit Sub
            End If
            If (rdbFolio.Checked = True) Then
                Dim SoP1, SoP2 As String
                SoP1 = CmbOrdProdIni.Text
                SoP2 = CmbOrdProdFin.Text
                ' Keeps the text before the first "-", strips the key read from tblconceptostk,
                ' and parses the rest with CInt; any text that is not numeric throws and is
                ' reported by the Catch.
                SoP1 = SoP1.Substring(0, SoP1.IndexOf("-"))
                SoP2 = SoP2.Substring(0, SoP2.IndexOf("-"))
                SoP1 = SoP1.Replace(ICLSdevuelveDTS.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S"), "")
                SoP2 = SoP2.Replace(ICLSdevuelveDTS.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S"), "")
                If (CInt(SoP1) > CInt(SoP2)) Then
                    MsgBox("La orden de producción inicio debe ser menor a la orden de producción final")
                    Exit Sub
                End If
            End If
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Cargando Información", 40)
            cbSelectTodos.Checked = 0
            dgvResumen.Rows.Clear()
            procesos = ""
            If (cbProcesos.SelectedIndex > 0) Then
                ' Quotes are doubled because the value is concatenated into SQL text.
                procesos = " AND PP1.proceso='" + cbProcesos.SelectedValue.ToString().Trim().Replace("'", "''") + "'"
            End If
            iIdentIni = CInt(CmbOrdProdIni.SelectedValue)
            iIdentFin = CInt(CmbOrdProdFin.SelectedValue)

            ' When both combos point at the same ident, the end becomes the largest ident whose
            ' rebuilt display text equals the start text with seccion<=2. The two branches differ
            ' only in SQL dialect (IIF versus CASE).
            If (iIdentIni = iIdentFin) Then
                If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                    iIdentFin = CInt(ICLSdevuelveDTS.DevuelveValor("MAX(ident)", "planea_produccion", "where IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))='" + CmbOrdProdIni.Text.Replace("'", "''") + "' and seccion<=2", "S"))
                Else
                    iIdentFin = CInt(ICLSdevuelveDTS.DevuelveValor("max(ident)", "planea_produccion", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)) ELSE LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)) END = '" + CmbOrdProdIni.Text.Replace("'", "''") + "' and seccion<=2", "S"))
                End If
            End If
            ' With "-" at index 6, order is characters 0–2 and folio is characters 4–5, so the
            ' character at index 3 is skipped.
            sordenIni = CmbOrdProdIni.Text.Substring(0, CmbOrdProdIni.Text.IndexOf("-") - 3)
            sfolioIni = CmbOrdProdIni.Text.Substring(CmbOrdProdIni.Text.IndexOf("-") - 2, 2)
            sOrdenFin = CmbOrdProdFin.Text.Substring(0, CmbOrdProdFin.Text.IndexOf("-") - 3)
            sfolioFin = CmbOrdProdFin.Text.Substring(CmbOrdProdFin.Text.IndexOf("-") - 2, 2)
            ' Every field the worker may need is set above, before the worker starts.
            BW1.RunWorkerAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub BW1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BW1.DoWork
        Try
            ' Runs on the worker thread, so its errors are shown from here.
            getMateriasPrimas()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
