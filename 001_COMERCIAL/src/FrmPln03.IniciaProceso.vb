' Drives a production-planning map: the user picks a process, a shift and a range of order codes,
' and the map grid is rebuilt through LlenarTablas, columnas and llenarMapa. The start and end
' code boxes each resolve to an ident through their TextChanged handlers, and the two idents are
' compared to set incidencia. incidencia decides whether the toolbar button and the menu items
' rebuild the map. The date grid dgvFechas is kept in line with DgvMapa by turning a map column
' index into a date column index. A right-click on a coloured cell stores its text in sOrden, and
' the context-menu items then lengthen or shorten that order by one shift and redraw.
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both a process and a shift must be chosen. incidencia is 1 while the chosen end code has a
    ''' lower ident than the start code, and in that case the map is not rebuilt.
    ''' </summary>
    Private Sub TstEmbarque_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TstEmbarque.Click
        LimpiaSeleccion()
        If cmbProceso.Text = "" Or CmbTurno.Text = "" Then
            MsgBox("Debe de seleccionar un Proceso y/o Turno", MsgBoxStyle.Information)
            Exit Sub
        End If
        If incidencia = 0 Then
            Call LlenarTablas()
            iniciaProceso()
        Else
            Call ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "No se puede ejecutar el reporte, corrija los parámetros", 2)
        End If
    End Sub
    ''' <summary>
    ''' Resets the shared drawing state before each rebuild: largo returns to 291, iniA to 0 and
    ''' bandera to 2. columnas runs before llenarMapa, so the grid has its columns before it is
    ''' filled.
    ''' </summary>
    Private Sub iniciaProceso()
        LimpiaSeleccion()
        largo = 291
        iniA = 0
        bandera = 2
        Dim turnos As Integer = CmbTurno.Items.Count
        Call columnas()
        ' When the map shows both scroll bars, the panel around it is enlarged to 1033 by 750
        ' before filling.
        If DgvMapa.ScrollBars = ScrollBars.Both Then
            Panel9.Size = New Point(1033, 750)
        End If
        Call llenarMapa()
    End Sub

    ''' <summary>
    ''' One handler serves three legend panels. DgvMapa_MouseDown compares a cell's colour with the
    ''' current colours of Panel6 and Panel11, so recolouring those panels changes which cells open
    ''' the context menu.
    ''' </summary>
    Private Sub Panel3_DoubleClick(sender As Object, e As EventArgs) Handles Panel3.DoubleClick, Panel6.DoubleClick, Panel11.DoubleClick
        Dim panel_Color As Panel = sender
        ColorDialog1.Color = panel_Color.BackColor
        ColorDialog1.FullOpen = False
        ColorDialog1.ShowHelp = False
        ColorDialog1.ShowDialog()
        panel_Color.BackColor = ColorDialog1.Color
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the view right by one shift width (turno). DgvMapa scrolls to column scroll1 and
    ''' dgvFechas to (scroll1 - 291) / SmallChange + 3; with SmallChange 3 and scroll1 297, the date
    ''' grid starts at column 5. The division gives a Double that is rounded when assigned, so 296
    ''' gives 4.67 and also lands on 5. An index outside either grid throws, and the message is
    ''' shown.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            scroll1 = scroll1 + turno
            dgvFechas.FirstDisplayedScrollingColumnIndex = (scroll1 - 291) / HScrollBar1.SmallChange + 3
            DgvMapa.FirstDisplayedScrollingColumnIndex = scroll1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves left by one shift width only while scroll1 is above 291. At or below 291 the position
    ''' is reset to 0 and neither grid is scrolled.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If scroll1 > 291 Then
                scroll1 = scroll1 - turno
                dgvFechas.FirstDisplayedScrollingColumnIndex = (scroll1 - 291) / HScrollBar1.SmallChange + 3
                DgvMapa.FirstDisplayedScrollingColumnIndex = scroll1
            Else
                scroll1 = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub dgvFechas_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvFechas.Scroll
    End Sub

    ''' <summary>
    ''' Uses the same column mapping as the buttons but takes the bar's new value, so NewValue 291
    ''' puts date column 3 first. scroll1 is not updated here, and an out-of-range index is ignored
    ''' silently.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        LimpiaSeleccion()
        Try
            dgvFechas.FirstDisplayedScrollingColumnIndex = (e.NewValue - 291) / HScrollBar1.SmallChange + 3
            DgvMapa.FirstDisplayedScrollingColumnIndex = e.NewValue
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each tick rebuilds the map once without checking incidencia. The timer is switched off
    ''' afterwards, so it does not fire again until something re-enables it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        LimpiaSeleccion()
        Timer1.Enabled = True
        iniciaProceso()
        Timer1.Enabled = False
    End Sub

    Private Sub DgvMapa_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvMapa.CellContentClick

    End Sub
    Private Sub DgvMapa_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DgvMapa.CellPainting


    End Sub

    ''' <summary>
    ''' Offers the order codes that can start the range. A code is orden plus folio, trimmed, then
    ''' '-&gt;' and the document type, plus '_' and the series when a series exists; orden 12, folio
    ''' A, type OV and series S give '12A-&gt;OV_S'.
    ''' </summary>
    Private Sub btnFolioIni_Click(sender As Object, e As EventArgs) Handles btnFolioIni.Click
        Try
            Dim foliokey As String = Nothing
            Dim descripcion As String = Nothing

            Dim Folio As DataTable = New DataTable

            ' Both branches keep only section-1 rows with tracking state 21 or higher, a positive
            ' quantity to produce, not cancelled, not closed and padre '0', ordered by ident. The
            ' AdminPAQ branch writes booleans as .F. and filters through a subquery on the same
            ' code expression instead of joining directly.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Folio = ICLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                       "planea_produccion pp",
                                       "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in (SELECT distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo from planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident where pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=.F. and pp.bcierrecos=.F.) AND pp.padre = '0' order by pp.ident asc").Tables(0)
            Else
                Folio = ICLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo,pp.cnombrep01 Descripcion,pp.ident  Identificador",
                                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident",
                                                    "where pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 and pp.padre='0' order by Identificador asc").Tables(0)
            End If

            ' BuscaF3 shows the lookup. The chosen code is read back from
            ' FrmGen002_Busquedas.GCodigo and is blank when nothing was picked, which leaves the
            ' box unchanged.
            ICLSConfiguraControl.BuscaF3(Me.txtFolioIni, 30, 25, Folio)
            descripcion = Trim(FrmGen002_Busquedas.GCodigo)
            If descripcion <> "" Then
                ' Setting the text fires txtFolioIni_TextChanged, which fills txtFolioIniId before
                ' the comparison below runs.
                Me.txtFolioIni.Text = descripcion
                If txtFolioFin.Text <> "" Then
                    ' A blank ident counts as 0 for the end and -1 for the start, so a blank end
                    ' ident fails against any start ident above 0. Start 15 with end 10 sets
                    ' incidencia to 1 and blocks the report; start 15 with end 15 clears it.
                    If CInt(IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 0)) < CInt(IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, -1)) Then
                        Call ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "El folio final no puede ser menor al inicial", 3)
                        incidencia = 1
                    Else
                        Call ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 5)
                        incidencia = 0
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors btnFolioIni_Click for the end of the range. It writes into txtFolioFin, and it
    ''' compares idents only when a start code is already present.
    ''' </summary>
    Private Sub btnFolioFin_Click(sender As Object, e As EventArgs) Handles btnFolioFin.Click
        Try
            Dim foliokey As String = Nothing
            Dim descripcion As String = Nothing

            Dim Folio As DataTable = New DataTable

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Folio = ICLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                       "planea_produccion pp",
                                       "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in (SELECT distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo from planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident where pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=.F. and pp.bcierrecos=.F.) AND pp.padre = '0' order by pp.ident asc").Tables(0)
            Else
                Folio = ICLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo,pp.cnombrep01 Descripcion,pp.ident  Identificador",
                                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident",
                                                    "where pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 and pp.padre='0' order by Identificador asc").Tables(0)
            End If

            ICLSConfiguraControl.BuscaF3(Me.txtFolioFin, 30, 24, Folio)
            descripcion = Trim(FrmGen002_Busquedas.GCodigo)
            If descripcion <> "" Then
                Me.txtFolioFin.Text = descripcion
                If txtFolioIni.Text <> "" Then
                    If CInt(IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 0)) < CInt(IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, -1)) Then
                        Call ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "El folio final no puede ser menor al inicial", 3)
                        incidencia = 1
                    Else
                        Call ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 5)
                        incidencia = 0
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the code into the smallest ident that shares it, while the end box uses the largest,
    ''' so a code held by several rows is covered whole by the range. Single quotes are doubled so
    ''' the code can sit inside the SQL literal.
    ''' </summary>
    Private Sub txtFolioIni_TextChanged(sender As Object, e As EventArgs) Handles txtFolioIni.TextChanged
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            txtFolioIniId.Text = ICLSdevuelveDts.DevuelveValor("min(pp.ident)", "planea_produccion pp", "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" & Me.txtFolioIni.Text.Trim.Replace("'", "''") & "'", "S")
        Else
            txtFolioIniId.Text = ICLSdevuelveDts.DevuelveValor("min(pp.ident)", "planea_produccion pp", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" & Me.txtFolioIni.Text.Trim.Replace("'", "''") & "'", "S")
        End If

    End Sub

    Private Sub txtFolioFin_TextChanged(sender As Object, e As EventArgs) Handles txtFolioFin.TextChanged
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            txtFolioFinId.Text = ICLSdevuelveDts.DevuelveValor("max(pp.ident)", "planea_produccion pp", "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" & Me.txtFolioFin.Text.Trim.Replace("'", "''") & "'", "S")
        Else
            txtFolioFinId.Text = ICLSdevuelveDts.DevuelveValor("max(pp.ident)", "planea_produccion pp", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" & Me.txtFolioFin.Text.Trim.Replace("'", "''") & "'", "S")
        End If

    End Sub

    Private Sub DgvMapa_Paint(sender As Object, e As PaintEventArgs) Handles DgvMapa.Paint


    End Sub

    Private Sub mnuNuevo_Click(sender As Object, e As EventArgs) Handles mnuNuevo.Click
        Try
            operacion("Agregar")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lengthens the order in sOrden by one shift for "Agregar" and shortens it for any other
    ''' value. It stores the new end date, end shift and duration, then rebuilds the map if
    ''' incidencia is 0.
    ''' </summary>
    Private Sub operacion(ByVal sOperacion)
        Dim dtCost As Data.DataTable

        Dim Ident As String

        ' The ident is the text after the first '-' in the cell value. Without a '-', IndexOf
        ' returns -1 and the whole text is used.
        Ident = sOrden.Substring(sOrden.IndexOf("-") + 1)

        dtCost = ICLSdevuelveDts.DevuelveDTS("finicial,ffinal,idprodu01,maquina,molde,tinicial,tfinal,pxhora", "planea_produccion", "WHERE ident=" & Ident, 9).Tables(0)
        ' This local turno holds the group's shifts per day as text and hides the form-level turno
        ' used by the scroll buttons.
        Dim turno As String = ICLSdevuelveDts.DevuelveValor("turnodiari", "tblturnos", "where nombregrup='" & Me.CmbTurno.Text.Trim.Replace("'", "''") & "'", "S").Trim
        Dim diacomplet As String = ICLSdevuelveDts.DevuelveValor("diacomplet", "tblturnos", "where nombregrup='" & Me.CmbTurno.Text.Trim.Replace("'", "''") & "'", "S").Trim

        Dim ciclo As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT idturno, diaadi, turnoadi FROM tblturnos WHERE nombregrup=@p0", Me.CmbTurno.Text.Trim)
        ' Extra shifts count only when diaadi is positive. If the shift group has no row, ciclo(0)
        ' throws and the calling menu handler shows the message.
        Dim turnosAdicionales As Integer = If(Val(ciclo(0)("diaadi").ToString) > 0, CInt(Val(ciclo(0)("turnoadi").ToString)), 0)
        ' One more working day is counted when the extra shifts equal a full day: diacomplet 5,
        ' turnodiari 3, diaadi 1 and turnoadi 3 give 6 days.
        Dim diasSemana As Integer = Val(diacomplet) + If(turnosAdicionales = Val(turno), 1, 0)
        Dim horas As Double = Val(ClsFuncionesTK.ConsultaParametros("SELECT durhoras FROM planea_produccion WHERE ident=@p0", CInt(Ident))(0)(0).ToString)
        ' The order grows or shrinks by one shift and its end is recomputed from its start, as FrmPln02 does.
        If sOperacion = "Agregar" Then
            ' One shift is 24 hours divided by the shifts per day, so with 3 shifts the duration
            ' changes by 8 hours.
            horas = horas + 24 / Val(turno)
        Else
            horas = horas - 24 / Val(turno)
        End If
        ' Verifica_Tiempos returns a string split on carriage returns. The update below writes
        ' element 3 to ffinal and element 4 to tfinal, so it depends on that order.
        Dim infoTiempos As String() = IClsFuncionesTK.Verifica_Tiempos(CDate(dtCost(0)("finicial")), CInt(dtCost(0)("tinicial")), diasSemana, Val(turno), turnosAdicionales,
                                                                       Val(dtCost(0)("pxhora").ToString), False, CInt(ciclo(0)("idturno")), dtCost(0)("maquina").ToString.Trim, horas).Split(ControlChars.Cr)
        ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET ffinal=@p0, tfinal=@p1, durhoras=@p2 WHERE ident=@p3", infoTiempos(3), CInt(infoTiempos(4)), horas, CInt(Ident))
        If incidencia = 0 Then
            Call LlenarTablas()
            iniciaProceso()
        End If

    End Sub

    Private Sub mnuEliminar_Click(sender As Object, e As EventArgs) Handles mnuEliminar.Click
        Try
            operacion("Quitar")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only in detail mode does a right-click on a cell select it. The menu opens only when the
    ''' cell colour equals Panel11 or Panel6, and then the cell text becomes sOrden for operacion.
    ''' Any other cell hides the menu and leaves sOrden as it was.
    ''' </summary>
    Private Sub DgvMapa_MouseDown(sender As Object, e As MouseEventArgs) Handles DgvMapa.MouseDown
        LimpiaSeleccion()
        Try
            If rdbDetalle.Checked Then
                If e.Button = MouseButtons.Right Then
                    Dim dgvHitTestInfo As DataGridView.HitTestInfo = DgvMapa.HitTest(e.X, e.Y)
                    If dgvHitTestInfo.Type = DataGridViewHitTestType.Cell Then
                        DgvMapa.CurrentCell = DgvMapa.Rows(dgvHitTestInfo.RowIndex).Cells(dgvHitTestInfo.ColumnIndex)
                        If DgvMapa.Rows(dgvHitTestInfo.RowIndex).Cells(dgvHitTestInfo.ColumnIndex).Style.BackColor = Panel11.BackColor Or DgvMapa.Rows(dgvHitTestInfo.RowIndex).Cells(dgvHitTestInfo.ColumnIndex).Style.BackColor = Panel6.BackColor Then
                            ContextMenuStrip1.Visible = True
                            ContextMenuStrip1.Location = New System.Drawing.Point(e.X - 100, e.Y + 333)
                            sOrden = Trim(CStr(DgvMapa.CurrentCell.Value))
                        Else
                            ContextMenuStrip1.Visible = False
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
