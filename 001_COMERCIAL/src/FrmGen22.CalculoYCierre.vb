' Part of FrmGen22 that accumulates production minutes and pieces, edits dates in the assignment
' grid, loads coupons for a production order, and closes captured operations by week or by folio.
' The running total dTotalMinCup is form-level state, so it keeps growing across calls to
' calculaValor. Date editing works by showing dtpFechaProd over a cell of column 11, then writing
' its value back when the picker is left. Both searches set the shared GCampo1–3, Gtabla and
' GCondicion before calling BuscaF3, and then read the chosen row back from FrmGen002_Busquedas.
' The coupon and closing panels each disable the header and toolbar while they are open, and a
' matching button restores them.
Imports System.Data.SqlClient
Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds dNPzas pieces at dTiempAct minutes each to the running totals, but only when workday
    ''' minutes (jornada minus comida) are positive. For example, 480 − 30 = 450 proceeds, while 30
    ''' − 30 = 0 shows the message, clears txtCodPrin and accumulates nothing.
    ''' </summary>
    Private Sub calculaValor(ByVal dNPzas As Double, ByVal dTiempAct As Double, ByVal iOrdenP As Integer, ByVal sTipoCup As String)
        Dim dMinJor As Double
        DejarMensajeEnModoDepuracion()
        dMinJor = CDbl(Me.txtMinJornadas.Text) - CDbl(Me.txtMinComida.Text)
        If dMinJor = 0 Or dMinJor < 0 Then 'CUALQUIER OPERACION DE RESTA QUE DE COMO RESULTADO=0 NO SE GUARDA
            Me.iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "Los minutos de jornada no deben ser igual o menor a los minutos de comida!!!", 0)
            Me.txtCodPrin.Text = ""
            Me.PicMsg.Focus()
        Else
            ' When the order's OP transaction has muestra = 1, the activity time is raised by the
            ' percentage stored in configuration row ctipodoc 662, ident 70, except for coupons of
            ' type "C.I.". For example, 10% on 2.0 minutes gives 2.0 × 1.10 = 2.2.
            If CDbl(Me.iCLSdevuelveDts.DevuelveValor("muestra", "transacciodocto", "where folio=" & iOrdenP & " and concep='OP'", "S")) = 1 Then
                Dim dVTCP As Double = CDbl(Me.iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "S").Trim)
                If sTipoCup <> "C.I." Then
                    dTiempAct = dTiempAct * ((dVTCP / 100) + 1)
                End If
            End If
            ' Because dTotalMinCup persists between calls, 5 pieces at 2.2 minutes add 11 minutes
            ' to whatever was already there. The percentage is then total minutes divided by
            ' txtTotalJor times 100, read back from the formatted text.
            dTotalMinCup = dTotalMinCup + (dNPzas * dTiempAct)
            Me.txtTotalMin.Text = FormatNumber(dTotalMinCup, iDecimalesUnidades)
            Me.txtPorcenProd.Text = FormatNumber(CDbl(Me.txtTotalMin.Text) / CDbl(Me.txtTotalJor.Text) * 100, iDecimalesUnidades)
            ' The piece total is kept only in the textbox, so it is parsed, increased and
            ' reformatted on each call.
            Me.txtTotPza.Text = FormatNumber(CDbl(Me.txtTotPza.Text) + dNPzas, iDecimalesUnidades)
            Me.txtMinProd.Text = FormatNumber(CDbl(Me.txtTotPza.Text) * CDbl(Me.txtTotalMin.Text))
        End If
    End Sub

    ''' <summary>
    ''' A change to either the jornada or the comida field triggers calculaMin once focus leaves it.
    ''' </summary>
    Private Sub txtMinComida_LostFocus(sender As Object, e As EventArgs) Handles txtMinComida.LostFocus, txtMinJornadas.LostFocus
        DejarMensajeEnModoDepuracion()
        calculaMin()
    End Sub

    ''' <summary>
    ''' Overlays dtpFechaProd on the current grid cell, sized to the cell's clipped display width,
    ''' and loads the cell's value so the date can be edited in place.
    ''' </summary>
    Private Sub ponerdtpicker()
        DejarMensajeEnModoDepuracion()
        Dim iColu As Integer
        Dim rect As Rectangle = New Rectangle()
        rect = Me.dgvAsignacion.GetCellDisplayRectangle(Me.dgvAsignacion.CurrentCell.ColumnIndex, Me.dgvAsignacion.CurrentCell.RowIndex, True)
        Dim rectV As Rectangle = Me.dgvAsignacion.GetCellDisplayRectangle(Me.dgvAsignacion.CurrentCell.ColumnIndex, Me.dgvAsignacion.CurrentCell.RowIndex, False)
        Me.dtpFechaProd.Width = rect.Width

        ' Since the picker width was just set to rect.Width, this reduces to rect.X + 28. A cell
        ' at X = 100 therefore places the picker at 129.
        iColu = rect.X + 28 + rect.Width - Me.dtpFechaProd.Width
        Me.dtpFechaProd.Location = New Point(CInt(iColu + 1), CInt(rect.Y + 3))

        Me.dtpFechaProd.Visible = True
        ' The cell must hold a value convertible to Date, or this assignment throws.
        Me.dtpFechaProd.Value = Me.dgvAsignacion.Item(Me.dgvAsignacion.CurrentCell.ColumnIndex, Me.dgvAsignacion.CurrentCell.RowIndex).Value
        Me.dtpFechaProd.Focus()
    End Sub
    Private Sub dgvAsignacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAsignacion.CellClick
        DejarMensajeEnModoDepuracion()
        ' Only rows below NumRenglon and only column 11 (Fecha mov., which ponerFecha writes) open the picker.
        If e.RowIndex >= 0 AndAlso e.RowIndex < NumRenglon Then
            If e.ColumnIndex = 11 Then
                ' Keeps the cell's value as it was before the picker changes it.
                sFechaLab = Me.dgvAsignacion.Item(e.ColumnIndex, e.RowIndex).Value
                Me.ponerdtpicker()
            End If
        End If
    End Sub

    Private Sub ponerFecha()
        DejarMensajeEnModoDepuracion()
        Try
            ' Writes the date as culture short-date text into the row currently selected, not
            ' necessarily the row that was clicked. Any exception is only shown in a message box.
            Me.dgvAsignacion.Item(11, Me.dgvAsignacion.CurrentRow.Index).Value = FormatDateTime(Me.dtpFechaProd.Value, DateFormat.ShortDate)
        Catch error2 As Exception
            MessageBox.Show(error2.Message)
        End Try
    End Sub
    Private Sub dtpFechaProd_KeyUp(sender As Object, e As KeyEventArgs) Handles dtpFechaProd.KeyUp
        DejarMensajeEnModoDepuracion()
        ' Keys.Return and Keys.Enter have the same value, so either test catches the Enter key.
        If e.KeyValue = Keys.Return Or e.KeyValue = Keys.Enter Then
            Me.dtpFechaProd.Visible = False
            Me.ponerFecha()
        End If
    End Sub

    Private Sub dtpFechaProd_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaProd.CloseUp
        DejarMensajeEnModoDepuracion()
        ' Closing the dropdown commits the date just like pressing Enter, with the picker hidden
        ' first.
        Me.dtpFechaProd.Visible = False
        Me.ponerFecha()
    End Sub

    Private Sub dtpFechaProd_LostFocus(sender As Object, e As EventArgs) Handles dtpFechaProd.LostFocus
        DejarMensajeEnModoDepuracion()
        ' Leaving the picker by any other route also commits, so an edit is written however the
        ' user exits.
        Me.dtpFechaProd.Visible = False
        Me.ponerFecha()
    End Sub


#Region "Cupones"


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        DejarMensajeEnModoDepuracion()
        ' The search shows order number plus folio, then "->" and the document type, with "_" and
        ' seriedoc appended only when a series is present.
        GCampo1 = "CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END"
        GCampo2 = "cnombrep01"
        GCampo3 = "ident"
        Gtabla = "planea_produccion PP "
        GCondicion = "where padre='0' and "
        ' BuscaF3 reads the globals set above; the order search is limited to top-level orders
        ' (padre = '0').
        Call iclsConfiguraControl.BuscaF3(Me.txtOrdProd, 200, 150, Nothing)
        Dim iGorden As Integer
        ' A non-empty GCodigo means a row was chosen, so the order fields are filled and the
        ' coupon grid is rebuilt from scratch.
        If FrmGen002_Busquedas.GCodigo > "" Then
            Me.txtOrdProd.Text = FrmGen002_Busquedas.GCodigo
            Me.txtNomProd.Text = FrmGen002_Busquedas.GDescripcion
            iGorden = CInt(FrmGen002_Busquedas.Gidentificador)
            Me.dgvCupones.Rows.Clear()
            Dim dt As DataTable
            If sTipoSistema = "AdminPAQ" Then
                dt = iCLSdevuelveDts.DevuelveDTS("", "", "", 4).Tables(0)
            Else
                dt = iCLSdevuelveDts.DevuelveDTS("codoper,nomoper,CCODIGOPRODUCTO,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,minactiv,Abrevia,tblcapturaoper.fechatra,COSTACTIV, " &
                                        "tblcapturaoper.folio as folio_captura", "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO " &
                                        "inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto " &
                                        "inner join tblcapturaoper on tblcupones.id=tblcapturaoper.cupones inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario " &
                                        "inner join tblEtiqueta on tblCupones.Tipo_cupon=tblEtiqueta.Tipo", "where PP.ident=" & iGorden, 7).Tables(0)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Grid column order differs from the query: item 1 (nomoper) comes before item
                    ' 0 (codoper), item 11 (COSTACTIV) is skipped, and folio_captura goes last.
                    Me.dgvCupones.Rows.Add(dt.Rows(i).Item(1), dt.Rows(i).Item(0), dt.Rows(i).Item(2), dt.Rows(i).Item(3), dt.Rows(i).Item(4), dt.Rows(i).Item(5), dt.Rows(i).Item(6), dt.Rows(i).Item(7), dt.Rows(i).Item(8), dt.Rows(i).Item(9), dt.Rows(i).Item(10), dt.Rows(i).Item(12))
                Next
            End If
        End If
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        DejarMensajeEnModoDepuracion()
        ' The coupon panel acts modally by disabling the header and toolbar until ToolStripButton9
        ' re-enables them.
        Me.pnlCupones.Visible = True
        Me.grbEncabezado.Enabled = False
        Me.tstMenu.Enabled = False
    End Sub

    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        DejarMensajeEnModoDepuracion()
        Me.pnlCupones.Visible = False
        Me.grbEncabezado.Enabled = True
        Me.tstMenu.Enabled = True
    End Sub
#End Region

    Private Sub dgvAsignacion_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvAsignacion.CellMouseDown
        DejarMensajeEnModoDepuracion()
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        DejarMensajeEnModoDepuracion()
        ' Only weeks of the current year are loaded, and an empty calendar stops here before the
        ' panel opens.
        Me.cmbSemanas.DataSource = Me.iCLSdevuelveDts.DevuelveDTS("'Semana ' + Ltrim(str(numsemana)) semana,id", "tblcalendario", "where anio=" & Now.Year, 5).Tables(0)
        If Me.cmbSemanas.Items.Count = 0 Then
            MsgBox("Debe de agregar el calendario de fecchas...")
            Exit Sub
        End If
        Dim iSemActiva As Integer
        Dim dHoy As Date
        dHoy = Now
        If sTipoSistema = "AdminPAQ" Then
            ' The preselected week is the highest id whose start date diaini, stored as dd/mm/yyyy
            ' text, is on or before today. For AdminPAQ the substrings are rearranged for CTOD and
            ' compared with a FoxPro date literal.
            iSemActiva = CInt(iCLSdevuelveDts.DevuelveValor("top(1) id", "tblcalendario", "where CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) <= {^" & dHoy.ToString("yyyy/MM/dd") & "} and anio=" & Now.Year & " ORDER BY id desc", "I"))
        Else
            ' SQL Server converts diaini with style 103 (dd/mm/yyyy) before the same comparison.
            iSemActiva = CInt(iCLSdevuelveDts.DevuelveValor("top(1) id", "tblcalendario", "where convert(date,diaini,103) <= '" & dHoy.ToString("yyyy/MM/dd") & "' and anio=" & Now.Year & " ORDER BY id desc", "I"))
        End If
        Me.cmbSemanas.SelectedValue = iSemActiva
        Me.pnlCerrar.Visible = True
        Me.grbEncabezado.Enabled = False
        Me.tstMenu.Enabled = False
    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        DejarMensajeEnModoDepuracion()
        Dim iResp As Integer
        ' In week mode the flag starts True, so the panel closes after a week is closed. In folio
        ' mode it becomes True only when a numeric folio is closed or the user answers No.
        Dim bCierraPanel As Boolean = Me.rdbSemana.Checked
        If Me.txtPwd.Text > "" Then
            iResp = Me.iCLSLlenaControl.AutorizaProceso(Me.txtPwd.Text, PROCESO_CIERRE)
            ' From AutorizaProceso, 0 means authorized and 1 means the user lacks the privilege.
            ' Any other value is treated as a wrong password.
            If iResp = 0 Then
                If Me.rdbSemana.Checked Then
                    Dim dfechaini, dfechafin As Date
                    ' diaini and diafin text is converted to Date by VB using the current culture,
                    ' then rewritten as yyyy/MM/dd for the range update.
                    dfechaini = Me.iCLSdevuelveDts.DevuelveValor("diaini", "tblcalendario", "where id=" & Me.cmbSemanas.SelectedValue, "S").Trim
                    dfechafin = Me.iCLSdevuelveDts.DevuelveValor("diafin", "tblcalendario", "where id=" & Me.cmbSemanas.SelectedValue, "S").Trim
                    ' Closing sets idmolde = 2 on every capture in the week's date range, and then
                    ' marks the calendar week with estado 'F'.
                    Me.iClsManttoTablas.operacion("update tblcapturaoper set idmolde=2 where fechatra between '" & dfechaini.ToString("yyyy/MM/dd") & "' and '" & dfechafin.ToString("yyyy/MM/dd") & "'")
                    Me.iClsManttoTablas.operacion("update tblcalendario set estado='F' where id=" & Me.cmbSemanas.SelectedValue)
                Else
                    If Me.txtFolCerr.Text <> "" Then
                        If MsgBox("Realmente deseas cerrar este folio... una vez realizada la operación no podras realizar cambios a este folio", vbYesNo + vbExclamation) = vbYes Then
                            Dim lFolio As Long
                            ' A folio that is not numeric is skipped, and the panel stays open below.
                            If Long.TryParse(Me.txtFolCerr.Text.Trim, lFolio) Then
                                Me.iClsManttoTablas.operacion("update tblcapturaoper set idmolde=2 where folio=" & lFolio)
                                bCierraPanel = True
                            End If
                        Else
                            bCierraPanel = True
                        End If
                    Else
                        MsgBox("Introduce el folio", vbExclamation)
                    End If
                End If
                If bCierraPanel Then
                    Me.pnlCerrar.Visible = False
                    Me.grbEncabezado.Enabled = True
                    Me.tstMenu.Enabled = True
                End If
            Else
                If iResp = 1 Then
                    Me.iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El usuario no tiene privilegios para realizar esta operación", 30)
                    Me.PicMsg.Focus()
                Else
                    Me.iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "Contraseña incorrecta", 13)
                    Me.PicMsg.Focus()
                End If
            End If
            ' The password is cleared after every attempt, whatever the result.
            Me.txtPwd.Text = ""
        Else
            Me.iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "Introduzca la contraseña", 6)
            Me.PicMsg.Focus()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        DejarMensajeEnModoDepuracion()
        GCampo1 = "folio"
        GCampo2 = "nomoper"
        GCampo3 = "codoper"
        Gtabla = "tblcapturaoper inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario"
        GCondicion = "WHERE "
        ' Searches captured operations joined with their operator; the chosen folio and operator
        ' name fill the fields used to close by folio.
        Call iclsConfiguraControl.BuscaF3(Me.txtFolCerr, 208, 200, Nothing)
        If FrmGen002_Busquedas.GCodigo > "" Then
            Me.txtFolCerr.Text = FrmGen002_Busquedas.GCodigo.Trim
            Me.txtOperCerr.Text = FrmGen002_Busquedas.GDescripcion.Trim
        End If
    End Sub
End Class
