''' <summary>
''' Builds an operator efficiency and pay report for a date range and exports it to Excel. On load
''' it fills the week list from the current year's calendar and selects the latest week that has
''' started. It also presets the operator, process and activity ranges to the first and last catalog
''' rows, keeping their internal ids in six range fields. The search buttons and the start operator
''' code's focus loss can replace those ids. Accept builds a hidden grid with one row per operator,
''' filled from per-operator queries. Every query is written twice: Visual FoxPro syntax when
''' OdbConnection.sTipoSistema is "AdminPAQ", SQL Server syntax otherwise.
''' </summary>
Public Class FrmRpDsj07
    'Definicion de Clases
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    ''' <summary>
    ''' Every query in the form goes through this object: DevuelveDTS takes a column list, a table
    ''' or join text and a where/order tail and returns a DataSet, while DevuelveValor returns a
    ''' single value; the "I" or "S" passed last is interpreted inside that class.
    ''' </summary>
    Dim iCLSdevuelveDts As New CLSdevuelveDts

    ''' <summary>
    ''' Lower and upper idoperario bounds for the report filter; they hold internal ids, not the
    ''' codes shown in the text boxes, and are set on load, by the operator searches and by enter1.
    ''' </summary>
    Private iIdOp1 As Integer, iIdOp2 As Integer
    ''' <summary>
    ''' Lower and upper id_pross bounds, set on load and by the process search buttons.
    ''' </summary>
    Private iIdPro1 As Integer, iIdPro2 As Integer
    ''' <summary>
    ''' Lower and upper idactivid bounds, set on load and by the activity search buttons; the report
    ''' applies them only in the AdminPAQ branch.
    ''' </summary>
    Private iIdAct1 As Integer, iIdAct2 As Integer

    Private Sub FrmRpDsj07_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            'Ponemos nombre de la forma, la hacemos responda, limpiamos objetos
            Dim iSemanaActual As Integer
            Dim iDiaRef As Date

            ' The form is configured before any data is bound.
            Call IClsConfiguraControl.InicializaForm(Me, "Resportes")

            Me.BackColor = System.Drawing.SystemColors.Control

            ' The SQL builds the display text "Semana N" and returns the calendar id beside it;
            ' the rest of the form reads SelectedValue as that id. Binding can raise
            ' SelectedIndexChanged, which reloads the date pickers.
            cmbSemanas.DataSource = iCLSdevuelveDts.DevuelveDTS("'Semana ' + Ltrim(str(numsemana)) semana,id", "tblcalendario", "where anio=" & Now.Year, 0).Tables(0)
            ' With no calendar rows for this year the handler stops here, so the catalogs below
            ' are not loaded and the six range ids stay at 0.
            If cmbSemanas.Items.Count = 0 Then
                MsgBox("Debe de agregar el calendario de fecchas...")
                Exit Sub
            End If

            iDiaRef = Now()
            ' Both branches pick the highest calendar id whose start day is on or before today.
            ' diaini is text in dd/mm/yyyy form: SQL Server reads it with style 103, while the
            ' FoxPro branch rearranges it with SUBSTR to mm/dd/yyyy before CTOD.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iSemanaActual = iCLSdevuelveDts.DevuelveValor("top(1) id", "tblcalendario", "where CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) <= {^" & iDiaRef.ToString("yyyy/MM/dd") & "} and anio=" & Now.Year & " ORDER BY id desc", "I")
            Else
                iSemanaActual = iCLSdevuelveDts.DevuelveValor("top(1) id", "tblcalendario", "where convert(date,diaini,103) <= '" & iDiaRef.ToString("yyyy/MM/dd") & "' and anio=" & Now.Year & " ORDER BY id desc", "I")
            End If
            ' Selecting the current week fires SelectedIndexChanged, which copies that week's
            ' start and end days into the pickers.
            cmbSemanas.SelectedValue = iSemanaActual

            ' Catalog rows come ordered by idoperario, so the first and last rows give the widest
            ' operator range as the default; column 2 is converted from text to Integer on
            ' assignment.
            Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("distinct (codoper),nomoper,idoperario", "tbloperarios", "order by idoperario", 0).Tables(0)
            If dtCatalogo.Rows.Count > 0 Then
                Me.txtCodOperIni.Text = dtCatalogo(0).Item(0).ToString.Trim
                Me.txtNomOperIni.Text = dtCatalogo(0).Item(1).ToString.Trim
                iIdOp1 = dtCatalogo(0).Item(2).ToString.Trim

                Me.txtCodOperFin.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(0).ToString.Trim
                Me.txtNomOperFin.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(1).ToString.Trim
                iIdOp2 = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(2).ToString.Trim
            End If

            ' Same default-range logic for processes, ordered by id_pross; the ids are read
            ' straight from column 2.
            dtCatalogo = iCLSdevuelveDts.DevuelveDTS("clave,nombre,id_pross", "procesos", "order by id_pross", 0).Tables(0)
            If dtCatalogo.Rows.Count > 0 Then
                Me.txtCodProI.Text = dtCatalogo(0).Item(0).ToString.Trim
                Me.txtNomProI.Text = dtCatalogo(0).Item(1).ToString.Trim

                Me.txtCodProF.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(0).ToString.Trim
                Me.txtNomProF.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(1).ToString

                iIdPro1 = dtCatalogo(0).Item(2)
                iIdPro2 = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(2)
            End If

            ' Same default-range logic for activities, ordered by idactivid.
            dtCatalogo = iCLSdevuelveDts.DevuelveDTS("codactiv,nomactiv,idactivid", "tblActividades", "order by idactivid", 1).Tables(0)
            If dtCatalogo.Rows.Count > 0 Then
                Me.txtCodActI.Text = dtCatalogo(0).Item(0).ToString.Trim
                Me.txtNomActI.Text = dtCatalogo(0).Item(1).ToString.Trim

                Me.txtCodActF.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(0).ToString.Trim
                Me.txtNomActF.Text = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(1).ToString

                iIdAct1 = dtCatalogo(0).Item(2)
                iIdAct2 = dtCatalogo(dtCatalogo.Rows.Count - 1).Item(2)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected week's start and end days into the pickers; the text is converted to
    ''' Date under the current culture.
    ''' </summary>
    Private Sub cmbSemanas_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSemanas.SelectedIndexChanged
        ' Skips the lookup while the list is empty, since SelectedValue has no id then.
        If cmbSemanas.Items.Count > 0 Then
            dtpFechaI.Value = iCLSdevuelveDts.DevuelveValor("diaini", "tblcalendario", "WHERE id=" & cmbSemanas.SelectedValue, "S")
            dtpFechaF.Value = iCLSdevuelveDts.DevuelveValor("diafin", "tblcalendario", "WHERE id=" & cmbSemanas.SelectedValue, "S")
        End If
    End Sub

    Private Sub btnConcep_Click(sender As System.Object, e As System.EventArgs) Handles btnConcep.Click
        ' Columns are aliased Codigo, Descripcion and Identificador, the same shape every search
        ' button passes to buscaCodigo.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("distinct codoper Codigo,nomoper Descripcion,idoperario Identificador", "tbloperarios", " order by identificador", 0).Tables(0)
        buscaCodigo(Me.txtCodOperIni, Me.txtNomOperIni, dtCatalogo, 2)
    End Sub

    ''' <summary>
    ''' Opens the search dialog, then copies the shared results of FrmGen002_Busquedas into the code
    ''' and name boxes. tipo picks which pair of range ids receives the chosen identifier (1
    ''' processes, 2 operators, 3 activities), and the code box's name picks the lower or upper
    ''' bound.
    ''' </summary>
    Private Sub buscaCodigo(ByVal txtcodigo As TextBox, ByVal txtNombre As TextBox, dtCatalogo As DataTable, tipo As Integer)
        Try
            '1 = PROCESOS
            '2 = OEPRARIOS
            '3 = ACTIVIDADES
            Dim btipo As Byte = 0

            ' Only the process search passes 1 to BuscaF3; operator and activity searches pass 0.
            If tipo = 1 Then btipo = 1

            Call IClsConfiguraControl.BuscaF3(txtcodigo, btipo, 1, dtCatalogo)
            txtcodigo.Text = FrmGen002_Busquedas.GCodigo
            txtNombre.Text = FrmGen002_Busquedas.GDescripcion
            If tipo = 2 Then
                ' The bound is chosen by comparing the control's name as a literal string, so
                ' renaming a start text box would send its id to the upper bound.
                If txtcodigo.Name = "txtCodOperIni" Then
                    iIdOp1 = FrmGen002_Busquedas.Gidentificador
                Else
                    iIdOp2 = FrmGen002_Busquedas.Gidentificador
                End If
            ElseIf tipo = 1 Then 'Procesos
                If txtcodigo.Name = "txtCodProI" Then
                    iIdPro1 = FrmGen002_Busquedas.Gidentificador
                Else
                    iIdPro2 = FrmGen002_Busquedas.Gidentificador
                End If
            ElseIf tipo = 3 Then 'Actividades
                If txtcodigo.Name = "txtCodActI" Then
                    iIdAct1 = FrmGen002_Busquedas.Gidentificador
                Else
                    iIdAct2 = FrmGen002_Busquedas.Gidentificador
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnConcep1_Click(sender As System.Object, e As System.EventArgs) Handles btnConcep1.Click
        ' Fills the end of the operator range through the same search path as btnConcep.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("distinct codoper Codigo,nomoper Descripcion,idoperario Identificador", "tbloperarios", " order by identificador", 0).Tables(0)
        buscaCodigo(Me.txtCodOperFin, Me.txtNomOperFin, dtCatalogo, 2)
    End Sub

    Private Sub txtCodOperIni_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodOperIni.LostFocus
        ' Validates a typed start operator code as soon as the box loses focus.
        Call enter1(Me.txtCodOperIni, Me.txtNomOperIni)
    End Sub
    Private Sub txtCodOperIni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodOperIni.KeyPress
        ' Enter is turned into Tab so focus leaves the box and the LostFocus validation runs.
        If e.KeyChar = ControlChars.Cr Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub enter1(ByVal txtCod As TextBox, ByVal txtNom As TextBox)
        ' The lookup returns the text "NULL" when no operator matches. The name and the operator id
        ' used in the report filter are refreshed.
        Dim sTipoClie As String = iCLSdevuelveDts.DevuelveValor("nomoper", "tbloperarios", "WHERE codoper='" & txtCod.Text.Replace("'", "''") & "'", "S")
        If sTipoClie <> "NULL" Then
            txtNom.Text = sTipoClie
            ' The earlier lookup already found the code, so Rows(0) exists; the id always goes to
            ' iIdOp1 because only the start operator box calls this method.
            iIdOp1 = ClsFuncionesTK.ConsultaParametros("SELECT idoperario FROM tbloperarios WHERE codoper=@p0", txtCod.Text).Rows(0)(0)
        Else
            MsgBox("El código de operario no existe", MsgBoxStyle.Exclamation)
            txtNom.Text = ""
        End If
    End Sub

    Private Sub txtNomOperFin_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomOperFin.KeyPress

    End Sub

    Private Sub txtCodOperIni_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodOperIni.KeyDown

    End Sub

    Private Sub tsbCancelarMovEnl_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancelarMovEnl.Click

        ' Closes the form and then disposes it explicitly.
        Me.Close()
        MyBase.Dispose()

    End Sub

    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged

    End Sub

    Private Sub tsbAceptarMovEnl_Click(sender As System.Object, e As System.EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            ' The grid is never shown; it only carries columns and rows for the Excel export.
            Dim dgAdicional As New DataGridView

            Dim iCont As Integer

            ' Column positions matter below: 0–5 are the summary fields, 6–12 are Monday through
            ' Sunday, 13 is the pay total and 14 is the signature space.
            Dim sTituloExcelColumnas() As String = {"Código Operario", "Nombre Operario", "Proceso", "Eficiencia", "Minutos Trabajados", "Minutos Productivos", "LUNES", "MARTES", "MIÉRCOLES", "JUEVES", "VIERNES", "SABÁDO", "DOMINGO", "Pagos", "Firma"}
            Dim sNomCol() As String = {"nomoper", "codoper", "eficiencia", "MinutoTrabajados", "minutosprod", "pagos"}

            For iCont = 0 To sTituloExcelColumnas.Length - 1
                Dim tbCol As New DataGridViewTextBoxColumn
                tbCol.HeaderText = sTituloExcelColumnas(iCont)
                dgAdicional.Columns.Add(tbCol)
            Next

            Dim iFecIni As Date = dtpFechaI.Value
            Dim iFecFin As Date = dtpFechaF.Value
            Dim dtPro As DataTable
            Dim dtDeta As DataTable
            Dim iTemp As Integer
            Dim ad As Double
            Dim dPago As Double

            ' Turns the configured percentage into a multiplier, e.g. a value of 10 gives 10/100+1
            ' = 1.1; it weights sample orders in the productive-minutes query below.
            ad = iCLSdevuelveDts.DevuelveValor("(valor/100)+1", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "I")

            ' Puts each pair in ascending order so the BETWEEN filters still match when the user
            ' picked the ranges backwards; the swap stays in the fields after the report.
            If iIdOp1 > iIdOp2 Then
                iTemp = iIdOp1
                iIdOp1 = iIdOp2
                iIdOp2 = iTemp
            End If

            If iIdPro1 > iIdPro2 Then
                iTemp = iIdPro1
                iIdPro1 = iIdPro2
                iIdPro2 = iTemp
            End If

            If iIdAct1 > iIdAct2 Then
                iTemp = iIdAct1
                iIdAct1 = iIdAct2
                iIdAct2 = iTemp
            End If

            dPago = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "S").Trim
            If dPago > 0 Then 'Si es cero lo evitamos
                dPago = (dPago / 100) + 1
            Else
                dPago = 1
            End If


            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Returns one row per operator and process. The columns are 0 code, 1 name, 2
                ' process, 3–6 zero placeholders, 7 an empty signature string and 8 idoperario,
                ' which keys the per-operator queries. Only this branch joins activities and
                ' applies the activity range.
                dtPro = iCLSdevuelveDts.DevuelveDTS("OPE.codoper,OPE.nomoper,PRO.nombre proceso,0 Eficiencia,0 MinutoTrabajados,0 MinutosProd, 0 pagos,'' firma,idoperario", "tblcapturaoper CAP inner join tblCupones CUP on CAP.cupones=CUP.id " &
                                                    "inner join tblActividades ACT on CUP.Id_act=ACT.idactivid " &
                                                    " inner join tbloperarios OPE on CAP.idoperador=OPE.idoperario " &
                                                    "inner join procesos PRO on OPE.IDPROCES=PRO.id_pross " &
                                                    "inner join planea_produccion PP on CUP.Id_docto=PP.ident", "where CAP.cancela=.F. and BETWEEN(fechatra,{^" & iFecIni.ToString("yyyy/MM/dd") & "},{^" & iFecFin.ToString("yyyy/MM/dd") & "}) and BETWEEN(OPE.idoperario," & iIdOp1 & "," & iIdOp2 & ") and BETWEEN(PRO.id_pross," & iIdPro1 & "," & iIdPro2 & ") and BETWEEN(ACT.idactivid," & iIdAct1 & "," & iIdAct2 & ") group by codoper,nomoper,nombre,OPE.idoperario", 0).Tables(0)
            Else
                ' SQL Server form of the operator list, limited to uncancelled captures in the
                ' date range and to the operator and process ranges.
                dtPro = iCLSdevuelveDts.DevuelveDTS("OPE.codoper,OPE.nomoper,PRO.nombre proceso,0 Eficiencia,0 MinutoTrabajados,0 MinutosProd, 0 pagos,'' firma,idoperario", "tblcapturaoper CAP inner join tbloperarios OPE on CAP.idoperador=OPE.idoperario inner join procesos PRO on OPE.IDPROCES=PRO.id_pross", "where CAP.cancela=0 and fechatra between '" & iFecIni.ToString("yyyy/MM/dd") & "' and '" & iFecFin.ToString("yyyy/MM/dd") & "' and OPE.idoperario between " & iIdOp1 & " and " & iIdOp2 & " and PRO.id_pross between " & iIdPro1 & " and " & iIdPro2 & " group by codoper,nomoper,nombre,OPE.idoperario", 0).Tables(0)
            End If

            ' The weekday columns are visible only when chkFirma is checked; the rows below fill
            ' them in that case only.
            For iCont = 6 To 12
                If chkFirma.Checked Then
                    dgAdicional.Columns(iCont).Visible = True 'MOSTRAMOS DETALLE POR SEMANA
                Else
                    dgAdicional.Columns(iCont).Visible = False 'QUITAMOS DETALLE POR SEMANA
                End If
            Next



            Dim iCOntDtPro As Integer
            Dim dSumPago As Double, dSumMintosProd As Double, dSumEficiencia As Double
            Dim dfecha As Date
            Dim iDiaS As Integer, iPosDia As Integer

            ' Seven pay slots per operator, Monday in 0 through Sunday in 6.
            Dim dMontoDiar() As Double

            For iCOntDtPro = 0 To dtPro.Rows.Count - 1
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Detail rows per day and folio: 0 work-day minutes (jornamin minus comidmin),
                    ' 1 date, 3 pay, 5 productive minutes. Pay multiplies cost by minutes and
                    ' pieces, using Min_CI when minu_act is 0 and 1 piece when Num_piezas is 0:
                    ' cost 0.5, minu_act 0, Min_CI 2, 10 pieces gives 0.5*2*10 = 10.
                    dtDeta = iCLSdevuelveDts.DevuelveDTS("jornamin-comidmin JornadaLab,fechatra,folio," &
                                                    "sum( " &
                                                    "CA.cost_act * " &
                                                    "(IIF(CA.minu_act=0,CU.Min_CI,CA.minu_act))*" &
                                                    "(IIF(CU.Num_piezas=0,1,CU.Num_piezas))" &
                                                    ") pago," &
                                                    "jornamin-comidmin minutosTra," &
                                                    "sum((IIF(CU.Num_piezas=0,1,CA.minu_act))*" &
                                                    "(IIF(Num_piezas=0,1,CU.Num_piezas))) MintosProd," &
                                                    "folio", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id",
                                              "where CA.idoperador=" & dtPro(iCOntDtPro).Item(8) & " and between(fechatra,{^" & iFecIni.ToString("yyyy/MM/dd") & "},{^" & iFecFin.ToString("yyyy/MM/dd") & "}) group by jornamin,comidmin,fechatra,folio",
                                                0).Tables(0)
                Else
                    ' SQL Server form of the same detail query, using CASE in place of IIF and
                    ' grouping by the computed work-day minutes.
                    dtDeta = iCLSdevuelveDts.DevuelveDTS("jornamin-comidmin JornadaLab,fechatra,folio," &
                                                    "sum( " &
                                                    "CA.cost_act * " &
                                                    "(case when CA.minu_act=0 then CU.Min_CI else CA.minu_act end) * " &
                                                    "(case when CU.Num_piezas=0 then 1 else CU.Num_piezas end)" &
                                                    ") pago," &
                                                    "jornamin-comidmin minutosTra," &
                                                    "sum((case when CU.Num_piezas=0 then 1 else CA.minu_act end)*" &
                                                    "(case when Num_piezas=0 then 1 else CU.Num_piezas end)) MintosProd," &
                                                    "folio", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id",
                                              "where CA.idoperador=" & dtPro(iCOntDtPro).Item(8) & " and fechatra between '" & iFecIni.ToString("yyyy/MM/dd") & "' and '" & iFecFin.ToString("yyyy/MM/dd") & "' group by jornamin-comidmin,fechatra,folio", 3).Tables(0)
                End If


                ' Totals are reset per operator, and ReDim gives a fresh zeroed array so one
                ' operator's days never carry into the next.
                dSumEficiencia = 0
                dSumPago = 0
                dSumMintosProd = 0
                ReDim dMontoDiar(6)
                For iDiaS = 0 To dtDeta.Rows.Count - 1
                    dfecha = dtDeta(iDiaS).Item(1)
                    ' DayOfWeek counts Sunday as 0, so Sunday is moved to 7 and iPosDia-1 maps
                    ' Monday to slot 0 and Sunday to slot 6; a Wednesday (3) lands in slot 2, the
                    ' MIÉRCOLES column.
                    iPosDia = dfecha.DayOfWeek
                    If iPosDia = 0 Then
                        iPosDia = 7
                    End If

                    dSumPago = dSumPago + dtDeta(iDiaS).Item(3)
                    ' Several detail rows on the same weekday (several folios) add up in its slot.
                    dMontoDiar(iPosDia - 1) += dtDeta(iDiaS).Item(3)
                    ' Adds the work-day minutes, which the grid shows under "Minutos Trabajados".
                    dSumMintosProd = dSumMintosProd + dtDeta(iDiaS).Item(0)
                    ' This running total is replaced by the query below, which weights sample
                    ' orders.
                    dSumEficiencia = dSumEficiencia + dtDeta(iDiaS).Item(5)

                Next

                'Evaluamos si existe datos de producción
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Productive minutes for OP documents: minutes times pieces, multiplied by ad
                    ' when TD.MUESTRA is 1 and Tipo_cupon is not 2. For example, 3 minutes, 4
                    ' pieces and ad 1.1 give 13.2. This branch also rounds minu_act to the
                    ' configured decimals.
                    dSumEficiencia = iCLSdevuelveDts.DevuelveValor("sum(IIF(TD.MUESTRA=1,((IIF(CA.minu_act=0,CU.Min_CI,ROUND(CA.minu_act," & OdbConnection.iDecimalesUnidades & ")))*(IIF(Num_piezas=0,1,CU.Num_piezas)))*(IIF(Tipo_cupon=2,1," & ad & ")),(IIF(CA.minu_act=0,CU.Min_CI,ROUND(CA.minu_act," & OdbConnection.iDecimalesUnidades & ")))*(IIF(Num_piezas=0,1,CU.Num_piezas))))", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.id inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", "where CA.idoperador=" & dtPro(iCOntDtPro).Item(8) & " and between(fechatra,{^" & iFecIni.ToString("yyyy/MM/dd") & "},{^" & iFecFin.ToString("yyyy/MM/dd") & "}) and TD.concep='OP'", "I")
                Else
                    ' SQL Server form of the same weighted sum, without the rounding of minu_act.
                    dSumEficiencia = iCLSdevuelveDts.DevuelveValor("sum(case when TD.MUESTRA=1 then ((case when CA.minu_act=0 then CU.Min_CI else CA.minu_act end)*(case when Num_piezas=0 then 1 else CU.Num_piezas end))*(case when Tipo_cupon=2 then 1 else " & ad & " end) else (case when CA.minu_act=0 then CU.Min_CI else CA.minu_act end)*(case when Num_piezas=0 then 1 else CU.Num_piezas end) end)",
                                                                    "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.id " &
                                                                    "inner join planea_produccion PP on CU.Id_docto=PP.ident " &
                                                                    "inner join transacciodocto TD on PP.orden=TD.folio",
                                                                    "where CA.idoperador=" & dtPro(iCOntDtPro).Item(8) & " and fechatra between '" & iFecIni.ToString("yyyy/MM/dd") & "' and '" & iFecFin.ToString("yyyy/MM/dd") & "' and TD.concep='OP'", "I")
                End If



                ' Efficiency is productive minutes over worked minutes as a percentage, e.g.
                ' 13.2/480*100 = 2.75; with zero worked minutes, Double division yields Infinity,
                ' or NaN if both are zero, instead of throwing.
                Dim fPago As Double = (dSumEficiencia / dSumMintosProd) * 100

                If chkFirma.Checked Then
                    ' Full row with the seven daily pay amounts; the values are preformatted
                    ' strings, so Excel receives text already rounded to iDecimalesUnidades.
                    dgAdicional.Rows.Add(dtPro(iCOntDtPro).Item(0), dtPro(iCOntDtPro).Item(1), dtPro(iCOntDtPro).Item(2), FormatNumber(fPago, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.True, TriState.True) & "%", FormatNumber(dSumMintosProd, OdbConnection.iDecimalesUnidades, False, TriState.True, True),
                                      FormatNumber(dSumEficiencia, OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(0), OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(1), OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(2), OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(3), OdbConnection.iDecimalesUnidades, True, TriState.True, True),
                                      FormatNumber(dMontoDiar(4), OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(5), OdbConnection.iDecimalesUnidades, True, TriState.True, True), FormatNumber(dMontoDiar(6), OdbConnection.iDecimalesUnidades, True, TriState.UseDefault, True), FormatNumber(dSumPago, OdbConnection.iDecimalesUnidades, True, True, True), dtPro(iCOntDtPro).Item(7))
                Else
                    ' Without chkFirma the weekday cells are filled with empty strings, keeping
                    ' positions 13 and 14 for pay and signature.
                    dgAdicional.Rows.Add(dtPro(iCOntDtPro).Item(0), dtPro(iCOntDtPro).Item(1), dtPro(iCOntDtPro).Item(2), FormatNumber(fPago, OdbConnection.iDecimalesUnidades, True, False, False) & "%", FormatNumber(dSumMintosProd, OdbConnection.iDecimalesUnidades),
                                      FormatNumber(dSumEficiencia, OdbConnection.iDecimalesUnidades), "", "",
                                      "", "", "", "", "", FormatNumber(dSumPago, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, True), dtPro(iCOntDtPro).Item(7))
                End If

            Next

            Dim ogdatin As New ClsAutomatizacionOffice
            Dim sRange As String
            ' The week name goes into the export subtitle only in week mode; date mode leaves it
            ' empty and shows just the two dates.
            If rdbSsemana.Checked Then
                sRange = cmbSemanas.Text
            Else
                sRange = ""
            End If

            ' The tab characters space the header texts across the sheet's cells; the return code
            ' reports failures.
            iTemp = ogdatin.ExportarGridAExcel(dgAdicional, "Reporte Eficiencias y Pago", "", "Fecha de impresión de Reporte:" & ControlChars.Tab & FormatDateTime(Now(), DateFormat.GeneralDate), sRange & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & dtpFechaI.Value & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & dtpFechaF.Value)

            ' Any result other than these two constants is treated as success and shows nothing.
            If iTemp = ClsAutomatizacionOffice.ERROREXPORTAR Then
                MsgBox("Error al tratar de exportar a MS Excel")
            ElseIf iTemp = ClsAutomatizacionOffice.NOHAYEXCEL Then
                MsgBox("Esta computadora no tiene instalado MS Excel")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Catalog for the start of the process range.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("clave Codigo,nombre Descripcion,id_pross Identificador", "procesos", "order by id_pross", 0).Tables(0)
        buscaCodigo(Me.txtCodProI, Me.txtNomProI, dtCatalogo, 1)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Catalog for the end of the activity range.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("codactiv Codigo,nomactiv Descripcion,idactivid Identificador", "tblActividades", "order by idactivid", 2).Tables(0)
        buscaCodigo(Me.txtCodActF, Me.txtNomActF, dtCatalogo, 3)
    End Sub

    Private Sub rdbSsemana_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbSsemana.CheckedChanged
        ' Week mode lets the user pick a week from the list.
        cmbSemanas.Enabled = True
    End Sub

    Private Sub rdbFecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbFecha.CheckedChanged
        ' Date mode disables the list; the pickers alone then set the range.
        cmbSemanas.Enabled = False
    End Sub

    Private Sub PnlRango_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PnlRango.Paint

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Catalog for the start of the activity range.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("codactiv Codigo,nomactiv Descripcion,idactivid Identificador", "tblActividades", "order by idactivid", 0).Tables(0)
        buscaCodigo(Me.txtCodActI, Me.txtNomActI, dtCatalogo, 3)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Catalog for the end of the process range.
        Dim dtCatalogo As DataTable = iCLSdevuelveDts.DevuelveDTS("clave Codigo,nombre Descripcion,id_pross Identificador", "procesos", "order by id_pross", 0).Tables(0)
        buscaCodigo(Me.txtCodProF, Me.txtNomProF, dtCatalogo, 1)
    End Sub

    ''' <summary>
    ''' In week mode, when either picker closes, the code looks up the calendar week containing each
    ''' chosen date. It only accepts the change when both dates fall in the same week.
    ''' </summary>
    Private Sub dtpFechaI_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaF.CloseUp, dtpFechaI.CloseUp
        If rdbSsemana.Checked Then
            Dim iFecIni As Date = dtpFechaI.Value
            Dim iFecFin As Date = dtpFechaF.Value

            Dim iIdSemIni, iIdSemFin As Integer
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iIdSemIni = iCLSdevuelveDts.DevuelveValor("id", "tblcalendario", "where CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) <= {^" & iFecIni.ToString("yyyy/MM/dd") & "} and CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) >= {^" & iFecIni.ToString("yyyy/MM/dd") & "} and anio=" & Now.Year, "S")
                iIdSemFin = iCLSdevuelveDts.DevuelveValor("id", "tblcalendario", "where CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) <= {^" & iFecFin.ToString("yyyy/MM/dd") & "} and CTOD(SUBSTR(diaini,4,2)+'/'+SUBSTR(diaini,1,2)+'/'+ SUBSTR(diaini,7)) >= {^" & iFecFin.ToString("yyyy/MM/dd") & "} and anio=" & Now.Year, "S")
            Else
                ' SQL Server branch: a week matches a date when diaini <= date <= diafin, with
                ' both columns read as dd/mm/yyyy.
                iIdSemIni = iCLSdevuelveDts.DevuelveValor("id", "tblcalendario", "where convert(date,diaini,103) <= '" & iFecIni.ToString("yyyy/MM/dd") & "' and convert(date,diafin,103) >= '" & iFecIni.ToString("yyyy/MM/dd") & "' and anio=" & Now.Year, "S")
                iIdSemFin = iCLSdevuelveDts.DevuelveValor("id", "tblcalendario", "where convert(date,diaini,103) <= '" & iFecFin.ToString("yyyy/MM/dd") & "' and convert(date,diafin,103) >= '" & iFecFin.ToString("yyyy/MM/dd") & "' and anio=" & Now.Year, "S")
            End If
            If iIdSemIni = iIdSemFin Then
                ' Reselecting the common week triggers SelectedIndexChanged if the selection
                ' changes, which resets the pickers to that week's full start and end days.
                cmbSemanas.SelectedValue = iCLSdevuelveDts.DevuelveValor("id", "tblcalendario", "where convert(date,diaini,103) <= '" & iFecIni.ToString("yyyy/MM/dd") & "' and convert(date,diafin,103) >= '" & iFecFin.ToString("yyyy/MM/dd") & "' and anio=" & Now.Year, "S")
            Else
                MsgBox("La fecha inicial y la feccha final son de diferentes semanas... Favor de ajustar fechas")
            End If
        End If

    End Sub
End Class
