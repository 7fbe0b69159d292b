''' <summary>
''' Builds a production-order status report from planea_produccion and exports it to Excel through a
''' hidden grid. Three radio buttons pick how orders are chosen: an order range picked through a
''' search dialog, a document date range, or a hand-made selection moved between dgvFuente and
''' dgvDestino. catOrden fills the order boxes and the iOrdInicio/iOrdFinal idents. tsbNuevo_Click
''' turns the active mode into one WHERE/ORDER tail (sCond), runs one detail query, derives status
''' texts per row into dgvReporte and exports it. Every query exists in two SQL dialects, chosen by
''' OdbConnection.sTipoSistema: one uses IIF/STR and the other CASE WHEN/convert.
''' </summary>
Public Class FrmRpEst02
    Dim iclsConfiguraControl As New CLSConfiguraControl
    ''' <summary>
    ''' Runs every query in this form; DevuelveDTS receives the select list, the from clause and the
    ''' where/order tail as separate strings.
    ''' </summary>
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iOrdInicio As Integer
    Dim iOrdFinal As Integer

    Private Sub FrmRpEst02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iclsConfiguraControl.InicializaForm(Me, "Reporte de estatus")

        Dim dts As DataTable
        ' The label joins the order number, folio, "->" and tipodoc, plus "_" and seriedoc when
        ' seriedoc is set. For orden 12, folio A, tipodoc P and seriedoc B, STR pads the number
        ' and LTRIM/RTRIM strip it, giving "12A->P_B".
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' order by orden", 0).Tables(0)
        Else
            ' Unlike the IIF form, this CASE also treats a NULL seriedoc as empty, so such rows
            ' get the short label instead of a NULL one.
            dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' order by orden", 0).Tables(0)
        End If

        ' Column 0 holds the label and column 1 the ident. The transfer buttons move both cells,
        ' and free mode later reads column 1 of dgvDestino as the ident list.
        For x = 0 To dts.Rows.Count - 1
            dgvFuente.Rows.Add(dts(x)(0), dts(x)(1))
        Next

    End Sub

    ''' <summary>
    ''' The Click handlers set all three radio buttons themselves and enable only their own mode's
    ''' controls. The CheckedChanged handlers are empty. Folio mode leaves only the order boxes and
    ''' their search buttons usable.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        rdbFecha.Checked = False
        rdbLibre.Checked = False
        rdbFolio.Checked = True
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = False
        txtOrdInicio.Enabled = True
        txtOrdFin.Enabled = True
        btnInicio.Enabled = True
        btnFin.Enabled = True
        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False
    End Sub

    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged

    End Sub

    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        rdbFolio.Checked = False
        rdbLibre.Checked = False
        rdbFecha.Checked = True
        dtpFechaI.Enabled = True
        dtpFechaF.Enabled = True
        txtOrdInicio.Enabled = False
        txtOrdFin.Enabled = False
        btnInicio.Enabled = False
        btnFin.Enabled = False
        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False
        ' Keeps the end picker from going below the start date when date mode is entered;
        ' dtpFechaI_ValueChanged keeps the same rule afterwards.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    Private Sub rdbLibre_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLibre.CheckedChanged

    End Sub

    ''' <summary>
    ''' Free mode enables both grids and all four transfer buttons and disables the order-range
    ''' controls.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        rdbFolio.Checked = False
        rdbFecha.Checked = False
        rdbLibre.Checked = True
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = True
        txtOrdInicio.Enabled = False
        txtOrdFin.Enabled = False
        btnInicio.Enabled = False
        btnFin.Enabled = False
        dgvFuente.Enabled = True
        dgvDestino.Enabled = True
        btnAgregaUno.Enabled = True
        btnAgregaTodo.Enabled = True
        btnRegresaUno.Enabled = True
        btnRegresaTodo.Enabled = True
    End Sub

    Private Sub txtOrdInicio_TextChanged(sender As Object, e As EventArgs) Handles txtOrdInicio.TextChanged

    End Sub

    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
        ' Runs in every mode, so the end date's lower bound always follows the start date.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    Private Sub txtOrdInicio_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrdInicio.KeyUp

    End Sub

    Private Sub btnFin_Click(sender As Object, e As EventArgs) Handles btnFin.Click
        catOrden("fin")
    End Sub

    Private Sub txtOrdFin_TextChanged(sender As Object, e As EventArgs) Handles txtOrdFin.TextChanged

    End Sub

    Private Sub txtOrdFin_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrdFin.KeyUp

    End Sub

    ''' <summary>
    ''' Builds the list for the search dialog (columns codigo, descripcion, identificador), opens it
    ''' with BuscaF3 and copies the chosen code and ident back. "inicio" lists every padre='0'
    ''' order. Any other tipo needs a start order and lists only orders numbered from it onward.
    ''' </summary>
    Private Sub catOrden(ByVal tipo As String)
        Try
            Dim dtsDatos As DataTable = Nothing
            ' Starts as the start box text in both modes but is only used to filter the end list.
            Dim sOrden As String = txtOrdInicio.Text

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If tipo = "inicio" Then
                    ' Clearing the end box forces the end to be picked again after the start
                    ' changes, so it can't stay below the new start.
                    txtOrdFin.Text = ""
                    dtsDatos = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) codigo, cnombrep01 descripcion,ident identificador", "planea_produccion", "where padre='0' order by orden,folio,tipodoc", 0).Tables(0)
                Else
                    If txtOrdInicio.Text = "" Then
                        MsgBox("Debe de introducir la orden de producción inicial", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                        Exit Sub
                    End If

                    ' The label ("7703Z01->OP") starts with the order number, its leading digits;
                    ' only orders from that number onward are offered for the end.
                    sOrden = Val(ClsFuncionesTK.NumeroDeOrden(sOrden)).ToString
                    ' Val keeps only the leading numeric part of what NumeroDeOrden returns. Text
                    ' with no leading number gives "0", which lists every order. The filter is
                    ' orden>=, so the start order itself is offered as an end.
                    dtsDatos = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) codigo, cnombrep01 descripcion,ident identificador", "planea_produccion", "where padre='0' and orden>=" & sOrden & " order by orden,folio,tipodoc", 0).Tables(0)
                End If
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                If tipo = "inicio" Then
                    txtOrdFin.Text = ""
                    dtsDatos = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END codigo, cnombrep01 descripcion,ident identificador", "planea_produccion", "where padre='0' order by orden,folio,tipodoc", 0).Tables(0)
                Else
                    If txtOrdInicio.Text = "" Then
                        MsgBox("Debe de introducir la orden de producción inicial", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If

                    sOrden = Val(ClsFuncionesTK.NumeroDeOrden(sOrden)).ToString
                    dtsDatos = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END codigo, cnombrep01 descripcion,ident identificador", "planea_produccion", "where padre='0' and orden>=" & sOrden & " order by orden,folio,tipodoc", 0).Tables(0)

                End If
            Else
                ' For any other system type no list is built and dtsDatos stays Nothing. Instead
                ' the shared OdbConnection fields name a product table, its columns and a
                ' condition for BuscaF3 to use.
                OdbConnection.GCampo1 = "ProductKey"
                OdbConnection.GCampo2 = "ProductName"
                OdbConnection.GCampo3 = "ProductID"
                OdbConnection.Gtabla = "orgProduct"
                OdbConnection.GCondicion = "Where (DiscontinuedOn IS NULL or DiscontinuedOn >= GETDATE()) and ProductTypeID = 2 and "
            End If

            If tipo = "inicio" Then
                ' sTextoF3 holds the text of the box being searched only during the BuscaF3 call
                ' and is reset to empty right after it.
                OdbConnection.sTextoF3 = txtOrdInicio.Text
            Else
                OdbConnection.sTextoF3 = txtOrdFin.Text
            End If
            If tipo = "inicio" Then
                iclsConfiguraControl.BuscaF3(txtOrdInicio, 8, 1, dtsDatos)
                OdbConnection.sTextoF3 = ""
                ' An empty GCodigo after the dialog leaves the box and its stored ident unchanged.
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    txtOrdInicio.Text = FrmGen002_Busquedas.GCodigo
                    iOrdInicio = FrmGen002_Busquedas.Gidentificador
                End If
            Else
                iclsConfiguraControl.BuscaF3(txtOrdFin, 0, 1, dtsDatos)
                OdbConnection.sTextoF3 = ""
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    txtOrdFin.Text = FrmGen002_Busquedas.GCodigo
                    iOrdFinal = FrmGen002_Busquedas.Gidentificador
                End If
            End If

        Catch ex As Exception
            ' Any failure while querying or searching is shown as a message and the boxes keep
            ' their previous values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        catOrden("inicio")
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        Try
            If dgvFuente.Rows.Count > 0 Then
                ' The current row's label and ident are added to dgvDestino before that row is
                ' removed from dgvFuente. The Rows.Count guard makes the button do nothing on an
                ' empty grid.
                dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
                dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every row first and clears the source once at the end; removing rows inside the loop
    ''' would shift the indexes being read.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Try
            For x = 0 To dgvFuente.Rows.Count - 1
                dgvDestino.Rows.Add(dgvFuente.Item(0, x).Value, dgvFuente.Item(1, x).Value)
            Next
            dgvFuente.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnAgregaUno_Click, moving the current destination row back to the source.
    ''' </summary>
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        Try
            If dgvDestino.Rows.Count > 0 Then
                dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
                dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        Try
            For x = 0 To dgvDestino.Rows.Count - 1
                dgvFuente.Rows.Add(dgvDestino.Item(0, x).Value, dgvDestino.Item(1, x).Value)
            Next
            dgvDestino.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each mode either exits with a message or leaves a WHERE/ORDER tail in sCond. One detail
    ''' query then fills dgvReporte, which is exported when it has rows.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Try
            Dim sCond As String = Nothing
            Dim dtsDts As DataTable
            If rdbFolio.Checked = True Then
                ' Folio mode needs both boxes filled, normally through the search buttons.
                If txtOrdInicio.Text = "" Or txtOrdFin.Text = "" Then
                    MsgBox("Debe de existir órdenes de producción seleccionadas", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    Exit Sub
                End If
                ' The folio text ("6601R01->OP") starts with the order number, its leading digits.
                Dim ordenI As String = ClsFuncionesTK.NumeroDeOrden(txtOrdInicio.Text)
                Dim ordenF As String = ClsFuncionesTK.NumeroDeOrden(txtOrdFin.Text)

                ' Both order numbers must convert with CInt; an empty one throws and is reported by
                ' the catch.
                If CInt(ordenI) > CInt(ordenF) Then
                    MsgBox("La orden de producción inicial es mayor a la final", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' When both labels carry the same order number, the label itself is matched, so
                ' only the exact start row is reported. For example, "6601R01->OP" to
                ' "6601R02->OP" gives 6601 for both and selects only the start label. Quotes are
                ' doubled for the SQL literal.
                If ordenI = ordenF Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCond = "WHERE padre='0' and IIF((seriedoc='' or seriedoc=NULL),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)))='" & txtOrdInicio.Text.Replace("'", "''") & "'"
                    Else
                        sCond = "WHERE padre='0' and CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ='" & txtOrdInicio.Text.Replace("'", "''") & "'"
                    End If

                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' This dialect compares an expression built from orden and part of folio,
                        ' not orden alone. The ORDER BY travels inside sCond because DevuelveDTS
                        ' gets the rest of the statement as this one string.
                        sCond = "WHERE padre='0' and Val(Str(orden) + SUBSTR(folio, 2))  between " + ordenI + " and " + ordenF + " order by orden,folio,tipodoc"
                    Else
                        ' BETWEEN includes both end orders.
                        sCond = "WHERE padre='0' and orden between " + ordenI + " and " + ordenF + " order by orden,folio,tipodoc"
                    End If

                End If

            ElseIf rdbFecha.Checked = True Then
                ' Formatting as a short date and converting back drops the time of day, so the
                ' range compares whole days.
                Dim dtFechaI As Date = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
                Dim dtFechaF As Date = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)

                ' The string "0" in these bounds means nothing was found. btnPP_OP_Comercial marks
                ' a found range of OP rows and btnPP a found range of P rows.
                Dim iOrdenIni As String = "0"
                Dim iOrdenFin As String = "0"
                Dim sFolioI As String = "0"
                Dim sFolioF As String = "0"

                Dim btnPP As Byte = 0
                Dim btnPP_OP_Comercial As Byte = 0

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' In this dialect OP rows and their dates are loaded without a date filter and
                    ' filtered in memory by the LINQ query below.
                    dtsDts = iCLSdevuelveDts.DevuelveDTS("pp.ident, td.fecha", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep", "where td.concep = 'OP'", 0).Tables(0)
                    Dim lFolio = From lFoliOP In dtsDts.AsEnumerable
                                 Where CDate(lFoliOP("fecha")) >= CDate(dtFechaI.ToString("dd/MM/yyyy")) And CDate(lFoliOP("fecha")) <= CDate(dtFechaF.ToString("dd/MM/yyyy"))
                                 Select New With {.ident = lFoliOP.Field(Of Object)("ident")}
                    ' The first matching row in query order gives the start ident and the last
                    ' gives the end ident; they are positions in the query result, not its minimum
                    ' and maximum. lUltimoR is the 1-based position.
                    Dim jRow As Integer = lFolio.Count
                    Dim lUltimoR As Integer = 1
                    If jRow > 0 Then
                        For Each row In lFolio
                            If lUltimoR = 1 Then
                                iOrdenIni = row.ident
                            ElseIf lUltimoR = jRow Then
                                iOrdenFin = row.ident
                            End If
                            lUltimoR += 1
                        Next

                        btnPP_OP_Comercial = 1

                    End If

                    ' Min and max ident of P rows whose joined document has cidconce01 2 and a
                    ' date in the range, written with date(year, month, day) literals.
                    dtsDts = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join mgw10008 td on pp.orden = td.CIDDOCUM01", "where pp.tipodoc = 'P' and td.cidconce01= 2 and td.cfecha between date(" & dtFechaI.Year & ", " & dtFechaI.Month & ", " & dtFechaI.Day & ") and date(" & dtFechaF.Year & ", " & dtFechaF.Month & ", " & dtFechaF.Day & ")", 0).Tables(0)
                    If dtsDts.Rows.Count > 0 Then
                        sFolioI = dtsDts(0)(0)
                        sFolioF = dtsDts(0)(1)
                        btnPP = 1
                    End If
                Else
                    ' This dialect converts the stored date with style 103 and compares it with
                    ' yyyyMMdd text bounds. A NULL min or max, which is what an aggregate returns
                    ' when nothing matches, is stored as 0.
                    dtsDts = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,min(pp.cidmovim01)movmin,max(pp.ident)folmax,max(pp.cidmovim01)movmax", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = 'OP'", "where td.concep = 'OP' and convert(date,td.fecha, 103) between '" & dtFechaI.ToString("yyyyMMdd") & "' and '" & dtFechaF.ToString("yyyyMMdd") & "'", 0).Tables(0)
                    If dtsDts.Rows.Count > 0 Then
                        If dtsDts(0)(0) Is System.DBNull.Value Then
                            iOrdenIni = 0
                        Else
                            iOrdenIni = dtsDts(0)(0)
                        End If

                        If dtsDts(0)(2) Is System.DBNull.Value Then
                            iOrdenFin = 0
                        Else
                            iOrdenFin = dtsDts(0)(2)
                        End If

                        ' The OP range counts as found only when both bounds are positive.
                        If CInt(iOrdenIni) > 0 And CInt(iOrdenFin) > 0 Then
                            btnPP_OP_Comercial = 1
                        End If
                    End If

                    ' Same lookup for P rows through admdocumentos with ciddocumentode 2.
                    dtsDts = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,min(pp.cidmovim01)movmin,max(pp.ident)folmax,max(pp.cidmovim01)movmax", "planea_produccion pp inner join admdocumentos td on pp.orden = td.CFOLIO", "where pp.tipodoc = 'P' and td.ciddocumentode= 2 and convert(date, td.cfecha, 103) between '" & dtFechaI.ToString("yyyyMMdd") & "' and '" & dtFechaF.ToString("yyyyMMdd") & "'", 0).Tables(0)
                    If dtsDts.Rows.Count > 0 Then
                        If dtsDts(0)(0) Is System.DBNull.Value Then
                            sFolioI = 0
                        Else
                            sFolioI = dtsDts(0)(0)
                        End If

                        If dtsDts(0)(2) Is System.DBNull.Value Then
                            sFolioF = 0
                        Else
                            sFolioF = dtsDts(0)(2)
                        End If
                    End If

                    If CInt(sFolioI) > 0 And CInt(sFolioF) > 0 Then
                        btnPP = 1
                    End If

                End If

                ' All four bounds at zero means neither document type had rows in the range.
                If CInt(iOrdenIni) = 0 And CInt(iOrdenFin) = 0 And (CInt(sFolioI) = 0 And CInt(sFolioF) = 0) Then
                    MsgBox("No existe información con este rango de fecha inténtelo nuevamente cambiando el rango de fechas", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    Exit Sub
                End If
                ' With only OP rows found, the filter keeps tipodoc 'OP'. With only P rows found,
                ' it keeps tipodoc 'P'. With both, the type filter is dropped and the ident range
                ' is widened to cover both ranges.
                If btnPP_OP_Comercial = 1 And btnPP = 0 Then
                    sCond = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0'  AND planea_produccion.tipodoc='OP' AND (planea_produccion.ident>=" & iOrdenIni & " and planea_produccion.ident<=" & iOrdenFin & ")  order by orden,folio,tipodoc"
                ElseIf btnPP_OP_Comercial = 0 And btnPP = 1 Then
                    sCond = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0'  AND planea_produccion.tipodoc='P' AND (planea_produccion.ident>=" & sFolioI & " and planea_produccion.ident<=" & sFolioF & ")  order by orden,folio,tipodoc"
                ElseIf btnPP_OP_Comercial = 1 And btnPP = 1 Then
                    ' Takes the lower start unless the P start is 0. For OP 40–55 and P 30–60:
                    ' 40>30, so the start becomes 30; 55<60, so the end becomes 60, giving idents
                    ' 30 to 60.
                    If CInt(iOrdenIni) > CInt(sFolioI) Then
                        If CInt(sFolioI) <> 0 Then
                            iOrdenIni = sFolioI
                        End If
                    ElseIf CInt(iOrdenIni) = 0 Then
                        iOrdenIni = sFolioI
                    End If

                    If CInt(iOrdenFin) < CInt(sFolioF) Then
                        iOrdenFin = sFolioF
                    End If
                    sCond = "WHERE planea_produccion.seccion=1 AND planea_produccion.padre='0' AND (planea_produccion.ident>=" & iOrdenIni & " and planea_produccion.ident<=" & iOrdenFin & ")  order by orden,folio,tipodoc"

                End If

            Else
                ' Free mode reports only the rows moved into dgvDestino. An empty destination grid
                ' is refused even when the source grid has rows.
                If dgvFuente.Rows.Count = 0 And dgvDestino.Rows.Count = 0 Then
                    MsgBox("No hay elementos para seleccionar", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If dgvDestino.RowCount > 0 Then
                    Dim foliosT As String = ""
                    Dim cont As Integer
                    For cont = 0 To dgvDestino.RowCount - 1
                        ' Joins the idents from column 1 with commas. For idents 5 and 9 this
                        ' builds "5,9,", and the Substring below trims it to "5,9".
                        foliosT += dgvDestino.Item(1, cont).Value.ToString & ","
                    Next cont
                    foliosT = foliosT.Substring(0, foliosT.LastIndexOf(","))
                    ' The first dialect's detail query joins transacciodocto, which also has a
                    ' folio column, so folio is qualified with the PP alias there.
                    sCond = "WHERE seccion=1 AND padre='0' AND ident in (" & foliosT & ")  order by orden," & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "PP.folio", "folio") & ",tipodoc"
                Else
                    MsgBox("No existe ningún elemento seleccionado", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            ' The per-row loop reads columns by position: 0 label, 1 order date, 2 order-entry
            ' date, 3 product code, 4 product name, 5 cantidad, 6 ent_prod, 7 bcierrecos, 8
            ' bActiva, 9 bEstatus, 10 tipodoc. Changing the select-list order breaks that loop.
            Dim Tabla As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Tabla = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+Tipodoc),RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+Tipodoc+'_'+seriedoc)) as folio,tDoc.fecha as fechaOrden,DOc1.CFECHA as FechaPedido,CCODIGOP01,M05.CNOMBREP01,cantidad,ent_prod,bcierrecos,bActiva,bEstatus,tipodoc", "planea_produccion PP inner join mgw10005 M05 on PP.idprodu01=M05.CIDPRODU01 LEFT JOIN transacciomovi tMov1 ON PP.cidmovim01=tMov1.idmovi LEFT join transacciodocto tDoc on tDoc.iddocto=tMov1.iddocto LEFT JOIN MGW10010 Mov1 ON PP.cidmovim01=Mov1.CIDMOVIM01 LEFT JOIN MGW10008 DOc1 on DOc1.CIDDOCUM01=Mov1.CIDDOCUM01", sCond, 0).Tables(0)
            Else
                ' Both date columns come from correlated subqueries. Each one yields a value only
                ' for its own tipodoc: 'OP' for fechaOrden and 'P' for FechaPedido.
                Tabla = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,
                                                            (select fecha from transacciodocto tDoc inner join transacciomovi tMov1 on tDoc.iddocto=tMov1.iddocto where tMov1.idmovi=planea_produccion.cidmovim01 and tipodoc='OP') as fechaOrden,
                                                            (select convert(date,DOc1.CFECHA,103) from admDocumentos DOc1 inner join admMovimientos Mov1 on DOc1.CIDDOCUMENTO=Mov1.CIDDOCUMENTO where Mov1.CIDMOVIMIENTO=planea_produccion.cidmovim01 and tipodoc='P') as FechaPedido,
                                                            convert(char,M05.CCODIGOPRODUCTO) codigo,M05.CNOMBREPRODUCTO,cantidad,ent_prod,bcierrecos,bActiva,bEstatus,tipodoc", "planea_produccion inner join admProductos M05 on planea_produccion.idprodu01=M05.CIDPRODUCTO", sCond, 0).Tables(0)
            End If
            ' Clearing first keeps repeated runs from adding to the previous report.
            dgvReporte.Rows.Clear()
            For x = 0 To Tabla.Rows.Count - 1
                Dim fechaPedido As Date
                Dim estatus1 As String = Nothing
                Dim estatus2 As String = Nothing
                ' OP rows show their order date and every other type shows the column 2 date. Both
                ' are read before column 2 may be overwritten below.
                If Tabla(x)(10).ToString = "OP" Then
                    fechaPedido = CDate(Tabla(x)(1))
                Else
                    fechaPedido = CDate(Tabla(x)(2))
                End If
                If Tabla(x)(2) Is System.DBNull.Value And Tabla.Columns(2).DataType IsNot GetType(Date) Then
                    Tabla(x)(2) = 0
                End If
                ' bcierrecos true gives "Cerrada". Otherwise bEstatus 0 gives "Abierta" and 1
                ' gives "Terminada". Any other bEstatus leaves estatus1 as Nothing.
                If Tabla(x)(7) = False And Tabla(x)(9) = 0 Then
                    estatus1 = "Abierta"
                Else
                    If Tabla(x)(7) = True Then
                        estatus1 = "Cerrada"
                    Else
                        If Tabla(x)(7) = False And Tabla(x)(9) = 1 Then
                            estatus1 = "Terminada"
                        End If
                    End If
                End If
                ' bActiva 0 reads as active; any other value reads as inactive.
                If Tabla(x)(8) = 0 Then
                    estatus2 = "Activa"
                Else
                    estatus2 = "Inactiva"
                End If

                ' Columns 7 to 10 of the query appear only through the two status texts and the
                ' date choice.
                dgvReporte.Rows.Add(Tabla(x)(0), fechaPedido, Tabla(x)(3), Tabla(x)(4), Tabla(x)(5), Tabla(x)(6), estatus1, estatus2)
            Next
            ' dgvReporte stays hidden and only feeds the export.
            If dgvReporte.RowCount > 0 Then
                Dim exportExcel As New ClsAutomatizacionOffice
                Dim iSalida As Integer = exportExcel.ExportarGridAExcel(dgvReporte, "Reporte Estatus orden de producción", "", "Fecha de impresión:   " & FormatDateTime(Now, DateFormat.LongDate), "")


                ' Only the two failure codes are checked. Any other return value is taken as a
                ' finished export, and nothing else is shown.
                If iSalida = ClsAutomatizacionOffice.ERROREXPORTAR Then
                    MsgBox("Error al tratar de exportar a MS Excel", MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf iSalida = ClsAutomatizacionOffice.NOHAYEXCEL Then
                    MsgBox("Esta computadora no tiene instalado MS Excel", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Else
                MsgBox("No hay elementos que mostrar", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

        Catch ex As Exception
            ' An error at any step, including a CInt conversion or a query, is shown as a message
            ' and no export is made.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged

    End Sub
End Class
