' Runs the dead-time and extra-time panel of the production planning form, plus a few toolbar
' actions on the selected order line. The two panel openers (F3TM and F3TE) check the selection
' and the access code, set the shared mode flag bTiempoME to 1 or 2, fill the concept combo and
' load the line's entries and total from tiempome. Save, delete and exit then act on whichever
' mode was set, taking the tipo value and concept document type 70 or 72 from that flag. Closing
' the panel re-enables the form and, in dead-time mode only, copies a changed total back into the
' plan and saves it.
Imports System.Globalization

Partial Public Class FrmPln02
    Inherits Form

    Private Sub tstGrafico_Click(sender As Object, e As EventArgs) Handles tstGrafico.Click
        Try
            ' Guards the CurrentRow reads below, which would fail on an empty grid.
            If grdPartidas.RowCount = 0 Then
                MessageBox.Show("Seleccione un producto por favor", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim NumProd As String = Trim(grdPartidas.CurrentRow.Cells.Item("CCODIGOP01").Value)
            Dim nomprodu As String = Trim(grdPartidas.CurrentRow.Cells.Item("CNOMBREP01").Value)
            Dim CIDPRODU As String
            ' A blank product code skips the whole lookup, and the dialog opens only when a code
            ' exists.
            If NumProd <> "" Then
                FrmIng14.Gcodigo = NumProd
                GCampo2 = nomprodu
                If sTipoSistema = "AdminPAQ" Then
                    ' The product id comes from the AdminPAQ table or the newer product table
                    ' depending on sTipoSistema; single quotes in the code are doubled so the SQL
                    ' literal stays valid.
                    CIDPRODU = ICLSDevuelveDts.DevuelveValor("Cidprodu01", "mgw10005", "WHERE ccodigop01='" & NumProd.Replace("'", "''") & "'", "S").Trim
                Else
                    CIDPRODU = ICLSDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & NumProd.Replace("'", "''") & "'", "S").Trim
                End If
                ' GCampo1 gets the highest N_optimo among the top-level rows (padre='0') of the
                ' product's structure. If the id came back empty, CDbl throws and the Catch shows
                ' the message instead of opening the dialog.
                GCampo1 = ICLSDevuelveDts.DevuelveValor("MAX(N_optimo)", "estruc_producto", "WHERE idprodu01=" & CDbl(CIDPRODU) & " AND padre='0'", "S").Trim
                ' Shown modally, so this handler waits until the dialog closes.
                FrmIng14.ShowDialog()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A return of False means the caller must stop. The message is already shown.
    ''' </summary>
    Private Function SelOrden() As Boolean
        ' Checked before the selection test because an empty grid has no selected row; callers use
        ' CurrentRow only after both tests pass.
        If grdPartidas.RowCount = 0 Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione una Orden de Producción")
            Return False
        End If

        If grdPartidas.SelectedRows.Count = 0 Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione un Producto")
            Return False
        End If
        Return True
    End Function

    Private Sub cmdF3TM_Click(sender As Object, e As EventArgs) Handles cmdF3TM.Click
        If Not SelOrden() Then
            Exit Sub
        End If

        ' The access code in mskAcceso is validated on each click; only a result of 5 opens the
        ' dead-time panel, and any other value does nothing.
        Dim bTipo As Byte = ValidaUsuario(Trim(mskAcceso.Text))

        If bTipo = 5 Then
            ' Mode 1 is read later by save, delete and exit to choose tipo 1 and concept type 70.
            bTiempoME = 1

            ' The main tab and menu stay disabled until tstSalirTM_Click re-enables them.
            inabilitaform()
            ICLSLlenaControl.llenaCombo(cboTiempoMuerto, "DESCRIP, ident", "tblconceptostk", " where ctipodoc=70 and clave='PNOP' order by Descrip asc")
            lblTituloTME.Text = "Tiempo Muerto (Horas)"
            txtTiempoME.Text = "0.00"
            Dim data As DataTable = New DataTable

            ' Lists only this order line's tipo 1 entries whose concept belongs to document type
            ' 70, matched by the grid's IDENT column.
            data = ICLSDevuelveDts.DevuelveDTS("TM.Fecha, tm.Horas, tc.Descrip, tm.ident, tm.identpp, tm.identtc, tm.tipo", "tiempome tm inner join tblconceptostk tc on tm.identtc=tc.ident", " where tm.tipo = 1 and (tc.ctipodoc=70 and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value & ")").Tables(0)
            dgvTiemposMuertos.DataSource = data
            Dim DtTiemp As String = ICLSDevuelveDts.DevuelveValor("sum(horas) as Horas", "tiempome tm", "Where tm.tipo = 1 and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value, "I")

            ' An order line with no entries yields an empty or NULL sum, which is shown as 0.00.
            If DtTiemp = "" Or DtTiemp = "NULL" Then DtTiemp = "0.00"
            txtTotalTME.Text = FormatNumber(DtTiemp, iDecimalesUnidades, TriState.True, TriState.True, TriState.True)
            pnlTiemposMuertos.Visible = True
        End If
    End Sub
    Private Sub tstNuevo_Click(sender As Object, e As EventArgs) Handles tstNuevo.Click
        txtTiempoME.Text = "0.00"
        ' With no grid row selected, the next save inserts a new entry instead of updating the
        ' selected one.
        dgvTiemposMuertos.ClearSelection()
    End Sub

    Private Sub dgvTiemposMuertos_Click(sender As Object, e As EventArgs) Handles dgvTiemposMuertos.Click
        If dgvTiemposMuertos.RowCount > 0 Then
            ' Copies the clicked entry into the editor; the combo is positioned by concept id, so
            ' a later save keeps that concept unless it is changed.
            dtpTiempoME.Value = dgvTiemposMuertos.CurrentRow.Cells.Item("dgvFecha").Value
            txtTiempoME.Text = dgvTiemposMuertos.CurrentRow.Cells.Item("dgvHoras").Value
            cboTiempoMuerto.SelectedValue = dgvTiemposMuertos.CurrentRow.Cells.Item("dgvidenttc").Value
        End If
    End Sub

    Private Sub tstGuardar_Click(sender As Object, e As EventArgs) Handles tstGuardar.Click
        ' Round-tripping through the short date string drops the time part of the picker value.
        Dim FechaTi As Date = CDate(dtpTiempoME.Value.ToShortDateString)
        Dim Tipo As Integer = CInt(cboTiempoMuerto.SelectedValue)
        Dim Horas As Double
        ' Nothing is written unless the text passes both tests: "2.5" parses to 2.5, while "0.00"
        ' fails the first. Parsing and HorasSql use the invariant culture, so the SQL always
        ' carries a period as the decimal separator.
        If txtTiempoME.Text > "0.00" AndAlso Double.TryParse(txtTiempoME.Text, NumberStyles.Number, CultureInfo.InvariantCulture, Horas) Then
            Dim HorasSql As String = Horas.ToString(CultureInfo.InvariantCulture)
            Dim data As DataTable
            Dim DtTiemp As Double
            ' No selected grid row means a new entry for the current order line; a selected row
            ' means an update of that entry by its ident.
            If dgvTiemposMuertos.SelectedRows.Count = 0 Then
                If sTipoSistema = "AdminPAQ" Then
                    ' AdminPAQ statements write the date inside a {^...} literal; the other branch
                    ' writes it as a quoted yyyyMMdd string.
                    IClsManttoTablas.operacion("INSERT INTO tiempome (identpp,tipo,Fecha,Horas,Identtc) VALUES (" & grdPartidas.CurrentRow.Cells("IDENT").Value & "," & bTiempoME & "," & FechaTi.ToString("{^yyyy/MM/dd}") & "," & HorasSql & "," & Tipo & ")")
                Else
                    IClsManttoTablas.operacion("INSERT INTO tiempome (identpp,tipo,Fecha,Horas,Identtc) VALUES (" & grdPartidas.CurrentRow.Cells("IDENT").Value & "," & bTiempoME & ",'" & FechaTi.ToString("yyyyMMdd") & "'," & HorasSql & "," & Tipo & ")")
                End If
            Else
                Dim ident As Integer = CInt(dgvTiemposMuertos.CurrentRow.Cells.Item("dgvident").Value)
                If sTipoSistema = "AdminPAQ" Then
                    IClsManttoTablas.operacion("UPDATE tiempome SET Fecha=" & FechaTi.ToString("{^yyyy/MM/dd}") & ", Horas=" & HorasSql & ", Identtc=" & Tipo & " WHERE ident=" & ident)
                Else
                    IClsManttoTablas.operacion("UPDATE tiempome SET Fecha='" & FechaTi.ToString("yyyyMMdd") & "', Horas=" & HorasSql & ", Identtc=" & Tipo & " WHERE ident=" & ident)
                End If
            End If
            data = New DataTable
            ' Reloads with the same mode filter the opener used: bTiempoME 1 pairs with concept
            ' type 70, and 2 with 72.
            data = ICLSDevuelveDts.DevuelveDTS("TM.Fecha, tm.Horas, tc.Descrip, tm.ident, tm.identpp, tm.identtc, tm.tipo", "tiempome tm inner join tblconceptostk tc on tm.identtc=tc.ident", " where tm.tipo = " & bTiempoME & " and (tc.ctipodoc=" & If(bTiempoME = 1, 70, 72) & " and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value & ")").Tables(0)
            dgvTiemposMuertos.DataSource = data
            DtTiemp = ICLSDevuelveDts.DevuelveValor("sum(horas) as Horas", "tiempome tm", "Where tm.tipo = " & bTiempoME & " and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value, "D")
            txtTotalTME.Text = FormatNumber(DtTiemp, iDecimalesUnidades, TriState.True, TriState.True, TriState.True)
        End If
        ' Reset even when nothing was saved.
        txtTiempoME.Text = "0.00"
    End Sub

    Private Sub tstborrar_Click(sender As Object, e As EventArgs) Handles tstborrar.Click
        ' CurrentRow is read only after a selection exists.
        If dgvTiemposMuertos.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un tiempo muerto por favor!", "Atención")
            Exit Sub
        End If
        Dim ident As Integer = CInt(dgvTiemposMuertos.CurrentRow.Cells.Item("dgvident").Value)
        ' A non-positive ident is skipped without a prompt.
        If ident > 0 Then
            If MessageBox.Show("Desea eliminar el tiempo muerto?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                IClsManttoTablas.operacion("DELETE FROM tiempome WHERE ident=" & ident)
                Dim data As New DataTable
                ' After the delete, grid and total are rebuilt from the database in the current
                ' mode; an empty sum shows as 0.00.
                data = ICLSDevuelveDts.DevuelveDTS("TM.Fecha, tm.Horas, tc.Descrip, tm.ident, tm.identpp, tm.identtc, tm.tipo", "tiempome tm inner join tblconceptostk tc on tm.identtc=tc.ident", " where tm.tipo = " & bTiempoME & " and (tc.ctipodoc=" & If(bTiempoME = 1, 70, 72) & " and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value & ")").Tables(0)
                dgvTiemposMuertos.DataSource = data
                Dim DtTiemp As String = ICLSDevuelveDts.DevuelveValor("sum(horas) as Horas", "tiempome tm", "Where tm.tipo = " & bTiempoME & " and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value, "I")
                If DtTiemp = "" Or DtTiemp = "NULL" Then DtTiemp = "0.00"
                txtTotalTME.Text = FormatNumber(DtTiemp, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
            End If
        End If

    End Sub

    Private Sub tstSalirTM_Click(sender As Object, e As EventArgs) Handles tstSalirTM.Click
        ' The texts are compared as strings, so the plan is saved only when the displayed totals
        ' differ. In extra-time mode (2) the total is not copied back and nothing is saved.
        If txtTotalTME.Text <> txtTMuerto.Text Then
            If bTiempoME = 1 Then
                txtTMuerto.Text = FormatNumber(txtTotalTME.Text, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                GuardaPlaneacion()
            End If
        End If

        ' The panel is hidden and the form re-enabled in every case.
        pnlTiemposMuertos.Visible = False
        abilitaform()
    End Sub

    Private Sub txtTiempoME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTiempoME.KeyPress
        ICLSLlenaControl.numeros(e, txtTiempoME)
    End Sub

    Private Sub txtTiempoME_LostFocus(sender As Object, e As EventArgs) Handles txtTiempoME.LostFocus
        ' Keeps the field holding a number so the save handler's test and parse see a value.
        If txtTiempoME.Text = "" Or txtTiempoME.Text = "NULL" Then
            txtTiempoME.Text = "0.00"
        End If
    End Sub
    Private Sub cmdF3TE_Click(sender As Object, e As EventArgs) Handles cmdF3TE.Click
        Dim bTipo As Byte
        If Not SelOrden() Then
            Exit Sub
        End If
        bTipo = ValidaUsuario(Trim(mskAcceso.Text))
        If bTipo = 4 Then
            bTiempoME = 2

            inabilitaform()
            lblTituloTME.Text = "Tiempo Extra (Horas)"
            ICLSLlenaControl.llenaCombo(cboTiempoMuerto, "DESCRIP, ident", "tblconceptostk", " where ctipodoc=72 and clave='PNOP' order by Descrip asc")
            txtTiempoME.Text = "0.00"
            Dim data As DataTable = New DataTable
            data = ICLSDevuelveDts.DevuelveDTS("TM.Fecha, tm.Horas, tc.Descrip, tm.ident, tm.identpp, tm.identtc, tm.tipo", "tiempome tm inner join tblconceptostk tc on tm.identtc=tc.ident", " where tm.tipo = 2 and (tc.ctipodoc=72 and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value & ")").Tables(0)
            dgvTiemposMuertos.DataSource = data
            Dim DtTiemp As String = ICLSDevuelveDts.DevuelveValor("sum(horas) as Horas", "tiempome tm", "Where tm.tipo = 2 and tm.identpp=" & grdPartidas.CurrentRow.Cells("IDENT").Value, "I")

            If DtTiemp = "" Or DtTiemp = "NULL" Then DtTiemp = "0.00"
            txtTotalTME.Text = FormatNumber(DtTiemp, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
            pnlTiemposMuertos.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Disables the main tab and menu while the time panel is open; abilitaform reverses it.
    ''' </summary>
    Private Sub inabilitaform()
        tabprincipal.Enabled = False
        pnlMenu.Enabled = False
    End Sub
    Private Sub abilitaform()
        tabprincipal.Enabled = True
        pnlMenu.Enabled = True
    End Sub

    Private Sub TxtRecursoHumano_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRecursoHumano.KeyPress
        ICLSLlenaControl.Enteros(e, TxtRecursoHumano)

    End Sub

    Private Sub TxtRecursoHumano_TextChanged(sender As Object, e As EventArgs) Handles TxtRecursoHumano.TextChanged
        ' Rescales the row's pieces per hour to the entered headcount: PXHORA divided by txtRH
        ' gives pieces per person, times TxtRecursoHumano. With PXHORA 120, txtRH 4 and 6 entered,
        ' txtpxHora becomes 30 × 6 = 180.
        If TxtRecursoHumano.Text > "" Then
            ' The second test reads as (txtRH.Text = 0) = False, so a zero in txtRH skips the
            ' division.
            If grdPartidas.CurrentRow.Cells.Item("PXHORA").Value <> 0 And txtRH.Text = 0 = False Then
                txtpxHora.Text = (grdPartidas.CurrentRow.Cells.Item("PXHORA").Value / txtRH.Text) * TxtRecursoHumano.Text
            End If
        End If
    End Sub

    Private Sub Tstbitacora_Click(sender As Object, e As EventArgs) Handles Tstbitacora.Click
        ' Opened non-modally, so this form stays usable.
        FrmGen09.Show()
    End Sub

    Private Sub grdPartidas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdPartidas.CellContentClick

    End Sub

    Private Sub tstFormatos_Click(sender As Object, e As EventArgs) Handles tstFormatos.Click


    End Sub

    Private Sub cboOrdenP_Click(sender As Object, e As EventArgs) Handles cboOrdenP.Click

    End Sub

    Private Sub cboOrdenP_LostFocus(sender As Object, e As EventArgs) Handles cboOrdenP.LostFocus

    End Sub

    Private Sub btnProd_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnProd_Click_1(sender As Object, e As EventArgs) Handles btnProd.Click


        ' Fills the global search parameters (code, name and id columns, table, and a condition
        ' prefix ending in "and ") for concepts of document type 2, using AdminPAQ or newer table
        ' names.
        If sTipoSistema = "AdminPAQ" Then
            GCampo1 = "ccodigoc01"
            GCampo2 = "cnombrec01"
            GCampo3 = "cidconce01"
            Gtabla = "mgw10006"
            GCondicion = "WHERE ciddocum01=2 and "
        Else
            GCampo1 = "CCODIGOCONCEPTO"
            GCampo2 = "CNOMBRECONCEPTO"
            GCampo3 = "CIDCONCEPTODOCUMENTO"
            Gtabla = "admConceptos"
            GCondicion = "where CIDDOCUMENTODE=2 and "
        End If
        ICLSConfiguraControl.BuscaF3(txtCodConcep, 19, 0, Nothing)
        ' After the search, its chosen code, description and id are copied from
        ' FrmGen002_Busquedas; the id goes to sIdConcep.
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        sIdConcep = FrmGen002_Busquedas.Gidentificador

        ' The background load starts only when a concept was chosen and the worker is idle, since
        ' RunWorkerAsync throws while the worker is busy.
        If txtCodConcep.Text <> "" AndAlso Not bgwPedidos.IsBusy Then
            bgwPedidos.RunWorkerAsync()
        End If
    End Sub
End Class
