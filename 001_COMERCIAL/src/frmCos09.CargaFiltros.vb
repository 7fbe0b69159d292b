' Closes production orders by recosting: on load it sets up the form, info message, panel position
' and button tooltips, then fills the folio combo and source list with orders that have not yet
' been recost-closed. The query differs by system type only in SQL dialect and in the flag
' literal. The three radio buttons share one click handler, which picks folio range, date range or
' free selection and passes ten flags to estadoControl to enable the matching controls.
Option Infer Off
Imports System.Data.SqlClient
Imports Newtonsoft.Json

Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    Private WithEvents Panel1 As System.Windows.Forms.Panel

#Region "Evento Form"
    ''' <summary>
    ''' When the window handle is destroyed while the form is not already disposing, the base form
    ''' is disposed and then closed.
    ''' </summary>
    Private Sub frmCos09_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
        If Not Disposing Then Close()
    End Sub
    Private Sub frmCos09_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Cierre de orden de producción por recosteo")
            BackColor = System.Drawing.SystemColors.Control
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", cTitMensInfo)

            llenarFiltros()
            pnlAbrir.Location = New Point(555, 75)

            ' The tooltip is created inline and kept alive only by its link to the buttons it
            ' describes.
            With New System.Windows.Forms.ToolTip
                .IsBalloon = True
                .ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
                .ToolTipTitle = "LORLEREL i® Producción"
                .AutomaticDelay = 200
                .InitialDelay = 200
                .SetToolTip(btnTerminar, "Terminar O.P sin realizar cálculo de recosteo")
                .SetToolTip(btnCerrar, "Cerrar la O.P. realizando cálculo de recosteo")
                .SetToolTip(btnAbrir, "Abre las O.P terminadas y cerradas")
                .SetToolTip(btnDesactivar, "Desactiva las Órdenes de producción")
                .SetToolTip(btnActivar, "Activa las O.P desactivadas")
                .SetToolTip(btnSalir, "Salir")
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llenarFiltros()
        ' Only rows whose bcierrecos equals this literal are listed; AdminPAQ data compares
        ' against ".F." and any other system against "0".
        Dim sBit As String = If(sTipoSistema = "AdminPAQ", ".F.", "0")
        Dim data As DataTable

        If sTipoSistema = "AdminPAQ" Then
            ' Builds the display folio as order number, folio, "->" and document type, adding "_"
            ' and the series when a series exists; orden 12, folio "A", tipodoc "OP" gives
            ' "12A->OP", or "12A->OP_B" with series "B", because LTRIM strips the padding STR
            ' adds.
            data = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio,ident",
                                               "planea_produccion",
                                               "WHERE seccion=1 AND padre='0' and bcierrecos=" + sBit + " order by orden,folio,seriedoc",
                                               3).Tables(0)
        Else
            ' Same display text written as CASE, which also treats a NULL series like an empty
            ' one.
            data = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,ident",
                                               "planea_produccion",
                                               "WHERE seccion=1 AND padre='0' and bcierrecos=" + sBit + " order by orden,folio,seriedoc",
                                               0).Tables(0)
        End If

        ' The destination list is cleared as well, so reloading discards any earlier free
        ' selection.
        lsbDestino.Items.Clear()
        lsbFuente.Items.Clear()
        cmbFolioInicio.Items.Clear()

        ' With no matching orders, all three lists stay empty and nothing is preselected.
        If data.Rows.Count > 0 Then

            For iCont As Integer = 0 To data.Rows.Count - 1
                ' Column 0 holds the display folio and column 1 the ident, both added at the same
                ' index so positions in the combo and the source list match.
                cmbFolioInicio.Items.Add(data(iCont)(0).ToString.Trim)
                lsbFuente.Items.Add(data(iCont)(1).ToString.Trim)
            Next

            cmbFolioInicio.Text = data(0)(0).ToString.Trim
            lsbFuente.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region "Nuevo"
    Private Sub tsbCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCerrar.Click
        cerrar()
    End Sub

#End Region

#Region "Controles - Estado"
    ''' <summary>
    ''' MÉTODO PARA HABILITAR O DESHABILITAR CONTROLES
    ''' </summary>
    ''' <param name="opc1"> True/False </param>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean)
        ' The ten flags map in fixed order to the folio combos, date pickers, both lists and the
        ' four move buttons; they are only read despite being ByRef.
        Try
            cmbFolioInicio.Enabled = opc1
            cmbFolioFin.Enabled = opc2
            dtpFechaI.Enabled = opc3
            dtpFechaF.Enabled = opc4
            lsbFuente.Enabled = opc5
            lsbDestino.Enabled = opc6
            btnAgregaUno.Enabled = opc7
            btnAgregaTodo.Enabled = opc8
            btnRegresaUno.Enabled = opc9
            btnRegresaTodo.Enabled = opc10
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFecha.CheckedChanged
    End Sub

    ''' <summary>
    ''' The case is chosen by the button's Text, so changing a caption stops it matching; for "Rango
    ''' por Fecha" only the two date pickers are enabled, and the other two buttons are unchecked by
    ''' hand.
    ''' </summary>
    Private Sub rdbFolio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbLibre.Click, rdbFecha.Click, rdbFolio.Click
        Dim actBtn As RadioButton

        Try
            actBtn = CType(sender, RadioButton)

            If actBtn.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = (False)
                rdbLibre.Checked = (False)
            ElseIf actBtn.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = (False)
                rdbLibre.Checked = (False)
            ElseIf actBtn.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = (False)
                rdbFolio.Checked = (False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
