' Handles closing and startup catalog loading for a catalog form. When the form's handle is
' destroyed, it rereads license and option flags from tblconfiguraciontk and tksmenu. Those flags
' decide which menu items and toolbar buttons on FrmPrincipal are visible or enabled. It then
' disposes its background workers and resets form-level flags. On load, BackgroundWorker1 fills
' module-level DataTables through the CargarCat* routines, and its completion handler binds those
' tables to the grids, unlocks the form and shows a completion message.
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdbLorrelin As System.Windows.Forms.RadioButton

    'Para controlar el combo de empresas

    Private Sub FrmGen08_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed

        ' ILicenciaE is reused for several flags; each DevuelveValor result is text converted to
        ' Boolean on assignment, so the stored validar values must convert, for example "True" or
        ' "False".
        Dim ILicenciaE As Boolean

        ILicenciaE = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "B").Trim

        ' Seventeen menu items share the single ident 44 flag, so they appear or vanish together.
        FrmPrincipal.M20001.Visible = ILicenciaE
        FrmPrincipal.M21004.Visible = ILicenciaE
        FrmPrincipal.M21005.Visible = ILicenciaE
        FrmPrincipal.M32002.Visible = ILicenciaE
        FrmPrincipal.M50009.Visible = ILicenciaE
        FrmPrincipal.M50005.Visible = ILicenciaE
        FrmPrincipal.M42002.Visible = ILicenciaE
        FrmPrincipal.M21003.Visible = ILicenciaE
        FrmPrincipal.M44002.Visible = ILicenciaE
        FrmPrincipal.M44003.Visible = ILicenciaE
        FrmPrincipal.M44004.Visible = ILicenciaE
        FrmPrincipal.M44005.Visible = ILicenciaE
        FrmPrincipal.M50004.Visible = ILicenciaE
        FrmPrincipal.M50007.Visible = ILicenciaE
        FrmPrincipal.M21002.Visible = ILicenciaE
        FrmPrincipal.M50026.Visible = ILicenciaE
        FrmPrincipal.M44011.Visible = ILicenciaE

        ' When ident 77 is validated for ctipodoc 102, M50033 takes its visibility and enabled
        ' state from separate valor rows (ctipodoc 111 and 100); otherwise the Else branch rereads
        ' the same 102 row, which is False there, so M50033 ends hidden.
        ILicenciaE = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=77", "S").Trim
        If ILicenciaE = True Then
            FrmPrincipal.M50033.Visible = CBool(ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "Where ident=77 AND ctipodoc = 111", "S").Trim)
            FrmPrincipal.M50033.Enabled = CBool(ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "Where ident=77 AND ctipodoc = 100", "S").Trim)
        Else
            FrmPrincipal.M50033.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=77", "S").Trim)
        End If

        ' Repaints the main menu strip so the visibility changes show at once.
        FrmPrincipal.tsmPrincipal.Refresh()

        Dim IVentasVAlor As Integer
        ' Both values pass through CInt, so the valor column for ident 42 must hold numeric text.
        IVentasVAlor = CInt(ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident = 42", "S").Trim)
        If IVentasVAlor = CInt(ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "Where ident = 42 And ctipodoc = 102", "S").Trim) Then
        Else
        End If

        ' Same two-level pattern for ident 40: once 102 validates, M32004 shows only if the
        ' ctipodoc 101 row with valor 104 validates; when 102 is False, M32004 ends hidden.
        ILicenciaE = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=40", "S").Trim
        If (ILicenciaE = True) Then
            FrmPrincipal.M32004.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE valor=104 AND ctipodoc=101 AND ident=40", "S").Trim)
        Else
            FrmPrincipal.M32004.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=40", "S").Trim)
        End If

        'Aqui entry bank
        ILicenciaE = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=45", "S").Trim
        ' Ident 45 drives M44008 the same way, with ctipodoc 101 supplying the value once 102 is
        ' validated.
        If (ILicenciaE = True) Then
            FrmPrincipal.M44008.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=101 AND ident=45", "S").Trim)
        Else
            FrmPrincipal.M44008.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=45", "S").Trim)
        End If

        'Aquiinventarios
        ILicenciaE = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=77", "S").Trim
        ' Ident 77 is read again here for M21017, repeating the ctipodoc 102 query used for
        ' M50033.
        If (ILicenciaE = True) Then
            FrmPrincipal.M21017.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=101 AND ident=77", "S").Trim)
        Else
            FrmPrincipal.M21017.Visible = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc=102 AND ident=77", "S").Trim)
        End If

        '--------- Estado de menú de venta----=-----=---=-=----=----=---=---=---=----=-=-=----=-=--=--------
        Dim estado As Boolean
        ' estado repeats the ident 44 query from the top of the method, but with default "S"
        ' instead of "B".
        estado = Trim(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "Where ident=44 and ctipodoc=102", "S"))
        ' Seven slots, indexes 0 to 6, hold tst1 to tst7; a row index above 6 has no matching
        ' button.
        Dim NewToolStrip((7 - 1)) As ToolStripButton
        NewToolStrip(0) = FrmPrincipal.tst1
        NewToolStrip(1) = FrmPrincipal.tst2
        NewToolStrip(2) = FrmPrincipal.tst3
        NewToolStrip(3) = FrmPrincipal.tst4
        NewToolStrip(4) = FrmPrincipal.tst5
        NewToolStrip(5) = FrmPrincipal.tst6
        NewToolStrip(6) = FrmPrincipal.tst7

        ' Setting edom to 0 for menu 22 before the query below removes that row from the ones
        ' mapped to buttons, so later rows move up one button.
        If (estado = True) Then
            ICLSManttoTablas.operacion("update tksmenu set estado = 1, edom = 0 where idmenu = 22")
        End If
        Dim tabla3 As DataTable = ICLSDevuelveDts.DevuelveDTS("nomm", "tksmenu", "where edom=1 and estado=1 order by idc", 4).Tables(0)

        ' Row i7 controls button i7, so the idc ordering decides which toolbar button each menu
        ' code governs.
        For i7 As Integer = 0 To tabla3.Rows.Count - 1
            ' Every listed code sets its button to estado; a code not listed leaves that button's
            ' Enabled state untouched.
            Select Case tabla3(i7).Item(0).ToString.Trim

                Case "M20001" 'Compras
                    NewToolStrip(i7).Enabled = estado

                Case "M21004" 'Cotizaciones
                    NewToolStrip(i7).Enabled = estado


                Case "M21005" 'Contratos
                    NewToolStrip(i7).Enabled = estado


                Case "M32002" 'Cambij de precios
                    NewToolStrip(i7).Enabled = estado


                Case "M50009" 'Importar desde excel 
                    NewToolStrip(i7).Enabled = estado


                Case "M50005" 'Facturación
                    NewToolStrip(i7).Enabled = estado


                Case "M42002" 'Emitir cheque
                    NewToolStrip(i7).Enabled = estado


                Case "M21003" 'Saldos mayor a cero
                    NewToolStrip(i7).Enabled = estado


                Case "M44002" 'Entrada por compras
                    NewToolStrip(i7).Enabled = estado


                Case "M44003" 'Salida por ventas
                    NewToolStrip(i7).Enabled = estado


                Case "M44004" 'Salida por devolución
                    NewToolStrip(i7).Enabled = estado


                Case "M44005" 'Entrada por devolucionesventas
                    NewToolStrip(i7).Enabled = estado


                Case "M50004" 'Devolucion de compras
                    NewToolStrip(i7).Enabled = estado


                Case "M50007" 'Valorar entrada por compra
                    NewToolStrip(i7).Enabled = estado


                Case "M21002" 'Crear una partida Krdex mayor a cero
                    NewToolStrip(i7).Enabled = estado


                Case "M50026" 'Entrada por inventario inicial 
                    NewToolStrip(i7).Enabled = estado

                Case "M44011" 'Anexar Producto 
                    NewToolStrip(i7).Enabled = estado

            End Select

        Next

        'Permisos para cotizaciones
        Dim PerfilCotizacion As Boolean

        ' Looks for the current user name followed by a comma inside clave of the ctipodoc 5004
        ' row; single quotes are doubled, so a name like ab'c becomes ab''c in the SQL. A "NULL"
        ' result counts as no match and hides pnlIndicador.
        PerfilCotizacion = (ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ctipodoc=5004 and ident=1 and clave like '%" + Replace(FrmPrincipal.Susuario, "'", "''") + ",%'", "S")) <> "NULL"
        If PerfilCotizacion Then
            FrmPrincipal.pnlIndicador.Visible = True
        Else
            FrmPrincipal.pnlIndicador.Visible = False
        End If

        'Evitar error al crear de nuevo todos los objetos cuando estos son traídos
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        BackgroundWorker3.Dispose()
        BackgroundWorker4.Dispose()

        ' Resets the form-level flags to 0 before the form goes away.
        salirForm = 0
        saltarEspera = 0
        BackgroundWorker5.Dispose()
        ' Skips the base Dispose when disposal is already in progress, so it is not entered a
        ' second time.
        If Not Disposing Then MyBase.Dispose()

    End Sub

    Private Sub tstSalir_Click(sender As Object, e As System.EventArgs) Handles tstSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Each CargarCat* routine here only fills DataTables; all grid binding waits for
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        'Cargando tablas
        CargarCatVentas()
        CargarCatPlaneacion()
        CargarCatAlmacenes()
        CargarCatTesoreria()
        CargarCatGenerales()

        CargarCatConfiguraciones()

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' CargarCatIngenieria runs here in the completion handler rather than in DoWork.
        CargarCatIngenieria()

        'Para ventas
        dgvCatVentas.DataSource = dtCatVentas
        ICLSLlenaControl.TrimDataGridView(dgvCatVentas)

        ' AcceptChanges marks the loaded rows unchanged, so later change tracking sees only user
        ' edits.
        dtCatVentas.AcceptChanges()

        ' The radio buttons reflect ATValor as read in CargarCatVentas: False selects rdbLorrelin
        ' and True selects rdbAdmin.
        If ATValor = False Then
            rdbLorrelin.Checked = True
        Else
            rdbAdmin.Checked = True
        End If

        'Para ventas
        dgvCatVCierreP.DataSource = dtCatVCierreP
        ICLSLlenaControl.TrimDataGridView(dgvCatVCierreP)
        dtCatVCierreP.AcceptChanges()

        'Para Planeacion
        dgvCatPlaneacion.DataSource = dtCatPlaneacion
        ICLSLlenaControl.TrimDataGridView(dgvCatPlaneacion)
        dtCatPlaneacion.AcceptChanges()

        'Para Ingeniería
        dgvCatIngenieria.DataSource = dtCatIngenieria
        ICLSLlenaControl.TrimDataGridView(dgvCatIngenieria)
        dtCatIngenieria.AcceptChanges()

        'Para Ingeniería de moldes
        dgvCatIMoldes.DataSource = dtCatIMoldes
        ICLSLlenaControl.TrimDataGridView(dgvCatIMoldes)
        dtCatIMoldes.AcceptChanges()

        ' datCargados is 1 from the warehouse binding until the end of this handler, so anything
        ' reading it during the tesorería, generales and configuration steps sees 1.
        datCargados = 0

        'Para almacenes
        dgvCatAlmacenes.DataSource = dtCatAlmacenes
        ICLSLlenaControl.TrimDataGridView(dgvCatAlmacenes)
        dtCatAlmacenes.AcceptChanges()

        datCargados = 1

        'Para tesorería
        dgvCatTesoreria.DataSource = dtCatTesoreria
        ICLSLlenaControl.TrimDataGridView(dgvCatTesoreria)
        dtCatTesoreria.AcceptChanges()

        'Para Generales
        dgvCatGenerales.DataSource = dtCatGenerales
        ICLSLlenaControl.TrimDataGridView(dgvCatGenerales)
        dtCatGenerales.AcceptChanges()
        txtIdEmpresa.Text = idEmpresa

        dgvCatGDNLaborales.DataSource = dtCatDNLaborales
        ICLSLlenaControl.TrimDataGridView(dgvCatGDNLaborales)
        dtCatDNLaborales.AcceptChanges()

        'Mientras se cargan los otros datos
        MostrarDatosCatConfiguraciones()

        ' The message and the unlock call come only after every grid is bound.
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)

        ICLSLlenaControl.BloqueaControl(Me, False)

        ' Assigning a different value first makes the Both assignment a real change, so each grid
        ' rebuilds its scroll bars for the newly bound rows.
        dgvCatVentas.ScrollBars = ScrollBars.Vertical
        dgvCatVentas.ScrollBars = ScrollBars.Both

        dgvCatVCierreP.ScrollBars = ScrollBars.None
        dgvCatVCierreP.ScrollBars = ScrollBars.Both

        dgvCatPlaneacion.ScrollBars = ScrollBars.None
        dgvCatPlaneacion.ScrollBars = ScrollBars.Both

        dgvCatIngenieria.ScrollBars = ScrollBars.None
        dgvCatIngenieria.ScrollBars = ScrollBars.Both

        dgvCatIMoldes.ScrollBars = ScrollBars.None
        dgvCatIMoldes.ScrollBars = ScrollBars.Both

        'Para almacenes
        dgvCatAlmacenes.ScrollBars = ScrollBars.None
        dgvCatAlmacenes.ScrollBars = ScrollBars.Both

        dgvCatAConcep.ScrollBars = ScrollBars.None
        dgvCatAConcep.ScrollBars = ScrollBars.Both

        'Para tesorería
        dgvCatTesoreria.ScrollBars = ScrollBars.None
        dgvCatTesoreria.ScrollBars = ScrollBars.Both

        'Para Generales
        dgvCatGenerales.ScrollBars = ScrollBars.None
        dgvCatGenerales.ScrollBars = ScrollBars.Both

        'Para Generales
        dgvCatGDNLaborales.ScrollBars = ScrollBars.None
        dgvCatGDNLaborales.ScrollBars = ScrollBars.Both

        ' Moves focus to the toolbar once the grids are ready.
        tstMenu.Focus()

        datCargados = 0

    End Sub

    ''' <summary>
    ''' Fills dtCatVentas (ctipodoc 40, clave V) and dtCatVCierreP (ctipodoc 41, clave PC-V) with
    ''' descrip, ident and depto, then reads ATValor; it is called from DoWork and touches no
    ''' controls.
    ''' </summary>
    Private Sub CargarCatVentas()

        Dim dtsResultado As DataSet
        Dim sResultado As String

        Try

            dtsResultado = New DataSet
            dtsResultado = ICLSDevuelveDts.DevuelveDTS("descrip, ident, depto", "tblconceptostk", "WHERE clave = 'V' AND ctipodoc = 40", 13)
            dtCatVentas = dtsResultado.Tables(0)

            dtsResultado = New DataSet
            dtsResultado = ICLSDevuelveDts.DevuelveDTS("descrip, ident, depto", "tblconceptostk", "WHERE clave = 'PC-V' AND ctipodoc = 41", 6)
            dtCatVCierreP = dtsResultado.Tables(0)

            sResultado = ""
            sResultado = ICLSDevuelveDts.DevuelveValor("validar", " tblconfiguraciontk ", " WHERE ident=18 ", "S")

            ' An empty or "NULL" result, as for a missing ident 18 row, becomes False; any other
            ' text goes through CBool.
            If sResultado = "" Or sResultado = "NULL" Then
                ATValor = False
            Else
                ATValor = CBool(sResultado)
            End If

        Catch ex As Exception

            ' Errors are only displayed; the tables and ATValor keep whatever was set before the
            ' failure.
            MessageBox.Show(ex.Message)

        End Try


    End Sub


End Class 'End Clase
