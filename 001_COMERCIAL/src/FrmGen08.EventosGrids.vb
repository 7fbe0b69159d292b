' Event handlers for a configuration form's grids, lookup buttons and permission lists. MouseDown
' handlers record in the shared Activa code which grid was last used, and CellClick handlers clear
' the message area and store the clicked row in Tupla. Lookup buttons load field, table and
' condition settings into shared OdbConnection properties, call BuscaF3, then read the chosen
' record back from FrmGen002_Busquedas. The user button switches the connection to pick a user and
' switches back. It then rebuilds the permission grids from comma-separated code lists and fills
' the entry and exit concept/warehouse fields from two more stored pairs.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

#Region "Declara de variables o instancias"

#End Region

    ''' <summary>
    ''' A blank combo value is not accepted. CancelEdit discards the pending edit, so the cell keeps
    ''' its previous value. Because e.Cancel is not set, focus can still leave the cell.
    ''' </summary>
    Private Sub dgvCatGDNLaborales_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatGDNLaborales.CellValidating
        'Impedir que se introduzcan cadenas no validas en los combos
        Dim sValor As String = Trim(CStr(e.FormattedValue))
        ' For example, a value of "   " trims to "" and the edit is dropped.
        If sValor = "" Then
            dgvCatGDNLaborales.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' Mensaje is called here without message text, and only when datCargados equals 3.
    ''' </summary>
    Private Sub tstMenu_LostFocus(sender As Object, e As EventArgs) Handles tstMenu.LostFocus
        If datCargados = 3 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
        End If
    End Sub

    ''' <summary>
    ''' Only F3, Enter, Delete or Backspace count, and only while band is 13 and the box is not
    ''' empty. The current text is saved in identifAnt and band moves to 8, so later keys do nothing
    ''' until band is set back to 13.
    ''' </summary>
    Private Sub txtIdEmpresa_KeyUp(sender As Object, e As KeyEventArgs) Handles txtIdEmpresa.KeyUp
        Dim sIdEmpresa As String = txtIdEmpresa.Text
        If e.KeyCode = Keys.F3 Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            If sIdEmpresa <> "" Then
                If band = 13 Then
                    identifAnt = sIdEmpresa
                    band = 8
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each MouseDown handler stores a fixed code in Activa. dgvCatIMoldes and dgvCatGDNLaborales
    ''' both store 4, so any code reading Activa cannot tell those two grids apart.
    ''' </summary>
    Private Sub dgvCatVCierreP_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatVCierreP.MouseDown
        Activa = 17
    End Sub

    Private Sub dgvCatVentas_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatVentas.MouseDown
        Activa = 9
    End Sub

    Private Sub dgvCatPlaneacion_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatPlaneacion.MouseDown
        Activa = 11
    End Sub

    Private Sub dgvCatIMoldes_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatIMoldes.MouseDown
        Activa = 4
    End Sub

    Private Sub dgvCatTesoreria_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatTesoreria.MouseDown
        Activa = 7
    End Sub

    Private Sub dgvCatGDNLaborales_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCatGDNLaborales.MouseDown
        Activa = 4
    End Sub


    ''' <summary>
    ''' Tupla receives the clicked row index, which is -1 when the column header is clicked.
    ''' </summary>
    Private Sub dgvCatVCierreP_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatVCierreP.CellClick
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
        Tupla = e.RowIndex
    End Sub

    '///////////////////////////////////////////////////////////////////////////////////////////////////
    '////                                      PESTAÑA DE GENERAL                                     //// 
    '///////////////////////////////////////////////////////////////////////////////////////////////////

#Region "Botones para buscar"
    ''' <summary>
    ''' The lookup's columns and table depend on sTipoSistema: AdminPAQ tables, the admAlmacenes
    ''' table, or orgDepot for any other system. Each GCondicion ends in a dangling "and ", so it
    ''' only forms valid SQL when more criteria are joined after it.
    ''' </summary>
    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigoa01"
                OdbConnection.GCampo2 = "Cnombrea01"
                OdbConnection.GCampo3 = "Cidalmacen"
                OdbConnection.Gtabla = "Mgw10003"
                OdbConnection.GCondicion = "WHERE Cidalmacen<>0 and "
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCampo1 = "CCODIGOALMACEN"
                OdbConnection.GCampo2 = "CNOMBREALMACEN"
                OdbConnection.GCampo3 = "CIDALMACEN"
                OdbConnection.Gtabla = "admAlmacenes"
                OdbConnection.GCondicion = "WHERE CIDALMACEN>0 and "
            Else
                OdbConnection.GCampo1 = "DepotID"
                OdbConnection.GCampo2 = "DepotName"
                OdbConnection.GCampo3 = "DepotID"
                OdbConnection.Gtabla = "orgDepot"
                ' In this branch the company id is concatenated into the condition, which limits
                ' depots to the active company.
                OdbConnection.GCondicion = "WHERE OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and "
            End If
            ' The result is applied only when GCodigo is not empty, so an empty lookup leaves
            ' txtAlm and iIdAlm unchanged. The text box receives the description, not the code.
            ICLSConfiguraControl.BuscaF3(txtAlm, 3, 0)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtAlm.Text = FrmGen002_Busquedas.GDescripcion
                iIdAlm = FrmGen002_Busquedas.Gidentificador
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnF3CA_Click(sender As Object, e As EventArgs) Handles btnF3CA.Click
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Aceptar: cierra el panel de asignación de series.
        pnlSeries.Visible = False

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Cancelar: cierra el panel de asignación de series.
        pnlSeries.Visible = False
    End Sub

    Private Sub Button1_Click_2(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region "PanelDecimales"
    ''' <summary>
    ''' 'activa o desactiva los controles para la configuracion de los decimales
    ''' </summary>
    Private Sub chkDecimalProd_CheckedChanged(sender As Object, e As EventArgs) Handles chkDecimalProd.CheckedChanged
        If chkDecimalProd.Checked = True Then
            ' The integer 1 converts to True, and 0 further down converts to False.
            lbldecimal.Enabled = 1
            nuddecimales.Enabled = 1
            ' The row with ident 26 and ctipodoc 120 holds the custom decimal count. The text
            ' "NULL" means no value was returned, and then the control keeps its current value.
            Dim sDecimales As String = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident= 26 and ctipodoc=120", "S").Trim
            If sDecimales <> "NULL" Then
                nuddecimales.Value = CDec(sDecimales)
            End If
            lblTexto.Text = "Nota: El uso de esta opción solo aplica para ingeniería. Esta opción podría causar diferencias en sus costos e inventarios"
        Else
            lbldecimal.Enabled = 0
            nuddecimales.Enabled = 0
            ' With the option off, the decimal count comes from the administrative system's own
            ' parameters: MGW10000 for AdminPAQ, admParametros otherwise.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                nuddecimales.Value = CDec(ICLSDevuelveDts.DevuelveValor("Cdecimal01", "MGW10000", "", "S"))
            Else
                nuddecimales.Value = CDec(ICLSDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S"))
            End If
            lblTexto.Text = "Nota: Los cálculos de costos e inventario se tomarán en base a los decimales del Sistema Administrativo"
        End If
    End Sub
#End Region
    Private Sub dgvCatVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatVentas.CellClick
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
        Tupla = e.RowIndex
    End Sub

    Private Sub TxtFolCupones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFolCupones.KeyPress
        ' Key filtering for the coupon folio box is handed to Valida_numeros.
        Valida_numeros(sender, e)
    End Sub

    Private Sub dgvCatPlaneacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatPlaneacion.CellClick
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
        Tupla = e.RowIndex
    End Sub

    ''' <summary>
    ''' dgvEntregas.CellContentClick is also handled by dgvPedidos_CellContentClick below, so both
    ''' handlers run for that grid.
    ''' </summary>
    Private Sub dgvEntregas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEntregas.CellContentClick

    End Sub

    ''' <summary>
    ''' One handler serves all four permission grids through sender. Each click flips the current
    ''' row, so a flag of "0" becomes "1" with the tick image, and the reverse. Without a selected
    ''' user nothing is toggled, a message is shown and focus goes to txtCodUser.
    ''' </summary>
    Private Sub dgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellContentClick, dgvEntregas.CellContentClick, dgvConsumos.CellContentClick, dgvDevoluciones.CellContentClick
        Dim dgvActual As DataGridView = sender

        If txtCodUser.Text <> "" Then
            ' Columns as cargarPermisos fills them: 0 code, 2 image, 4 the "0"/"1" flag.
            If dgvActual.CurrentRow.Cells.Item(4).Value = "0" Then
                dgvActual.CurrentRow.Cells.Item(2).Value = My.Resources.tick
                dgvActual.CurrentRow.Cells.Item(4).Value = "1"
            Else
                dgvActual.CurrentRow.Cells.Item(2).Value = My.Resources.nada
                dgvActual.CurrentRow.Cells.Item(4).Value = "0"
            End If
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)
        Else
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Debe seleccionar un usuario", 1)
            txtCodUser.Focus()
        End If
    End Sub

    Private Sub btnUsuario_Click(sender As Object, e As EventArgs) Handles btnUsuario.Click
        Try
            Dim sRutaact As String
            Dim sNombreBD As String
            ' Entries are matched by index to lDgvPermisos: grid i reads the permissions stored
            ' under ctipodoc lupdat(i). The loop indexes lupdat by grid position, so there can be
            ' at most four grids.
            Dim lupdat = {"1001", "1002", "1003", "1004"}


            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)

            sRutaact = FrmPrincipal.PRutaEmpresa

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                'Ajusta el nombre de la empresa activa, en caso que no tenga acceso a la base
                sNombreBD = Mid(sRutaact, 6, sRutaact.LastIndexOf("\"))
            Else
                sNombreBD = "CompacWAdmin"
            End If

            'Vuelve a conectar con la BD guardada
            OdbConnection.CreaConnection(sNombreBD, OdbConnection.sTipoSistema)

            ' Outside AdminPAQ, each name part is wrapped in ISNULL. In SQL Server, + with a NULL
            ' operand normally yields NULL, so one missing surname would otherwise blank the whole
            ' name.
            OdbConnection.GCampo1 = "STR(iduser)"
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo2 = "RTRIM(LTRIM(nombre)) + ' ' + RTRIM(LTRIM(paterno)) + ' ' + RTRIM(LTRIM(materno))"
            Else
                OdbConnection.GCampo2 = "RTRIM(LTRIM(ISNULL(nombre, ''))) + ' ' + RTRIM(LTRIM(ISNULL(paterno, ''))) + ' ' + RTRIM(LTRIM(ISNULL(materno, '')))"
            End If
            OdbConnection.GCampo3 = "iduser"
            OdbConnection.Gtabla = "tbl00001tk"
            OdbConnection.GCondicion = "WHERE "

            ICLSConfiguraControl.BuscaF3(txtCodUser, 0, 8)

            ' The lookup results are copied even when empty. An empty code blanks txtCodUser, and
            ' the grids then stay cleared.
            txtCodUser.Text = FrmGen002_Busquedas.GCodigo
            txtDesUser.Text = FrmGen002_Busquedas.GDescripcion
            sIdUser = FrmGen002_Busquedas.Gidentificador

            'Vuelve a conectar con la Base Trabajada
            OdbConnection.CreaConnection(sRutaact, OdbConnection.sTipoSistema)


            'recorremos los diferentes dgvPemisos y los limpiamos
            For i = 0 To lDgvPermisos.Count - 1
                ' Every row is reset first, so ticks from the previously selected user never carry
                ' over.
                For j = 0 To lDgvPermisos(i).RowCount - 1
                    lDgvPermisos(i)(2, j).Value = My.Resources.nada
                    lDgvPermisos(i)(4, j).Value = "0"
                Next
            Next

            If txtCodUser.Text <> "" Then

                'que regrese el nombre de los conceptos que tiene asignado el usuario
                For i = 0 To lDgvPermisos.Count - 1

                    ' clave is a comma-separated list of codes. For example, "3,7,12" ticks the
                    ' rows whose code (first column) is 3, 7 or 12. The text "NULL" means no row exists.
                    Dim sConceptos = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=" & lupdat(i), "S").Trim

                    ' The stored codes are compared as they are, without trimming. For example,
                    ' "3, 7" would match a row coded "3" but not one coded "7".
                    If sConceptos <> "NULL" Then
                        Dim listaConceptos = sConceptos.Split(",")

                        For k = 0 To listaConceptos.Length - 1

                            For j = 0 To lDgvPermisos(i).RowCount - 1
                                ' Exit For stops at the first matching row, so if a code appears
                                ' in several rows, only the first one is ticked.
                                If listaConceptos(k) = lDgvPermisos(i)(0, j).Value Then
                                    lDgvPermisos(i)(2, j).Value = My.Resources.tick
                                    lDgvPermisos(i)(4, j).Value = "1"
                                    Exit For
                                End If

                            Next
                        Next
                    End If

                Next

            End If

            ' With no valid user id, the entry and exit fields below keep whatever they showed
            ' before.
            If sIdUser = "" Or sIdUser = "NULL" Then
                Exit Sub
            End If

            ' ctipodoc 1005 stores the entry pair as "concept,warehouse". For example, "E01,A2"
            ' puts E01 in the concept box and A2 in the warehouse box. A value without a comma
            ' makes listaAlmacen(1) throw, and the outer Catch reports it.
            Dim sConc = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=1005", "S").Trim
            If sConc = "NULL" Or sConc = "" Then
                txtCodConcepEnt.Text = ""
                txtDesConcepEnt.Text = ""
                txtCodAlmEnt.Text = ""
                txtDesAlmEnt.Text = ""
            Else

                Dim listaAlmacen = sConc.Split(",")
                txtCodConcepEnt.Text = listaAlmacen(0)

                Dim NomConcep As String


                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Single quotes are doubled so the code can sit inside the SQL string literal.
                    ' A name of "NULL" means no match was found and is shown as blank.
                    NomConcep = ICLSDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10006", "WHERE CCODIGOC01='" & listaAlmacen(0).Replace("'", "''") & "'", "S").Trim()
                Else
                    NomConcep = ICLSDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "WHERE CCODIGOCONCEPTO='" & listaAlmacen(0).Replace("'", "''") & "'", "S").Trim()
                End If

                If NomConcep = "NULL" Then
                    NomConcep = ""

                End If
                txtDesConcepEnt.Text = NomConcep

                txtCodAlmEnt.Text = listaAlmacen(1)

                Dim nomAlmacen As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    nomAlmacen = ICLSDevuelveDts.DevuelveValor("CNOMBREA01", "MGW10003", "WHERE CCODIGOA01='" & listaAlmacen(1).Replace("'", "''") & "'", "S").Trim

                Else
                    nomAlmacen = ICLSDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & listaAlmacen(1).Replace("'", "''") & "'", "S").Trim
                End If
                If nomAlmacen = "NULL" Then
                    nomAlmacen = ""
                End If

                txtDesAlmEnt.Text = nomAlmacen

            End If


            ' ctipodoc 1006 holds the exit pair in the same "concept,warehouse" form and fills the
            ' exit fields the same way.
            sConc = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=1006", "S").Trim
            If sConc = "NULL" Or sConc = "" Then
                txtCodConcepSal.Text = ""
                txtDesConcepSal.Text = ""
                txtCodAlmSal.Text = ""
                txtDesAlmSal.Text = ""
            Else
                Dim listaAlmacen = sConc.Split(",")
                txtCodConcepSal.Text = listaAlmacen(0)

                Dim NomConcep As String

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    NomConcep = ICLSDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10006", "WHERE CCODIGOC01='" & listaAlmacen(0).Replace("'", "''") & "'", "S").Trim()
                Else
                    NomConcep = ICLSDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "WHERE CCODIGOCONCEPTO='" & listaAlmacen(0).Replace("'", "''") & "'", "S").Trim()
                End If

                If NomConcep = "NULL" Then
                    NomConcep = ""

                End If
                txtDesConcepSal.Text = NomConcep

                txtCodAlmSal.Text = listaAlmacen(1)

                Dim nomAlmacen As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    nomAlmacen = ICLSDevuelveDts.DevuelveValor("CNOMBREA01", "MGW10003", "WHERE CCODIGOA01='" & listaAlmacen(1).Replace("'", "''") & "'", "S").Trim

                Else
                    nomAlmacen = ICLSDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & listaAlmacen(1).Replace("'", "''") & "'", "S").Trim
                End If
                If nomAlmacen = "NULL" Then
                    nomAlmacen = ""
                End If

                txtDesAlmSal.Text = nomAlmacen


            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtDesConcepEnt_TextChanged(sender As Object, e As EventArgs) Handles txtDesConcepEnt.TextChanged


    End Sub
End Class
