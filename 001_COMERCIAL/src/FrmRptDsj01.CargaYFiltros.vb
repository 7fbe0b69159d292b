' Sets up a report filter form for payroll listings by date, operator, activity, process and
' folio. On load it configures the form, chooses the title, disables every filter control, reads
' the first concept whose document id is 2 from the table matching the current system type, and
' fills the four filter lists. Each filter check box enables its range controls when ticked;
' unticking disables them, clears the message line, refills that filter and resets incidencia to
' 0. The start-operator lookup copies a search result into the form and sets incidencia to 1 when
' the range is inverted.
Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form

    Private WithEvents gb0 As System.Windows.Forms.GroupBox
    Private WithEvents Panel17 As System.Windows.Forms.Panel

    Private Sub FrmRptDsj01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ICLSConfiguraControl.InicializaForm(Me, "Reportes")

            ' Any title other than "Nómina General" is replaced with "Nómina por Operario", so
            ' only those two titles can remain after load.
            If lblTitulo.Text = "Nómina General" Then
                lblTitulo.Text = "Nómina General"
            Else
                lblTitulo.Text = "Nómina por Operario"
            End If

            Me.BackColor = SystemColors.Control
            Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")

            '-INICIO DE REQUERIMIENTO 054-
            PnlRango.Visible = True
            '-FIN DE REQUERIMIENTO 054-
            Me.dtpFechaFin.MinDate = Me.dtpFechaIni.Value

            ' All eighteen flags are False, so every date picker, range text box and lookup button
            ' starts disabled until its check box is ticked.
            Dim OK As Boolean = False
            Dim OK1 As Boolean = False
            Dim OK2 As Boolean = False
            Dim OK3 As Boolean = False
            Dim OK4 As Boolean = False
            Dim OK5 As Boolean = False
            Dim OK6 As Boolean = False
            Dim OK7 As Boolean = False
            Dim OK8 As Boolean = False
            Dim OK9 As Boolean = False
            Dim OK10 As Boolean = False
            Dim OK11 As Boolean = False
            Dim OK12 As Boolean = False
            Dim OK13 As Boolean = False
            Dim OK14 As Boolean = False
            Dim OK15 As Boolean = False
            Dim OK16 As Boolean = False
            Dim OK17 As Boolean = False
            Call estadoControl(OK, OK1, OK2, OK3, OK4, OK5, OK6, OK7, OK8, OK9, OK10, OK11, OK12, OK13, OK14, OK15, OK16, OK17)

            Dim oDt As DataTable
            ' Both branches ask for the same three values in the same order (code, name, id) for
            ' concept document id 2; only the table and column names differ by system type.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                Dim oConcep As DataSet = iCLSdevuelveDts.DevuelveDTS("ccodigoc01, " &
                                                                           "cnombrec01, " &
                                                                           "cidconce01",
                                                                           "mgw10006",
                                                                           "WHERE cidconce01=2",
                                                                           0)

                oDt = oConcep.Tables(0)
            Else
                Dim oConcep As DataSet = iCLSdevuelveDts.DevuelveDTS("CCODIGOCONCEPTO, " &
                                                                          "CNOMBRECONCEPTO, " &
                                                                          "CIDCONCEPTODOCUMENTO",
                                                                          "admConceptos",
                                                                          "where CIDCONCEPTODOCUMENTO=2",
                                                                          0)


                oDt = oConcep.Tables(0)
            End If

            ' Only the first returned row is used; if the query returns no rows this indexing
            ' throws, the Catch shows the message and the filter lists below are not filled.
            Me.txtCodConcep.Text = oDt(0)(0).ToString.Trim
            Me.txtDesConcep.Text = oDt(0)(1).ToString.Trim
            ' The id is converted from its trimmed text form, so a non-numeric value also ends in
            ' the Catch.
            sIdConcep = CType(oDt(0)(2).ToString.Trim, Integer)

            ' The filters are filled after the concept is read, so a failure above leaves all four
            ' lists unfilled.
            Call llenaFiltroOperario()
            Call llenaFiltroActividad()
            Call llenaFiltroProceso()
            Call llenaFiltroOP()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Flags map by position: the first two go to the date pickers, and each later group of four
    ''' goes to the start box, end box, start button and end button of operator, activity, process
    ''' and folio in turn. The parameters are ByRef but are only read.
    ''' </summary>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean, ByRef opc11 As Boolean, ByRef opc12 As Boolean, ByRef opc13 As Boolean, ByRef opc14 As Boolean, ByRef opc15 As Boolean, ByRef opc16 As Boolean, ByRef opc17 As Boolean, ByRef opc18 As Boolean)
        Me.dtpFechaIni.Enabled = opc1
        Me.dtpFechaFin.Enabled = opc2
        Me.txtOperarioIni.Enabled = opc3
        Me.txtOperarioFin.Enabled = opc4
        Me.btnOperarioIni.Enabled = opc5
        Me.btnOperarioFin.Enabled = opc6
        Me.txtActividadIni.Enabled = opc7
        Me.txtActividadFin.Enabled = opc8
        Me.btnActividadIni.Enabled = opc9
        Me.btnActividadFin.Enabled = opc10
        Me.txtProcesoIni.Enabled = opc11
        Me.txtProcesoFin.Enabled = opc12
        Me.btnProcesoIni.Enabled = opc13
        Me.btnProcesoFin.Enabled = opc14
        Me.txtFolioIni.Enabled = opc15
        Me.txtFolioFin.Enabled = opc16
        Me.btnFolioIni.Enabled = opc17
        Me.btnFolioFin.Enabled = opc18
    End Sub

    ''' <summary>
    ''' Only the date pickers are toggled here; unlike the other filters, unticking neither clears
    ''' the message nor resets incidencia.
    ''' </summary>
    Private Sub chkFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFecha.CheckedChanged

        Select Case Me.chkFecha.Checked
            Case True
                Me.dtpFechaIni.Enabled = True
                Me.dtpFechaFin.Enabled = True
            Case Else
                Me.dtpFechaIni.Enabled = False
                Me.dtpFechaFin.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Unticking clears any range error shown for this filter, refills the operator filter and sets
    ''' incidencia back to 0.
    ''' </summary>
    Private Sub chkOperario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOperario.CheckedChanged

        Select Case Me.chkOperario.Checked
            Case True
                Me.txtOperarioIni.Enabled = True
                Me.txtOperarioFin.Enabled = True
                Me.btnOperarioIni.Enabled = True
                Me.btnOperarioFin.Enabled = True
            Case Else
                Me.txtOperarioIni.Enabled = False
                Me.txtOperarioFin.Enabled = False
                Me.btnOperarioIni.Enabled = False
                Me.btnOperarioFin.Enabled = False
                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                Call llenaFiltroOperario()
                incidencia = 0
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the operator filter, applied to the activity controls and
    ''' llenaFiltroActividad.
    ''' </summary>
    Private Sub chkActividad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActividad.CheckedChanged
        Select Case Me.chkActividad.Checked
            Case True
                Me.txtActividadIni.Enabled = True
                Me.txtActividadFin.Enabled = True
                Me.btnActividadIni.Enabled = True
                Me.btnActividadFin.Enabled = True
            Case Else
                Me.txtActividadIni.Enabled = False
                Me.txtActividadFin.Enabled = False
                Me.btnActividadIni.Enabled = False
                Me.btnActividadFin.Enabled = False
                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                Call llenaFiltroActividad()
                incidencia = 0
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the operator filter, applied to the process controls and llenaFiltroProceso.
    ''' </summary>
    Private Sub chkProceso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProceso.CheckedChanged

        Select Case Me.chkProceso.Checked
            Case True
                Me.txtProcesoIni.Enabled = True
                Me.txtProcesoFin.Enabled = True
                Me.btnProcesoIni.Enabled = True
                Me.btnProcesoFin.Enabled = True
            Case Else
                Me.txtProcesoIni.Enabled = False
                Me.txtProcesoFin.Enabled = False
                Me.btnProcesoIni.Enabled = False
                Me.btnProcesoFin.Enabled = False
                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                Call llenaFiltroProceso()
                incidencia = 0
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the operator filter, applied to the folio controls and llenaFiltroOP.
    ''' </summary>
    Private Sub chkOP_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkOP.CheckedChanged
        Select Case Me.chkOP.Checked
            Case True
                Me.txtFolioIni.Enabled = True
                Me.txtFolioFin.Enabled = True
                Me.btnFolioIni.Enabled = True
                Me.btnFolioFin.Enabled = True
            Case Else
                Me.txtFolioIni.Enabled = False
                Me.txtFolioFin.Enabled = False
                Me.btnFolioIni.Enabled = False
                Me.btnFolioFin.Enabled = False
                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                Call llenaFiltroOP()
                incidencia = 0
        End Select
    End Sub

    ''' <summary>
    ''' The form is closed first and then disposed through the base class.
    ''' </summary>
    Private Sub tsbCancelarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        'Cerramos la ventana
        Me.Close()

        'Liberamos memoria
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Disposing is True while the form is already being disposed, so the guard keeps this handler
    ''' from calling Close and Dispose again during disposal.
    ''' </summary>
    Private Sub FrmRptDsj01_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        'Cerramos la ventana
        If Not Disposing Then Me.Close()

        'Liberamos memoria
        If Not Disposing Then MyBase.Dispose()

    End Sub


    Private Sub btnOperarioIni_Click(sender As Object, e As EventArgs) Handles btnOperarioIni.Click
        Dim sCodOperario As String = Nothing
        Dim sNombreOperario As String = Nothing

        Dim oOperarios As New DataTable

        ' Loads operators ordered by identifier, with the columns aliased to Codigo, Descripcion
        ' and Identificador for the search dialog.
        oOperarios = iCLSdevuelveDts.DevuelveDTS("distinct codoper as Codigo, " &
                                      "nomoper as Descripcion, " &
                                      "idoperario as Identificador",
                                      "tbloperarios",
                                      "order by idoperario asc",
                                      gby).Tables(0)


        ' The choice is read afterwards from fields of FrmGen002_Busquedas, not returned by
        ' BuscaF3, so this call must finish before those fields are read.
        ICLSConfiguraControl.BuscaF3(txtOperarioIni, gby, gRetDepartamento, oOperarios)

        ' Despite the variable name, this holds the selected code, and the code is what goes into
        ' txtOperarioIni; the identifier goes into txtOperarioIniId.
        sNombreOperario = Trim(FrmGen002_Busquedas.GCodigo)

        sCodOperario = Trim(FrmGen002_Busquedas.Gidentificador)

        ' An empty code means no row was chosen, so both boxes keep their earlier values.
        If sNombreOperario <> "" Then

            Me.txtOperarioIni.Text = sNombreOperario
            Me.txtOperarioIniId.Text = sCodOperario


            If txtOperarioFin.Text <> "" Then
                ' Identifiers are compared as integers, with an empty id counted as 0. Example:
                ' end id 3 and start id 7 gives 3 < 7, so the error is shown; if the end text is
                ' set but its id is empty, 0 < 7 also fails.
                If CInt(IIf(txtOperarioFinId.Text <> "", txtOperarioFinId.Text, 0)) < CInt(IIf(txtOperarioIniId.Text <> "", txtOperarioIniId.Text, 0)) Then
                    Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El operario final no puede ser menor al inicial")
                    incidencia = 1
                    Exit Sub
                End If

                ' A valid or equal range clears the message and sets incidencia back to 0.
                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                incidencia = 0
            End If
        End If
    End Sub


End Class
