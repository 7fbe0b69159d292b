' Loads, shows and saves the settings kept in tblconfiguraciontk rows, where each row is keyed by
' ident. To load, BackgroundWorker2 makes sure the rows for idents 28 and 29 exist and fills the
' catalogue tables. Its completion handler then binds those tables to the grids, copies the
' configuration rows into check boxes, radio buttons and text boxes, and unlocks the form. To
' save, the code writes the ident 48 value, calls AgregarCodigos, locks the form and starts
' BackgroundWorker3. The fields datCargados, fichaCarga and identificador are set along this path
' and shared with the rest of the form.
#Disable Warning IDE1006 ' Estilos de nombres
Imports System.ComponentModel
#Enable Warning IDE1006 ' Estilos de nombres

Partial Public Class FrmGen08
    Inherits Form

    ''' <summary>
    ''' Each row is tested against every ident, so one ident can drive several controls: idents 30,
    ''' 31, 32, 50 and 82 each set a check box or text box and also a radio button. Rows are applied
    ''' in table order, so when more than one of idents 31, 32 and 82 has validar true, the last of
    ''' them decides which of rdbEntTotal, rdbManual and rdbAutomatico stays checked.
    ''' </summary>
    Private Sub MostrarDatosCatConfiguraciones()
        For Each DRRow As DataRow In dtCatConfiguraciones.Rows
            'Modulo de compras
            If DRRow("ident") = "27" Then chkOrdenCompra.Checked = DRRow("validar")
            If DRRow("ident") = "50" Then chkEstructura.Checked = DRRow("validar")
            If DRRow("ident") = "44" Then
                ' An empty or non-numeric valor makes CInt throw, which stops the loop before
                ' later rows are shown.
                txtDiasLT.Text = CInt(DRRow("valor"))
                chkObligarDiasLT.Checked = DRRow("validar")
            End If

            If DRRow("ident") = "56" Then chkFacEmpaque.Checked = DRRow("validar")
            If DRRow("ident") = "82" Then chkValStock.Checked = DRRow("validar")
            If DRRow("ident") = "30" Then chkCartaAprob.Checked = DRRow("validar")
            If DRRow("ident") = "48" Then
                ' Any valor other than "Administrador", including an empty one, selects
                ' rdbLorrelin.
                If DRRow("valor") = "Administrador" Then
                    rdbAdmin.Checked = True
                Else
                    rdbLorrelin.Checked = True
                End If
            End If
            If DRRow("ident") = "28" Then txtIniLinea.Text = CInt(DRRow("valor"))
            If DRRow("ident") = "29" Then txtFinLinea.Text = CInt(DRRow("valor"))
            ' DBNull.ToString returns an empty string, so a null or empty valor shows "0".
            If DRRow("ident") = "32" Then txtTiempoTolerancia.Text = IIf(DRRow("valor").ToString <> "", DRRow("valor").ToString, "0")
            If DRRow("ident") = "31" Then chkEntradaLotesCompletos.Checked = DRRow("validar")

            If DRRow("ident") = "42" Then chkFormulas.Checked = DRRow("validar")
            If DRRow("ident") = "53" Then chkMermaEstr.Checked = DRRow("validar")
            If DRRow("ident") = "61" Then chkRangoDesv.Checked = DRRow("validar")

            'módulo de ventas
            If DRRow("ident") = "60" Then
                ' Both radios are set explicitly, so the result does not depend on which one was
                ' checked before.
                If DRRow("validar") Then
                    rdbEstruMisProd.Checked = True
                    rdbEstruDifProd.Checked = False
                Else
                    rdbEstruDifProd.Checked = True
                    rdbEstruMisProd.Checked = False
                End If
            End If
            If DRRow("ident") = "26" Then
                If DRRow("validar") Then
                    rdbPedido.Checked = True
                Else
                    rdbOrdProd.Checked = True
                End If
            End If
            ' Only validar true touches the delivery radios; with false they keep their current
            ' state, as they also do for idents 82 and 31 below.
            If DRRow("ident") = "32" Then
                If DRRow("validar") Then
                    rdbManual.Checked = True
                    rdbAutomatico.Checked = False
                    rdbEntTotal.Checked = False

                End If
            End If
            If DRRow("ident") = "47" Then
                ' A valor other than "1", "2" or "3" leaves all three options as they were.
                If DRRow("valor") = "1" Then
                    rdbOpc1.Checked = True
                ElseIf DRRow("valor") = "2" Then
                    rdbOpc2.Checked = True
                ElseIf DRRow("valor") = "3" Then
                    rdbOpc3.Checked = True
                End If
            End If

            If DRRow("ident") = "82" Then
                If DRRow("validar") Then
                    rdbAutomatico.Checked = True
                    rdbManual.Checked = False
                    rdbEntTotal.Checked = False
                End If
            End If

            If DRRow("ident") = "30" Then
                If DRRow("validar") Then
                    rdbConPlaneacion.Checked = True
                Else
                    rdbSinPlaneacion.Checked = True
                End If
            End If
            If DRRow("ident") = "38" Then
                If DRRow("validar") Then
                    chkCierreCosto.Checked = True
                Else
                    chkCierreCosto.Checked = False
                End If

            End If
            If DRRow("ident") = "64" Then
                If DRRow("validar") Then
                    chkFechaMov.Checked = True
                Else
                    chkFechaMov.Checked = False
                End If
            End If
            If DRRow("ident") = "31" Then
                If DRRow("validar") Then
                    rdbEntTotal.Checked = True
                    rdbManual.Checked = False
                    rdbAutomatico.Checked = False
                End If
            End If
            If DRRow("ident") = "17" Then
                If DRRow("validar") Then
                    chkAnexo20.Checked = True
                Else
                    chkAnexo20.Checked = False
                End If
            End If
            If DRRow("ident") = "35" Then
                chkAlmEstruc.Checked = DRRow("validar")
            End If
            If DRRow("ident") = "50" Then
                chkListaMat.Checked = DRRow("validar")
            End If
        Next
        ' The ident 44 flag is read again from the database, filtered by ctipodoc=102, and it
        ' overrides what the loop set. Example: if this flag is false and row 44 had valor 5 and
        ' validar true, the box shows 0, stays unchecked and is disabled.
        Dim validarObligar As Boolean
        validarObligar = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "B")
        If validarObligar Then
            chkObligarDiasLT.Enabled = True
            txtDiasLT.Enabled = True
        Else
            chkObligarDiasLT.Enabled = False
            txtDiasLT.Enabled = False
            chkObligarDiasLT.Checked = False
            txtDiasLT.Text = 0
        End If
    End Sub

    Private Sub MandarCargarDatos()
        ' RunWorkerAsync throws InvalidOperationException if BackgroundWorker1 is still busy.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
        ' fichaCarga is the selected tab as a 1-based number, so the third tab (index 2) gives 3.
        fichaCarga = TabControl1.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and only fills data tables; the grids and other controls are filled
    ''' in RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Dim idCS, nombreCS, valCS, FL As String

        idCS = ICLSDevuelveDts.DevuelveValor("ident", "tblconfiguraciontk  ", "WHERE ident=27", "S").Trim
        nombreCS = ICLSDevuelveDts.DevuelveValor("ident", "tblconfiguraciontk", "WHERE ident=28", "S").Trim
        valCS = ICLSDevuelveDts.DevuelveValor("ident", "tblconfiguraciontk", "WHERE ident=29", "S").Trim

        ' The fourth value of the default rows is written as ".F." for AdminPAQ and as "0" for
        ' other system types.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            FL = ".F."
        Else
            FL = "0"
        End If

        ' A result of "NULL" or empty means the row is missing, so a default row with valor 0.0
        ' and ctipodoc 101 is inserted. Later reads of ident 28 and 29, such as txtIniLinea and
        ' txtFinLinea, then find a row.
        If nombreCS = "NULL" Or nombreCS = "" Then
            ICLSManttoTablas.operacion("INSERT INTO TBLCONFIGURACIONTK VALUES(28,0.0,'" & "Inicio de la Linea (Agrupación de Pedidos)'," & FL & ",101)")
        End If

        If valCS = "NULL" Or valCS = "" Then
            ICLSManttoTablas.operacion("INSERT INTO TBLCONFIGURACIONTK VALUES(29,0.0,'" & "Fin de la Linea (Agrupación de Pedidos)'," & FL & ",101)")
        End If

        ' An exception in any loader skips the loaders after it and reaches RunWorkerCompleted as
        ' e.Error.
        CargarCatVentas()
        CargarCatPlaneacion()
        CargarCatIngenieria()
        CargarCatAlmacenes()
        CargarCatTesoreria()
        CargarCatGenerales()
        CargarCatConfiguraciones()
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' The form stays locked (nothing half-loaded can be saved), but it can be closed.
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, e.Error.Message, 2)
            ControlBox = True
            Exit Sub
        End If
        ' Calling AcceptChanges after binding marks the loaded rows unchanged, so from here on
        ' RowState reflects only the user's edits.
        dgvCatVentas.DataSource = dtCatVentas
        ICLSLlenaControl.TrimDataGridView(dgvCatVentas)
        dtCatVentas.AcceptChanges()
        dgvCatVCierreP.DataSource = dtCatVCierreP
        ICLSLlenaControl.TrimDataGridView(dgvCatVCierreP)
        dtCatVCierreP.AcceptChanges()

        dgvCatPlaneacion.DataSource = dtCatPlaneacion
        ICLSLlenaControl.TrimDataGridView(dgvCatPlaneacion)
        dtCatPlaneacion.AcceptChanges()
        dgvCatIngenieria.DataSource = dtCatIngenieria
        ICLSLlenaControl.TrimDataGridView(dgvCatIngenieria)
        dtCatIngenieria.AcceptChanges()
        dgvCatIMoldes.DataSource = dtCatIMoldes
        ICLSLlenaControl.TrimDataGridView(dgvCatIMoldes)
        dtCatIMoldes.AcceptChanges()

        dgvCatAlmacenes.DataSource = dtCatAlmacenes
        ICLSLlenaControl.TrimDataGridView(dgvCatAlmacenes)
        dtCatAlmacenes.AcceptChanges()

        datCargados = 255

        dgvCatTesoreria.DataSource = dtCatTesoreria
        ICLSLlenaControl.TrimDataGridView(dgvCatTesoreria)
        dtCatTesoreria.AcceptChanges()
        dgvCatGenerales.DataSource = dtCatGenerales
        ICLSLlenaControl.TrimDataGridView(dgvCatGenerales)
        dtCatGenerales.AcceptChanges()
        txtIdEmpresa.Text = idEmpresa
        dgvCatGDNLaborales.DataSource = dtCatDNLaborales
        ICLSLlenaControl.TrimDataGridView(dgvCatGDNLaborales)
        dtCatDNLaborales.AcceptChanges()
        ' The controls are filled only after every table is bound, from dtCatConfiguraciones as
        ' CargarCatConfiguraciones left it.
        MostrarDatosCatConfiguraciones()
        LlenaClienteStock()

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        ' The form is unlocked only once everything is shown, which releases the lock set while
        ' loading.
        ICLSLlenaControl.BloqueaControl(Me, False)
        TabControl1.Focus()
    End Sub

    Private Sub LlenaClienteStock()
        Try

            ' This needs at least three rows in dtCStock: rows 0 and 1 supply the article codes,
            ' row 1 also the product id, and row 2 the classification value. With fewer rows an
            ' exception is caught and shown, and any fields assigned before it stay set.
            If ACStock = -1 Then
                txtCS.Text = dtCStock.Rows(0)("carticulo").ToString
                txtNCS.Text = dtCStock.Rows(1)("carticulo").ToString
                IDClienteStock = dtCStock.Rows(1)("cidproducto").ToString
                ValorTxtCS = dtCStock.Rows(2)("cvalorclasif").ToString
                ' BCStock keeps a copy of the value as loaded.
                BCStock = ValorTxtCS
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tstGuardar_Click(sender As Object, e As EventArgs) Handles tstGuardar.Click
        ' The save is blocked when the id is empty or the literal "NULL"; the code shows a warning
        ' and focuses the box.
        If txtIdEmpresa.Text = "" Or txtIdEmpresa.Text = "NULL" Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Debe agregar un identificador para la empresa", 3)
            TabControl1.SelectedTab.Show()
            txtIdEmpresa.Focus()
            Exit Sub
        End If

        If txtAlm.Text = "" Then
            ' Ident 48 is written directly, before the rest of the save runs, and it is not undone
            ' if later steps fail.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=0 WHERE ident=48 and ctipodoc=102")
        Else
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & iIdAlm & " WHERE ident=48 and ctipodoc=102")
        End If
        GuardarConfiguracion()
        ' GuardarConfiguracion returns right after starting the worker, so this in-memory setting
        ' changes before the save finishes, whatever its outcome.
        OdbConnection.iDecimalesUnidades = Convert.ToInt32(nuddecimales.Value)

    End Sub

    Private Sub GuardarConfiguracion()
        ' AgregarCodigos runs synchronously on the UI thread, before the form is locked.
        AgregarCodigos()
        tstMenu.Focus()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 4)
        datCargados = 4
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' identificador is copied from the text box before the worker starts.
        identificador = txtIdEmpresa.Text
        BackgroundWorker3.RunWorkerAsync()
    End Sub

End Class
