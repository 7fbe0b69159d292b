' Loads production-plan rows and product-structure rows in a background worker, binds two lookup
' combos, and shows in the grid dgvProdPadres the rows related to the product chosen in either
' combo. Load opens the connection and starts the worker. DoWork fills the shared tables
' dttDatosProduccion and dttDatosEstructura, and RunWorkerCompleted binds the combos and
' re-enables the form. Choosing in cmbProduccion runs ObtenerComponentes and choosing in
' cmbEstructura runs ObtenerEstructuras; each blanks the other combo's text, so only one search
' shows as active. Both lookups read the shared tables, so they depend on the worker having
' finished.
Imports System.ComponentModel
Imports System.Linq
Public Class FrmIng15

#Region "Declaraciones"
    'Instancia para acceder a las funciones y subs de la clase
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Planning rows loaded once by CargarTodosDatos; ObtenerComponentes filters it in memory by
    ''' IDPRODU01P, padre and codPad.
    ''' </summary>
    Dim dttDatosProduccion As DataTable
    ''' <summary>
    ''' Structure rows loaded once by CargarTodosDatos; ObtenerEstructuras filters it by IDPRODU01E,
    ''' padre and codPad.
    ''' </summary>
    Dim dttDatosEstructura As DataTable
    ''' <summary>
    ''' Company path read from the main form on Load and passed to CreaConnection.
    ''' </summary>
    Dim rutactual As String
    Dim rutatemp As String

#End Region
#Region "Eventos"
    ''' <summary>
    ''' Releases the worker when the window handle goes away, and disposes the form itself unless a
    ''' Dispose call is already in progress.
    ''' </summary>
    Private Sub FRMING15_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub FRMING15_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rutactual = FrmPrincipal.PRutaEmpresa

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Mid is 1-based and LastIndexOf is 0-based, so this keeps everything before the last
            ' backslash: for "C:\Emp\A1", LastIndexOf gives 6 and the result is "C:\Emp".
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        Else
            rutatemp = "CompacWAdmin"
        End If

        ' The connection must exist before RunWorkerAsync, because every DevuelveDTS query in
        ' DoWork and afterwards goes through it.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
        ICLSConfiguraControl.InicializaForm(Me, "Materia prima por estructura")
        ' The queries run off the UI thread; RunWorkerCompleted re-enables the controls through
        ' BloqueaControl once they are done.
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub
#End Region
#Region "Funciones y Subs...."
    ''' <summary>
    ''' Fills both shared tables with one query per table, choosing column names by system type. It
    ''' runs inside DoWork, so it must not touch form controls; on any exception it shows the
    ''' message, and any table not yet assigned stays Nothing.
    ''' </summary>
    Private Sub CargarTodosDatos()
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Here the id and combo columns keep the plain aliases IDPRODU01 and cmb_producto,
                ' while the grid setup and ObtenerComponentes look up the P-suffixed names that
                ' only the other branch produces.
                dttDatosProduccion = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, PP.seccion, ALLTRIM(STR(PP.ORDEN))+ALLTRIM(PP.FOLIO) AS orden_prod, PP.IDPRODU01, PP.padre, PP.codigo AS codPad, PP.cancel_vir, ALLTRIM(M5.CCODIGOP01)+'  |  '+ALLTRIM(M5.CNOMBREP01) AS cmb_producto, Seg.ESTADO, PP.molde, PP.maquina, PP.finicial, PP.ffinal", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON PP.ORDEN = Seg.CFOLIO INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01", "WHERE PP.cancel_vir != .T.ORDER BY M5.CCODIGOP01", 2).Tables(1)
            Else
                dttDatosProduccion = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO AS codigo,M5.CNOMBREPRODUCTO AS nombre,PP.seccion,RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)) AS orden_prod,PP.IDPRODU01 as IDPRODU01P,PP.padre,PP.codigo AS codPad,PP.cancel_vir,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM((M5.CNOMBREPRODUCTO)) AS cmb_productoP,Seg.ESTADO,PP.molde,PP.maquina,PP.finicial,PP.ffinal", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON PP.ORDEN = Seg.CFOLIO INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE PP.cancel_vir != 1 ORDER BY M5.CCODIGOPRODUCTO", 1).Tables(0)
                ' Columns(name) matches names ignoring case, so assigning the same string back
                ' rewrites each listed column's name with exactly this casing, e.g. a column
                ' returned as SECCION becomes seccion.
                For Each nombre As String In {"seccion", "cancel_vir", "ESTADO", "molde", "maquina", "finicial", "ffinal"} : dttDatosProduccion.Columns(nombre).ColumnName = nombre : Next
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' As with the planning query, the AdminPAQ branch yields IDPRODU01 and
                ' cmb_producto rather than the E-suffixed names ObtenerEstructuras filters on.
                dttDatosEstructura = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, EP.IDPRODU01, EP.padre, EP.codigo AS codPad, ALLTRIM(M5.CCODIGOP01)+'  |  '+ALLTRIM(M5.CNOMBREP01) AS cmb_producto", "estruc_producto EP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = EP.IDPRODU01", "ORDER BY M5.CCODIGOP01", 0).Tables(0)
            Else
                dttDatosEstructura = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO AS codigo, M5.CNOMBREPRODUCTO AS nombre,EP.IDPRODU01 as IDPRODU01E,EP.padre,EP.codigo AS codPad,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM(LTRIM(M5.CNOMBREPRODUCTO)) AS cmb_productoE", "estruc_producto EP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = EP.IDPRODU01", "ORDER BY M5.CCODIGOPRODUCTO", 0).Tables(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CargarTodosDatos()
    End Sub
    ''' <summary>
    ''' Raised on the UI thread after DoWork, which is why the combos are bound and the form is
    ''' unblocked here rather than in CargarTodosDatos.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        CargarEstructura(dttDatosEstructura, cmbEstructura)
        ' Both loaders run their own queries, so the combos are filled even if CargarTodosDatos
        ' failed; a later lookup on a table left as Nothing throws inside a Try and only shows the
        ' error.
        CargarProduccion(dttDatosProduccion, cmbProduccion)
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
        ICLSLlenaControl.BloqueaControl(Me, False)
        cmbEstructura.Focus()

    End Sub
    ''' <summary>
    ''' Binds the production combo to a fresh query instead of to the passed table, so the combo
    ''' lists only planned rows whose maquina is empty, while the in-memory table keeps all rows
    ''' that are not cancelled.
    ''' </summary>
    Private Sub CargarProduccion(dttDatos As DataTable, ByRef cmbProdYComp As ComboBox)
        Try

            Dim dtpFecha As Date = ICLSLlenaControl.FechaServer.Date

            Dim dttDatosTemp As DataTable = dttDatos.Copy
            Dim dttDatosConsulta As DataTable
            ' This query uses the admProductos column names whatever the system type, and outputs
            ' only the id and the "code  |  name" text.
            dttDatosConsulta = ICLSDevuelveDts.DevuelveDTS("PP.IDPRODU01 as IDPRODU01P,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM((M5.CNOMBREPRODUCTO)) AS cmb_productoP", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON PP.ORDEN = Seg.CFOLIO INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE PP.cancel_vir != 1 and maquina='' ORDER BY M5.CCODIGOPRODUCTO", 1).Tables(0)

            cmbProdYComp.Items.Clear()


            ' Items must be empty before DataSource is set, since a bound ComboBox does not take
            ' manual items.
            cmbProdYComp.DataSource = dttDatosConsulta
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the structure combo to a fresh query of every structure row, with the id in IDPRODU01E
    ''' and the text in cmb_productoE; the passed table is not read.
    ''' </summary>
    Private Sub CargarEstructura(dttDatos As DataTable, ByRef cmbEstructuras As ComboBox)

        Try

            Dim dttDesEstructuras As DataTable = ICLSDevuelveDts.DevuelveDTS("EP.IDPRODU01 as IDPRODU01E,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM(LTRIM(M5.CNOMBREPRODUCTO)) AS cmb_productoE", "estruc_producto EP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = EP.IDPRODU01", "ORDER BY M5.CCODIGOPRODUCTO", 0).Tables(0)

            cmbEstructuras.DataSource = dttDesEstructuras
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Every key clears the status message; only Enter runs a search, and it always blanks the
    ''' structure combo's text afterwards.
    ''' </summary>
    Private Sub cmbProduccion_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbProduccion.KeyUp
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        If e.KeyCode = Keys.Enter Then
            ' FindStringExact ignores case and returns -1 when no item's text equals what was
            ' typed.
            Dim posicion As Integer = cmbProduccion.FindStringExact(cmbProduccion.Text)
            If (posicion) < 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 1)
                ' Clone copies only the schema, so the grid shows the production headers with no
                ' rows for an unmatched search.
                Dim dttDatosFiltrados As DataTable = dttDatosProduccion.Clone
                dgvProdPadres.DataSource = dttDatosFiltrados
                dgvProdPadres.Columns("seccion").Visible = False
                dgvProdPadres.Columns("orden_prod").HeaderText = "Orden Producción"
                dgvProdPadres.Columns("orden_prod").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("IDPRODU01P").Visible = False
                dgvProdPadres.Columns("padre").Visible = False
                dgvProdPadres.Columns("codPad").Visible = False
                dgvProdPadres.Columns("cancel_vir").Visible = False
                dgvProdPadres.Columns("cmb_productoP").Visible = False
                dgvProdPadres.Columns("ESTADO").Visible = False
                dgvProdPadres.Columns("molde").HeaderText = "Molde"
                dgvProdPadres.Columns("molde").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("maquina").HeaderText = "Máquina"
                dgvProdPadres.Columns("maquina").Width = 120
                dgvProdPadres.Columns("maquina").Resizable = DataGridViewTriState.[True]
                dgvProdPadres.Columns("finicial").HeaderText = "Fecha Inicial"
                dgvProdPadres.Columns("finicial").Width = 135
                dgvProdPadres.Columns("finicial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProdPadres.Columns("finicial").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("ffinal").HeaderText = "Fecha Final"
                dgvProdPadres.Columns("ffinal").Width = 95
                dgvProdPadres.Columns("ffinal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProdPadres.Columns("ffinal").Resizable = DataGridViewTriState.[False]
                ICLSLlenaControl.TrimDataGridView(dgvProdPadres)

            Else
                ObtenerComponentes()
            End If
        End If
        cmbEstructura.Text = ""
    End Sub
    ''' <summary>
    ''' Runs the same lookup as Enter, for a choice made with the mouse or the arrow keys.
    ''' </summary>
    Private Sub cmbProduccion_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbProduccion.SelectionChangeCommitted
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
        ObtenerComponentes()
        cmbEstructura.Text = ""
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 2)
    End Sub
    ''' <summary>
    ''' Builds the grid rows for the selected production product. It takes that product's planning
    ''' rows, and for each one it collects every row whose codPad equals the row's trimmed padre,
    ''' keeping the first row seen per IDPRODU01P. Example: product 7 has rows with padre A1 and B2;
    ''' A1 matches ids 7, 9 and 9, and B2 matches 9 and 12, so the grid gets 7, 9 and 12 once each.
    ''' </summary>
    Private Sub ObtenerComponentes()
        Try
            If cmbProduccion.SelectedIndex > -1 Then

                Dim dttFamiliaPadres As DataTable = dttDatosProduccion.Clone
                ' SelectedValue is joined into the filter as a bare number, so the combo's value
                ' must be the numeric product id; no selection is excluded by the check above.
                Dim dsrComponentes() = dttDatosProduccion.Select("IDPRODU01P = " & cmbProduccion.SelectedValue)

                Dim dttPadresConMP As DataTable = dttDatosProduccion.Clone
                For x = 0 To dsrComponentes.Count - 1
                    dttFamiliaPadres.ImportRow(dsrComponentes(x))
                    ' The padre value is trimmed and quoted because codPad is compared as text.
                    Dim dsrPadres As DataRow() = dttDatosProduccion.Select("codPad = '" + Trim(dsrComponentes(x)("padre")) + "'")

                    For y = 0 To dsrPadres.Count - 1
                        ' Checks the rows already added for this product id, so several orders of
                        ' the same product give only its first row.
                        Dim dsrValidaEnElsupervisor = dttPadresConMP.Select("IDPRODU01P = " & dsrPadres(y)("IDPRODU01P"))
                        If dsrValidaEnElsupervisor.Any = False Then
                            dttPadresConMP.ImportRow(dsrPadres(y))
                        End If
                    Next
                Next

                ' Rebinding replaces the grid's columns, so the visibility, header and width
                ' settings below must follow every DataSource change.
                dgvProdPadres.DataSource = dttPadresConMP
                dgvProdPadres.Columns("seccion").Visible = True
                dgvProdPadres.Columns("orden_prod").HeaderText = "Orden Producción"
                dgvProdPadres.Columns("orden_prod").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("IDPRODU01P").Visible = False
                dgvProdPadres.Columns("padre").Visible = True
                dgvProdPadres.Columns("codPad").Visible = False
                dgvProdPadres.Columns("cancel_vir").Visible = False
                dgvProdPadres.Columns("cmb_productoP").Visible = True
                dgvProdPadres.Columns("ESTADO").Visible = True
                dgvProdPadres.Columns("molde").HeaderText = "Molde"
                dgvProdPadres.Columns("molde").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("maquina").HeaderText = "Máquina"
                dgvProdPadres.Columns("maquina").Width = 120
                dgvProdPadres.Columns("maquina").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("finicial").HeaderText = "Fecha Inicial"
                dgvProdPadres.Columns("finicial").Width = 135
                dgvProdPadres.Columns("finicial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProdPadres.Columns("finicial").Resizable = DataGridViewTriState.[False]
                dgvProdPadres.Columns("ffinal").HeaderText = "Fecha Final"
                dgvProdPadres.Columns("ffinal").Width = 95
                dgvProdPadres.Columns("ffinal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProdPadres.Columns("ffinal").Resizable = DataGridViewTriState.[False]

                ICLSLlenaControl.TrimDataGridView(dgvProdPadres)
            Else
                'Mensaje: ha ocurrido un error favor de seleccionar un hijo(componente)
                MessageBox.Show("Ha ocurrido un error, favor de volver a seleccionar un componente. ")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Same flow as the production combo's KeyUp, for structures; it blanks the production combo's
    ''' text afterwards.
    ''' </summary>
    Private Sub cmbEstructura_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbEstructura.KeyUp
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
        If e.KeyCode = Keys.Enter Then
            Dim posicion As Integer = cmbEstructura.FindStringExact(cmbEstructura.Text)
            If (posicion) < 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 4)
                ' An empty clone of the structure table shows its headers with no rows when the
                ' typed text matches no item.
                Dim dttDatosFiltrados As DataTable = dttDatosEstructura.Clone
                dgvProdPadres.DataSource = dttDatosFiltrados
                dgvProdPadres.Columns("IDPRODU01E").Visible = False
                dgvProdPadres.Columns("padre").Visible = False
                dgvProdPadres.Columns("codPad").Visible = False
                dgvProdPadres.Columns("cmb_productoE").Visible = False
                ICLSLlenaControl.TrimDataGridView(dgvProdPadres)
            Else
                ObtenerEstructuras()
            End If
        End If
        cmbProduccion.Text = ""
    End Sub
    Private Sub cmbEstructura_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbEstructura.SelectionChangeCommitted
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 4)
        ObtenerEstructuras()
        cmbProduccion.Text = ""
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 5)
    End Sub

    ''' <summary>
    ''' Same parent-sharing lookup as ObtenerComponentes, run on the structure table: it takes the
    ''' selected product's structure rows, gathers all rows whose codPad equals each row's trimmed
    ''' padre, and keeps one row per IDPRODU01E.
    ''' </summary>
    Private Sub ObtenerEstructuras()
        Try
            If cmbEstructura.SelectedIndex > -1 Then

                Dim dttFamiliaPadres As DataTable = dttDatosEstructura.Clone
                ' As above, the selected value must be the numeric structure id for this filter to
                ' parse.
                Dim dsrComponentes() = dttDatosEstructura.Select("IDPRODU01E = " & cmbEstructura.SelectedValue)

                Dim dttPadresConMP As DataTable = dttDatosEstructura.Clone
                For x = 0 To dsrComponentes.Count - 1
                    dttFamiliaPadres.ImportRow(dsrComponentes(x))
                    Dim dsrPadres As DataRow() = dttDatosEstructura.Select("codPad = '" + Trim(dsrComponentes(x)("padre")) + "'")

                    For y = 0 To dsrPadres.Count - 1
                        Dim dsrValidaEnElsupervisor = dttPadresConMP.Select("IDPRODU01E = " & dsrPadres(y)("IDPRODU01E"))
                        If dsrValidaEnElsupervisor.Any = False Then
                            dttPadresConMP.ImportRow(dsrPadres(y))
                        End If
                    Next
                Next

                dgvProdPadres.DataSource = dttPadresConMP
                dgvProdPadres.Columns("IDPRODU01E").Visible = False
                dgvProdPadres.Columns("padre").Visible = False
                dgvProdPadres.Columns("codPad").Visible = False
                dgvProdPadres.Columns("cmb_productoE").Visible = False
                ICLSLlenaControl.TrimDataGridView(dgvProdPadres)
            Else
                'Mensaje: ha ocurrido un error favor de seleccionar una estructura
                MessageBox.Show("Ha ocurrido un error, favor de volver a seleccionar una estructura. ")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' A click on either combo only clears the status message and does not run a search.
    ''' </summary>
    Private Sub cmbEstructura_Click(sender As Object, e As EventArgs) Handles cmbEstructura.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
    End Sub

    Private Sub cmbProduccion_Click(sender As Object, e As EventArgs) Handles cmbProduccion.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
    End Sub
#End Region

End Class
