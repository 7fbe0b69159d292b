' Builds a report of order lines still pending delivery, saved as an Excel workbook and a PDF. On
' load the form creates the connection and starts a BackgroundWorker. The worker loads the status
' types and the pending lines, marks each line late or on time against the server date, fills in
' supplied and reserved quantities and drops lines it treats as fulfilled. On completion it sets
' the default date window and binds the status grid. The client, product and order-concept boxes
' are filled either by F3 searches, which go through the shared GCampo/Gtabla/GCondicion values,
' or by lookups when a box loses focus, and BbanderaF3 stops both from running for the same entry.
' The consult button turns the chosen values into a DataTable.Select filter, copies the matching
' rows into a DtsReportes table through RealizaReporte and lays them out on a new worksheet.
Imports Excel = Microsoft.Office.Interop.Excel

Public Partial Class FrmGen10
    Private ICLSLlenaControl As New CLSLlenaControl
    Private ICLSDevuelveDts As New CLSdevuelveDts
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Replaced by a new BindingSource on every FiltrarDatos call, so it only ever holds the last
    ''' filter and sort applied.
    ''' </summary>
    Dim bsDatosFiltrados As New BindingSource
    Private dttTiposEstatus As DataTable
    ''' <summary>
    ''' Filled on the worker thread by CargarPedPendientes and later read by tstConsulta_Click; rows
    ''' judged fulfilled are already removed when the consult runs.
    ''' </summary>
    Private dttPedPendientes As DataTable
    ''' <summary>
    ''' Same schema as the per-document grouped quantities, with only the groups whose origin
    ''' movement matches a loaded pending line imported.
    ''' </summary>
    Private dttPartidasSurtidas As DataTable
    Private dttPartidadPendienteXS As DataTable
    Private rowsPedPenFiltro As DataRow()
    Private rowsPedSurtirFiltro As DataRow()
    Private dtConsulta As DataTable
    ''' <summary>
    ''' 0 means no F3 search is in progress, 1 is a client search and 4 a product search; the
    ''' LostFocus handlers only query the database while it is 0.
    ''' </summary>
    Private BbanderaF3 As Byte = 0
    ''' <summary>
    ''' Holds the client id found by the last lookup, or "0" when the lookup found nothing.
    ''' </summary>
    Private idClien As String = ""

    Private rutactual As String = ""
    Private rutatemp As String = ""
    Private filtro As String = ""
    Private Bandera As Integer = 0
    ''' <summary>
    ''' Starts as the DateTime default; the worker sets it to the server date, and
    ''' RunWorkerCompleted builds the default date window from it.
    ''' </summary>
    Private d As DateTime = Nothing
    ''' <summary>
    ''' Concept id of the chosen order type, set by ConsultaPedido and appended to the consult
    ''' filter; it keeps its previous value when a search returns no code.
    ''' </summary>
    Private idDocPed As Integer

    Private Sub FRMGEN10_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        ' Releases the worker with the window handle, and calls the base Dispose only when
        ' disposal is not already under way, so the form is not disposed twice from inside its own
        ' Dispose.
        BackgroundWorker1.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub
    '// Evento de la Carga del Formulario //
    Private Sub FRMGEN10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passes the form title shown to the user to the shared form setup.
        ICLSConfiguraControl.InicializaForm(Me, "Pedidos pendientes por entregar")
        ' Placeholder values only; RunWorkerCompleted replaces them with the window built from the
        ' server date.
        Me.dtpFechaIni.Value = Now
        Me.dtpFechaFin.Value = Now
        rutactual = FrmPrincipal.PRutaEmpresa
        ' Comparar si es AdminPAQ para calcular la ruta
        If sTipoSistema = "AdminPAQ" Then
            ' Mid is 1-based, so this skips the first seven characters and takes as many
            ' characters as the zero-based index of the last backslash; Mid cuts the length at the
            ' end of the string when the count runs past it.
            rutatemp = Mid(rutactual, 8, rutactual.LastIndexOf("\"))
        Else
            rutatemp = "CompacWAdmin"
        End If

        'Mandar llamar Connection con la ruta del arrego una ves ya identificado    
        CreaConnection(rutactual, sTipoSistema)
        ' The connection is created first, and then the heavy queries run off the UI thread;
        ' RunWorkerCompleted binds the results back on the UI thread.
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    '// Evento Click del Boton Salir del Menu //
    Private Sub tstSalir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub
    '/////////// Operacion para el Catalogo de Cliente //////////////
    '// Evento KeyDowb en TextBox//
    Private Sub txtCCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCCliente.KeyDown
        ' F3 runs the catalogue search and then tabs away; setting the flag first stops the
        ' LostFocus that follows the TAB from repeating the lookup by code.
        If e.KeyCode = Keys.F3 Then
            BbanderaF3 = 1
            Call ConsultaCliente()
            SendKeys.Send("{TAB}")
        Else
            ' Any other key clears the flag, so leaving the box after typing a code runs the
            ' LostFocus lookup.
            BbanderaF3 = 0
        End If
    End Sub
    '//Consulta del Codigo del Cliente F3 //
    Private Sub ConsultaCliente()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Try
            ' The five shared values choose the columns, table and base condition for the search
            ' form, so they must be set before BuscaF3 is called. Each condition ends in AND, so
            ' it is a prefix for more criteria and not a complete clause.
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "CCODIGOC01"
                GCampo2 = "CRAZONSO01"
                GCampo3 = "CIDCLIEN01"
                Gtabla = "mgw10002"
                GCondicion = "WHERE (CTIPOCLI01 = 1 OR CTIPOCLI01 = 2) AND"

            Else
                GCampo1 = "CCODIGOCLIENTE"
                GCampo2 = "CRAZONSOCIAL"
                GCampo3 = "CIDCLIENTEPROVEEDOR"
                Gtabla = "admClientes"
                GCondicion = "WHERE (CTIPOCLIENTE=1 OR CTIPOCLIENTE=2) AND"
            End If
            ICLSConfiguraControl.BuscaF3(Me.txtCCliente, 0, 0, Nothing)
            ' The code is written before the name because the TextChanged handler on the code box
            ' clears the name; reversing these two lines would leave the name empty.
            txtCCliente.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomCliente.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            idClien = "0"
            ' A blank name means the search returned nothing, and idClien then stays at "0".
            If txtNomCliente.Text <> "" Then idClien = Trim(FrmGen002_Busquedas.Gidentificador)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '// KeyPress pata TextBox //
    Private Sub txtCCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCCliente.KeyPress
        ' Enter is turned into TAB, so leaving the box by Enter also runs the LostFocus lookup.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    '// Evento Lost Focus TextBox //
    Private Sub txtCCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCCliente.LostFocus
        Dim RsClientes As DataSet = Nothing

        Try
            ' Skipped right after an F3 search, which has already filled the code and the name.
            If BbanderaF3 = 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
                If txtCCliente.Text <> "" Then
                    RsClientes = New DataSet
                    ' Picks the column names, the table and the client-type condition for the
                    ' active system. Single quotes in the typed code are doubled before the code
                    ' goes into the SQL literal, so a code such as A'1 is sent as 'A''1'.
                    RsClientes = ICLSDevuelveDts.DevuelveDTS(IIf(sTipoSistema = "AdminPAQ", "DISTINCT CRAZONSO01 AS nombre, CIDCLIEN01 AS id", "DISTINCT CRAZONSOCIAL AS nombre, CIDCLIENTEPROVEEDOR AS id"), IIf(sTipoSistema = "AdminPAQ", "mgw10002", "admClientes"), IIf(sTipoSistema = "AdminPAQ", "WHERE CCODIGOC01 = '", "WHERE CCODIGOCLIENTE='") & Trim(txtCCliente.Text).Replace("'", "''") & "'" & IIf(sTipoSistema = "AdminPAQ", " AND (CTIPOCLI01 = 1 OR CTIPOCLI01 = 2)", " AND (CTIPOCLIENTE = 1 OR CTIPOCLIENTE = 2)"), 0)

                    ' Only the first matching row is used; with no match the id is reset to "0"
                    ' and a not-found message is shown.
                    If RsClientes.Tables(0).Rows.Count > 0 Then
                        idClien = RsClientes.Tables(0).Rows(0).Item("id").ToString
                        txtNomCliente.Text = (Trim(UCase(RsClientes.Tables(0).Rows(0).Item("nombre").ToString)))
                    Else
                        idClien = "0"
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCCliente.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ' Clears the name whenever the code changes, so a name left in the box always belongs to
        ' the current code. tstConsulta relies on this when it decides whether to filter by
        ' client.
        txtNomCliente.Text = ""
    End Sub
    '// Evento Click para F3 de Cliente//
    Private Sub cmdF3Clientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdF3Clientes.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Call ConsultaCliente()
    End Sub
    '/////// Fin de Catalogo de Cliente /////////

    '//// Hilo for Trabajo pesado////
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Both loads must end before RunWorkerCompleted runs, because that handler binds
        ' dttTiposEstatus straight away.
        CargarTiposEstatus()
        CargarPedPendientes()
        ' The server date, not the local clock, is the basis for the default window.
        d = ICLSLlenaControl.FechaServer.Date
    End Sub
    '//// Hilo Trabajo Final ////
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The window starts 15 days before the server date and ends one calendar month after it.
        dtpFechaIni.Text = CDate(DateAdd("d", -15, d))
        dtpFechaFin.Text = CDate(DateAdd("M", 1, d))

        Me.dgvTipEstatus.DataSource = dttTiposEstatus
        ' The ident column stays in the grid but is hidden, because tstConsulta_Click reads it
        ' from each selected row to build the status filter.
        Me.dgvTipEstatus.Columns("ident").Visible = False
        ICLSLlenaControl.TrimDataGridView(Me.dgvTipEstatus)

        ' Orders the status rows by ident, so the order of the checkbox list does not depend on
        ' how the query returned them.
        Me.dgvTipEstatus.Sort(Me.dgvTipEstatus.Columns("ident"), System.ComponentModel.ListSortDirection.Ascending)
        ' Called once the grid is bound, with False as the state for the whole form.
        ICLSLlenaControl.BloqueaControl(Me, False)
    End Sub
    Private Sub CargarTiposEstatus()
        Try
            Dim rsTiposEstatus As DataSet = New DataSet
            ' Every status of type 10 starts with selec = 0, so nothing is ticked;
            ' tstConsulta_Click treats a selec value of 1 as chosen. The same type 10 is used in
            ' the join that gives each pending line its status name.
            rsTiposEstatus = ICLSDevuelveDts.DevuelveDTS("clave, 0 AS selec, ident", "tblconceptostk", "WHERE ctipodoc = 10")
            dttTiposEstatus = rsTiposEstatus.Tables(0)
            ' This BindingSource is local and is not assigned to any grid; the grid is bound to
            ' dttTiposEstatus directly.
            Dim bsTiposEstatus As BindingSource = New BindingSource
            bsTiposEstatus.DataSource = dttTiposEstatus
            bsTiposEstatus.Sort = "clave ASC"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the table in a fresh BindingSource with a filter written in DataView syntax; the sort
    ''' is only applied when a sort string is passed.
    ''' </summary>
    Private Sub FiltrarDatos(ByVal dtDatos As DataTable, ByVal filtro As String, Optional ByVal modOrdenacion As String = "")
        Try
            bsDatosFiltrados = New BindingSource
            bsDatosFiltrados.DataSource = dtDatos
            bsDatosFiltrados.Filter = filtro

            If modOrdenacion <> "" Then bsDatosFiltrados.Sort = modOrdenacion
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarPedPendientes()
        Try
            ' Both branches return the same column names, because the SQL names are aliased to the
            ' AdminPAQ ones, for example CIDMOVIMIENTO AS cidmovim01. This lets the rest of the
            ' form read one set of names.
            If sTipoSistema = "AdminPAQ" Then

                ' One row per movement of a real product (product id not 0), joined to its
                ' document only for concept 2 that is not cancelled. Planning, list, client date
                ' and tracking data come through LEFT JOINs and can be null. RESERVADO, FACTURADO
                ' and PENDIENTE start at 0.000, and retraso starts as '', to be filled in below.
                dttPedPendientes = ICLSDevuelveDts.DevuelveDTS("ALLTRIM(M2.CCODIGOC01) AS CCODIGOC01,M8.CFOLIO,M8.CFECHA, M8.CTEXTOEX01,M8.CRAZONSO01,ALLTRIM(M5.CCODIGOP01) AS CCODIGOP01,M5.CNOMBREP01, M10.CUNIDADES,M10.CUNIDADE03,M10.CFECHAEX01,LISTA.CLIENTEPRO, FC.CFECHAEX01 AS FECHA_CLI, FC.fechaplan, M10.cidmovim01, M8.CUNIDADE01, 0.000 AS RESERVADO, 0.000 AS FACTURADO, 0.000 AS PENDIENTE, PP.FINICIAL AS FINICIALP, PP.FFINAL AS FFINALP,M10.COBSERVA01,M10.CNUMEROM01, Seg.ESTADO AS cvl_estado, ALLTRIM(Ctk.clave) AS estado, Seg.FECHA, Seg.DEPTO, PP.FOLIO, '' AS particonsec, '' AS retraso, M8.CTOTALUN01, M8.CUNIDADE01,M8.ciddocum02,cidconce01", "MGW10005 M5 INNER JOIN MGW10010 M10 ON M5.CIDPRODU01 = M10.CIDPRODU01 AND M5.CIDPRODU01 != 0 LEFT JOIN PLANEA_PRODUCCION PP ON PP.cidmovim01 = M10.cidmovim01 AND PP.SUFIJO = 1 LEFT JOIN MGW10008 M8 ON M8.CIDDOCUM01 = M10.CIDDOCUM01 AND M8.CIDCONCE01 = 2 AND M8.CCANCELADO = 0 INNER JOIN MGW10002 M2 ON M2.CIDCLIEN01 = M8.CIDCLIEN01 LEFT JOIN LISTA LISTA ON M8.CIDCLIEN01 = LISTA.CIDCLIEN01 AND M10.CIDPRODU01 = LISTA.CIDPRODU01 LEFT JOIN FECHA_CLIENTE FC ON M10.CIDMOVIM01 = FC.CIDMOVIM01 LEFT JOIN seguimiento Seg ON M8.CFOLIO = Seg.CFOLIO LEFT JOIN tblconceptostk Ctk ON Ctk.ident = Seg.ESTADO AND Ctk.ctipodoc = 10", "ORDER BY M10.cidmovim01 ASC", 0).Tables(0)

            Else
                ' Unlike the AdminPAQ branch, the tracking join here also matches the line number
                ' (partida), and seg.TIPODOC is selected as well.
                dttPedPendientes = ICLSDevuelveDts.DevuelveDTS("RTRIM(LTRIM(M2.CCODIGOCLIENTE)) AS CCODIGOC01,M8.CFOLIO,M8.CFECHA,M8.CTEXTOEXTRA1 CTEXTOEX01,M8.CRAZONSOCIAL CRAZONSO01,RTRIM(LTRIM(M5.CCODIGOPRODUCTO)) AS CCODIGOP01,M5.CNOMBREPRODUCTO CNOMBREP01,M10.CUNIDADES,M10.CUNIDADESPENDIENTES CUNIDADE03,M10.CFECHAEXTRA CFECHAEX01,LISTA.CLIENTEPRO,FC.CFECHAEX01 AS FECHA_CLI, FC.fechaplan, M10.CIDMOVIMIENTO cidmovim01,M8.CUNIDADESPENDIENTES CUNIDADE01,0.000 AS RESERVADO, 0.000 AS FACTURADO, 0.000 AS PENDIENTE, PP.FINICIAL AS FINICIALP, PP.FFINAL AS FFINALP,M10.COBSERVAMOV COBSERVA01,M10.CNUMEROMOVIMIENTO CNUMEROM01, Seg.ESTADO AS cvl_estado, RTRIM(LTRIM(Ctk.clave)) AS estado,Seg.FECHA,Seg.DEPTO,PP.FOLIO,'' AS particonsec, '' AS retraso, M8.CTOTALUNIDADES CTOTALUN01,M8.CUNIDADESPENDIENTES CUNIDADE01,seg.TIPODOC,M8.CIDDOCUMENTODE,CIDCONCEPTODOCUMENTO", "admproductos M5 INNER JOIN admMovimientos M10 ON M5.CIDPRODUCTO= M10.CIDPRODUCTO AND M5.CIDPRODUCTO != 0 LEFT JOIN PLANEA_PRODUCCION PP ON PP.cidmovim01 = M10.CIDMOVIMIENTO AND PP.SUFIJO = 1 LEFT JOIN admDocumentos M8 ON M8.CIDDOCUMENTO = M10.CIDDOCUMENTO AND M8.CIDCONCEPTODOCUMENTO = 2 AND M8.CCANCELADO = 0 INNER JOIN admClientes M2 ON M2.CIDCLIENTEPROVEEDOR = M8.CIDCLIENTEPROVEEDOR LEFT JOIN LISTA LISTA ON M8.CIDCLIENTEPROVEEDOR = LISTA.CIDCLIEN01 AND M10.CIDPRODUCTO = LISTA.CIDPRODU01 LEFT JOIN FECHA_CLIENTE FC ON M10.CIDMOVIMIENTO = FC.CIDMOVIM01 LEFT JOIN seguimiento Seg ON M8.CFOLIO = Seg.CFOLIO AND M10.CNUMEROMOVIMIENTO = Seg.partida LEFT JOIN tblconceptostk Ctk ON Ctk.ident = Seg.ESTADO AND Ctk.ctipodoc = 10", "ORDER BY M10.CIDMOVIMIENTO ASC", 0).Tables(0)
            End If
            ' With no pending lines, the quantities query and the per-row pass are skipped.
            If dttPedPendientes.Rows.Count > 0 Then

                Dim dtPartidasSurtidasOC As DataTable
                If sTipoSistema = "AdminPAQ" Then
                    ' Adds up the units of all movements per document concept, origin movement and
                    ' document type; UNIDADEST is the amount taken from each origin movement.
                    dtPartidasSurtidasOC = ICLSDevuelveDts.DevuelveDTS("M8.CIDCONCE01, M10.CIDMOVTO02, SUM(M10.CUNIDADES) AS UNIDADEST,M8.ciddocum02", "MGW10008 M8, MGW10010 M10 ", "WHERE M8.CIDDOCUM01 = M10.CIDDOCUM01 GROUP BY M8.CIDCONCE01, M10.CIDMOVTO02,M8.ciddocum02", 0).Tables(0)
                Else
                    dtPartidasSurtidasOC = ICLSDevuelveDts.DevuelveDTS("M8.CIDCONCEPTODOCUMENTO CIDCONCE01,M10.CIDMOVTOORIGEN CIDMOVTO02,SUM(M10.CUNIDADES) AS UNIDADEST,M8.CIDDOCUMENTODE", "admDocumentos M8, admMovimientos M10", "WHERE M8.CIDDOCUMENTO=M10.CIDDOCUMENTO GROUP BY M8.CIDCONCEPTODOCUMENTO,M10.CIDMOVTOORIGEN,M8.CIDDOCUMENTODE", 0).Tables(0)
                End If
                ' Clone copies only the schema, so rows are added one by one through ImportRow
                ' below.
                dttPartidasSurtidas = dtPartidasSurtidasOC.Clone

                ' This local d is the one compared below; it is separate from the field that
                ' DoWork sets.
                Dim d As DateTime = ICLSLlenaControl.FechaServer.Date
                For Each r As DataRow In dttPedPendientes.Rows
                    '//////////// Nuevo CODIGO   validacion del tipo de estatus
                    If r.Item("cvl_estado").ToString = "" Then
                        r.Item("DEPTO") = "EN VENTAS"
                        r.Item("estado") = "Sin liberar"
                        r.Item("FECHA") = r.Item("CFECHA")
                        r.Item("cvl_estado") = "0"
                    End If
                    '/////////////////////////////////////////////////////////////
                    If d > r.Item("cfechaex01") Then
                        r.Item("retraso") = "Retrasada"
                    Else
                        r.Item("retraso") = "A Tiempo"
                    End If
                    'Importando partidas surtidas
                    Dim RowPSurtida As DataRow()
                    ' Collects the grouped quantities whose origin is this movement, and keeps a
                    ' copy of each in dttPartidasSurtidas.
                    RowPSurtida = dtPartidasSurtidasOC.Select("CIDMOVTO02 = " & Trim(CStr(r.Item("cidmovim01"))))
                    Dim coc As Integer
                    For coc = 0 To RowPSurtida.Count - 1
                        dttPartidasSurtidas.ImportRow(RowPSurtida(coc))
                    Next

                    Dim busPorc As Byte = 0
                    For coc = 0 To RowPSurtida.Count - 1
                        If RowPSurtida(coc).Item("CIDMOVTO02") <> r.Item("cidmovim01") Then
                            Continue For
                        End If
                        Dim fgg As String = r.Item("CUNIDADES")
                        Dim sdfg As String = RowPSurtida(coc).Item("UNIDADEST")
                        Dim ff As String = CStr(r.Item("CUNIDADES") * 0.02)
                        Dim fee As String = r.Item("FACTURADO")
                        ' Flags the line when the supplied units come within 2% of the ordered
                        ' units. Example: 500 ordered and 495 supplied gives 5 < 10, so busPorc
                        ' becomes 1.
                        If (r.Item("CUNIDADES") - RowPSurtida(coc).Item("UNIDADEST")) < (r.Item("CUNIDADES") * 0.02) Then
                            busPorc = 1
                        End If

                        ' FACTURADO ends up holding the UNIDADEST of the last matching group.
                        r.Item("FACTURADO") = RowPSurtida(coc).Item("UNIDADEST")
                    Next

                    Dim bTieneF As Byte = 0
                    ' Reserved units come from the first group with concept 1027 for this
                    ' movement, and such a row also makes the line survive the check below.
                    Dim rowsES As DataRow() = dtPartidasSurtidasOC.Select("CIDCONCE01 = 1027 AND CIDMOVTO02 = " & r.Item("cidmovim01"))
                    If rowsES.Any Then
                        bTieneF = 1
                        r.Item("RESERVADO") = rowsES(0).Item("UNIDADEST")
                    End If
                    Dim folio As String = r.Item("cidmovim01")
                    Dim cunidades3 As String = r.Item("CUNIDADE03")
                    Dim cunidades2 As String = r.Item("CUNIDADES")
                    ' A row survives only if it has a concept 1027 row, or if no origin row came
                    ' within 2% of the ordered units while the pending units are still at least 2%
                    ' of them. Example: 500 ordered gives a 10-unit margin, so with no 1027 row, 8
                    ' pending units delete the row even when busPorc is 0.
                    If (busPorc = 1 Or r.Item("CUNIDADE03") < (r.Item("CUNIDADES") * 0.02)) And bTieneF = 0 Then
                        ' Delete only marks the row; AcceptChanges below commits the edits above
                        ' and removes the marked rows, so later Select calls see only the
                        ' surviving lines.
                        r.Delete()
                    End If
                Next
                dttPedPendientes.AcceptChanges()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '///////////// Fin de Carga Inicial //////////////
    '////////// Catalogo de Productos ///////////////
    Private Sub ConsultaProducto()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Try
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "CCODIGOP01"
                GCampo2 = "CNOMBREP01"
                GCampo3 = "CIDPRODU01"
                Gtabla = "mgw10005"
                GCondicion = "WHERE cstatusp01 = 1 AND CTIPOPRO01 = 1 AND"
            Else
                GCampo1 = "CCODIGOPRODUCTO"
                GCampo2 = "CNOMBREPRODUCTO"
                GCampo3 = "CIDPRODUCTO"
                Gtabla = "admProductos"
                GCondicion = "WHERE CSTATUSPRODUCTO = 1 AND CTIPOPRODUCTO = 1 AND"
            End If
            ' Uses the same shared search values as the client search, with the product columns
            ' and a condition for active products of type 1.
            ICLSConfiguraControl.BuscaF3(txtCProducto, 4, 0, Nothing)
            ' As with the client, the code goes in before the name because this box's TextChanged
            ' clears the name.
            txtCProducto.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomProducto.Text = Trim(FrmGen002_Busquedas.GDescripcion)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCProducto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCProducto.KeyDown
        ' Every key in the product box clears the message line.
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        If e.KeyCode = Keys.F3 Then
            ' Marks a product search so that the LostFocus after the TAB does not run a second
            ' lookup.
            BbanderaF3 = 4
            ConsultaProducto()
            SendKeys.Send("{TAB}")
        Else
            BbanderaF3 = 0
        End If
    End Sub

    '// KeyPress para el TextBox txtCProducto //
    Private Sub txtCProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCProducto.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    '// Al salir del Control TextBox txtCProducto //
    Private Sub txtCProducto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCProducto.LostFocus
        Dim RsProducto As DataSet = Nothing
        Try
            ' Runs only when no F3 search is in progress. Only the product name is filled in; no
            ' product id is kept.
            If BbanderaF3 = 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
                If txtCProducto.Text <> "" Then
                    RsProducto = New DataSet

                    '//// Productos
                    If sTipoSistema = "AdminPAQ" Then
                        RsProducto = ICLSDevuelveDts.DevuelveDTS("DISTINCT CNOMBREP01 AS nombre, CIDPRODU01 AS id", "mgw10005", "WHERE cstatusp01 = 1 AND CTIPOPRO01 = 1 AND CCODIGOP01 = '" & Trim(txtCProducto.Text).Replace("'", "''") & "'", 0)
                    Else
                        RsProducto = ICLSDevuelveDts.DevuelveDTS("DISTINCT CNOMBREPRODUCTO AS nombre, CIDPRODUCTO AS id", "admProductos", "WHERE CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1 AND CCODIGOPRODUCTO='" & Trim(txtCProducto.Text).Replace("'", "''") & "'", 0)
                    End If
                    If RsProducto.Tables(0).Rows.Count > 0 Then
                        txtNomProducto.Text = (Trim(UCase(RsProducto.Tables(0).Rows(0).Item("nombre").ToString)))
                    Else
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCProducto.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ' Keeps the name tied to the current code, which tstConsulta_Click checks before adding
        ' the product condition.
        txtNomProducto.Text = ""
    End Sub
    '// Evento Click para F3 de Producto//
    Private Sub cmdF3Productos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdF3Productos.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Call ConsultaProducto()
    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

    End Sub

    Private Sub dgvTipEstatus_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTipEstatus.SelectionChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    Private Sub tstConsulta_Click(sender As Object, e As EventArgs) Handles tstConsulta.Click
        ' Stays True until the first ticked status is found. It decides where OR goes inside the
        ' status group, and it later blocks the report when no status is ticked.
        Dim kkl As Boolean = True
        Try
            ' An order concept must be chosen first, because idDocPed is always added to the
            ' filter.
            If txtCodPed.Text = "" Then
                MsgBox("Debes de elegir el pedido", vbOKOnly)
                Return
            End If
            If dtpFechaIni.Value > dtpFechaFin.Value Then
                MsgBox("La fecha inicial debe ser menor a la fecha final", vbOKOnly + vbExclamation)
                Return
            End If
            ' Moving the focus to the menu makes any box being edited lose focus first, so its
            ' LostFocus lookup runs before the filter is built.
            tstMenu.Focus()
            ' The filter is DataTable.Select syntax, with the picker text used as quoted date
            ' values in the comparison.
            filtro = "CFECHAEX01 >= '" & dtpFechaIni.Text & "' AND CFECHAEX01 <= '" & dtpFechaFin.Text & "'"
            ' The client condition is added only when a name is present, meaning a lookup
            ' succeeded since the code was last edited. The product condition below works the same
            ' way.
            If txtNomCliente.Text <> "" Or txtNomCliente.Text = "(Ninguno)" Then
                filtro += " AND CCODIGOC01 = '" & Trim(txtCCliente.Text).Replace("'", "''") & "'"
            End If
            If txtNomProducto.Text <> "" Or txtNomProducto.Text = "(Ninguno)" Then
                filtro += " AND CCODIGOP01 = '" & Trim(txtCProducto.Text).Replace("'", "''") & "'"
            End If
            filtro += " AND ("

            ' Each ticked status adds one comparison on cvl_estado. Example: idents 3 and 5 ticked
            ' give " AND (cvl_estado = 3 OR cvl_estado = 5 )".
            For kk = 0 To dgvTipEstatus.RowCount - 1
                If dgvTipEstatus.Rows(kk).Cells("selec").Value = 1 Then
                    If kkl = True Then
                        filtro = filtro
                        kkl = False
                    Else
                        filtro += " OR "
                    End If
                    filtro = filtro & "cvl_estado = " & dgvTipEstatus.Rows(kk).Cells("ident").Value
                End If
            Next
            filtro += " )"

            If rdoPPConflicto.Checked = True Then
                ' The conflict option keeps only lines whose extra date is on or before the
                ' planned date.
                filtro += " AND cfechaex01 <= fechaplan"
            End If
            ' The column name follows the query branch: cidconce01 on AdminPAQ and
            ' CIDCONCEPTODOCUMENTO on SQL.
            filtro = filtro & " and " & IIf(sTipoSistema = "AdminPAQ", "cidconce01=", "CIDCONCEPTODOCUMENTO=") & idDocPed
            If kkl = False Then
                rowsPedPenFiltro = dttPedPendientes.Select(filtro)
                ' An empty result stops here with a message, before any Excel instance is created.
                If rowsPedPenFiltro.Count = 0 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se encontraron pedidos con los filtros solicitados", 3)
                    Return
                End If
                Dim DTTemporal As New DtsReportes
                Dim numFormato As String = Nothing

                Dim cvlDecUni As Integer = OdbConnection.iDecimalesUnidades

                ' The format shows one more decimal place than the configured unit decimals: a
                ' setting of 2 gives "#,##0.000". Values outside 0 to 4 leave it Nothing.
                Select Case (cvlDecUni)
                    Case 0 : numFormato = "#,##0.0"
                    Case 1 : numFormato = "#,##0.00"
                    Case 2 : numFormato = "#,##0.000"
                    Case 3 : numFormato = "#,##0.0000"
                    Case 4 : numFormato = "#,##0.00000"
                End Select
                ' Copies each filtered row into the report table; Tables(0) is then read back as
                ' that table.
                RealizaReporte(DTTemporal, rowsPedPenFiltro, 12)
                Dim Tablareporte As DataTable = DTTemporal.Tables(0)

                ' A new Excel instance, with a new workbook and a new sheet, is created on every
                ' run.
                Dim Ob_Excel As New Excel.Application '/// Se crea una instanciá para Excels
                Dim libroTrabajo As Excel.Workbook '/// Libro de Trabajo
                Dim hojaTrabajo As Excel.Worksheet '/// Hoja de trabajo
                libroTrabajo = Ob_Excel.Workbooks.Add
                hojaTrabajo = New Excel.Worksheet
                hojaTrabajo = libroTrabajo.Worksheets.Add()
                hojaTrabajo.Name = "Pendientes"
                hojaTrabajo.Activate()
                '//// Tamaño - ANCHO
                hojaTrabajo.Columns("A:G").ColumnWidth = 23
                '/// Cuadricula del libro de trabajo
                Ob_Excel.ActiveWindow.DisplayGridlines = 0
                'Agregando encabezados
                hojaTrabajo.Cells(1, 1) = FrmPrincipal.PNomEmpresa
                With hojaTrabajo.Range("A2:C2")
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 10
                    .Font.Bold = True
                End With
                hojaTrabajo.Cells(3, 1) = "REPORTE DE PEDIDOS PENDIENTES"
                With hojaTrabajo.Range("A4:C4")
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 11
                    .Font.Bold = True
                End With

                hojaTrabajo.Cells(6, 1) = "Fecha inicial"
                hojaTrabajo.Cells(6, 2) = dtpFechaIni.Text
                hojaTrabajo.Cells(7, 1) = "Fecha final"
                hojaTrabajo.Cells(7, 2) = dtpFechaFin.Text
                hojaTrabajo.Cells(8, 1) = "Fecha impresión"
                hojaTrabajo.Cells(8, 2) = Now()

                Dim cWRango As Excel.Range = hojaTrabajo.Range("A5:F5")
                cWRango.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                hojaTrabajo.Cells(9, 1) = "Cliente"
                ' The client in the heading comes from the first report row, even when no client
                ' filter was applied and several clients are in the result.
                hojaTrabajo.Cells(9, 2) = Tablareporte.Rows(0)(0)
                hojaTrabajo.Cells(10, 1) = "Razón social"
                hojaTrabajo.Cells(10, 2) = Tablareporte.Rows(0)(1)
                With hojaTrabajo.Range("A7:F8")
                    .Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                ' Records are written from column G. Each one takes a 9-row block, because Row_I
                ' grows by 1 six times and then by 3, so record k starts at row 6 + 9k; the second
                ' record starts at row 15.
                Dim Row_I As Integer = 6
                Dim Col_I As Integer = 7
                For i As Integer = 0 To Tablareporte.Rows.Count - 1

                    hojaTrabajo.Cells(Row_I, Col_I) = "Folio"
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(2)

                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Tipo documento"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(20)

                    Dim Rango As Excel.Range = hojaTrabajo.Range(hojaTrabajo.Cells(Row_I, Col_I), hojaTrabajo.Cells(Row_I, Col_I + 5))
                    Rango.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = "Fecha del pedido"
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(3)
                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Estado actual"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(4)
                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = "Fecha del cliente"
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(8)
                    hojaTrabajo.Cells(Row_I + 1, Col_I) = "Cod. Cliente"
                    hojaTrabajo.Cells(Row_I + 1, Col_I + 1) = Tablareporte.Rows(i)(0)
                    With hojaTrabajo.Range(hojaTrabajo.Cells(Row_I + 1, Col_I + 1), hojaTrabajo.Cells(Row_I + 4, Col_I + 1))
                        ' Colours the value cells of the four rows from Cod. Cliente downwards.
                        .Font.Color = RGB(107, 138, 150)
                    End With

                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Fecha entrega"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(9)
                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = "Código"
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = "producto"
                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Surtida"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(13)
                    With hojaTrabajo.Range(hojaTrabajo.Cells(Row_I, Col_I + 4), hojaTrabajo.Cells(Row_I, Col_I + 5))
                        .HorizontalAlignment = Excel.Constants.xlRight
                        .VerticalAlignment = Excel.Constants.xlCenter
                        .NumberFormat = numFormato
                    End With
                    hojaTrabajo.Cells(Row_I, Col_I + 4) = "Unidades"
                    hojaTrabajo.Cells(Row_I, Col_I + 5) = Tablareporte.Rows(i)(12)

                    ' Formats the same two cells again, which replaces the centre vertical
                    ' alignment set above with top alignment.
                    With hojaTrabajo.Range(hojaTrabajo.Cells(Row_I, Col_I + 4), hojaTrabajo.Cells(Row_I, Col_I + 5))
                        .HorizontalAlignment = Excel.Constants.xlRight
                        .VerticalAlignment = Excel.Constants.xlTop
                        .NumberFormat = numFormato
                    End With

                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = Tablareporte.Rows(i)(6)
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(7)
                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Reservado"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(14)
                    With hojaTrabajo.Range(hojaTrabajo.Cells(Row_I, Col_I + 4), hojaTrabajo.Cells(Row_I, Col_I + 5))
                        .HorizontalAlignment = Excel.Constants.xlRight
                        .VerticalAlignment = Excel.Constants.xlBottom
                        .NumberFormat = numFormato
                    End With
                    hojaTrabajo.Cells(Row_I, Col_I + 4) = "Pendientes"
                    hojaTrabajo.Cells(Row_I, Col_I + 5) = Tablareporte.Rows(i)(15)
                    With hojaTrabajo.Range(hojaTrabajo.Cells(Row_I, Col_I + 4), hojaTrabajo.Cells(Row_I, Col_I + 5))
                        .HorizontalAlignment = Excel.Constants.xlRight
                        .VerticalAlignment = Excel.Constants.xlBottom
                        .NumberFormat = numFormato
                    End With

                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = "Observ."
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(16)

                    Row_I += 1
                    hojaTrabajo.Cells(Row_I, Col_I) = "Num. Mov."
                    hojaTrabajo.Cells(Row_I, Col_I + 1) = Tablareporte.Rows(i)(17)

                    hojaTrabajo.Cells(Row_I, Col_I + 2) = "Orden cliente:"
                    hojaTrabajo.Cells(Row_I, Col_I + 3) = Tablareporte.Rows(i)(5)

                    Row_I += 3
                Next

                hojaTrabajo.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
                ' Zoom must be turned off for FitToPagesWide and FitToPagesTall to take effect:
                ' the sheet fits one page wide and up to 65 pages tall.
                hojaTrabajo.PageSetup.Zoom = False
                hojaTrabajo.PageSetup.FitToPagesWide = 1
                hojaTrabajo.PageSetup.FitToPagesTall = 65
                ' The name holds only day, month and year, so each run on the same day uses the
                ' same file name. With alerts off, SaveAs replaces the earlier file without
                ' asking.
                Dim nombre As String = "PedidosPendientes" & DateTime.Now.Day & "-" & DateTime.Now.Month & "-" & DateTime.Now.Year
                '/// lo Guarda con un nombre #, si quieres que se guárde en un lugar diferente cambia la Ruta ('C:\') 
                Ob_Excel.DisplayAlerts = False
                ' The folder is fixed. If it does not exist, SaveAs throws and the Catch at the
                ' end shows the message.
                libroTrabajo.SaveAs("C:\ReportesProduccion\" & nombre & ".xlsx")
                libroTrabajo.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & nombre & ".pdf", Excel.XlFixedFormatQuality.xlQualityStandard, IncludeDocProperties:=True, IgnorePrintAreas:=False, OpenAfterPublish:=False)
                Ob_Excel.DisplayAlerts = True
                ' The instance is shown only after both files are written, so the user sees the
                ' finished workbook.
                Ob_Excel.Application.Visible = True '// lo hace Visible. 
                ' Se limpian los objetos Excel de la memoria 
                hojaTrabajo = Nothing
                libroTrabajo = Nothing
                Ob_Excel = Nothing
            Else
                ' Reached when no status row was ticked.
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Debe seleccionar por lo menos un estado a incluir.", 3)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ConsultaPedido()
    End Sub
    Private Sub ConsultaPedido()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        Try
            If sTipoSistema = "AdminPAQ" Then
                ' Searches the concept catalogue for document type 2; the returned identifier
                ' becomes idDocPed.
                GCampo1 = "ccodigoc01"
                GCampo2 = "cnombrec01"
                GCampo3 = "cidconce01"
                Gtabla = "mgw10006"
                GCondicion = "WHERE ciddocum01=2 AND"
            Else
                GCampo1 = "CCODIGOCONCEPTO"
                GCampo2 = "CNOMBRECONCEPTO"
                GCampo3 = "CIDCONCEPTODOCUMENTO"
                Gtabla = "admConceptos"
                GCondicion = "where CIDDOCUMENTODE=2 AND"
            End If
            ICLSConfiguraControl.BuscaF3(txtCodPed, 3, 0, Nothing)
            ' The fields are updated only when the search returns a code, so cancelling keeps the
            ' previous order concept.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodPed.Text = Trim(FrmGen002_Busquedas.GCodigo)
                txtNomPed.Text = Trim(FrmGen002_Busquedas.GDescripcion)
                idDocPed = FrmGen002_Busquedas.Gidentificador
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCodPed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodPed.TextChanged

    End Sub
    '_____ Proceso para llenar el objeto (DatSet) para el Reporte
    Private Sub RealizaReporte(ByRef temporal As DtsReportes, rowfiltro As DataRow(), Optional b As Int32 = Nothing)

        For cont = 0 To rowfiltro.Count - 1
            Dim ReportesRow As DtsReportes.dttReportesRow = temporal.dttReportes.NewdttReportesRow
            ReportesRow.Col1 = Convert.ToString(rowfiltro(cont)("ccodigoc01").ToString)
            ReportesRow.Col2 = Convert.ToString(rowfiltro(cont)("crazonso01").ToString)
            ReportesRow.Col3 = Convert.ToString(rowfiltro(cont)("cfolio").ToString)
            ReportesRow.Col4 = Convert.ToDateTime(rowfiltro(cont)("cfecha").ToString).Date
            ReportesRow.Col5 = Convert.ToString(rowfiltro(cont)("estado").ToString)
            ReportesRow.Col6 = Convert.ToString(rowfiltro(cont)("ctextoex01").ToString)
            ReportesRow.Col7 = Convert.ToString(rowfiltro(cont)("ccodigop01").ToString)
            ReportesRow.Col8 = Convert.ToString(rowfiltro(cont)("cnombrep01").ToString)
            If (Trim(rowfiltro(cont)("fecha_cli").ToString)) = "" Then
                ReportesRow.Col9 = ""
            Else
                ' A date that prints as midnight only is treated as no client date.
                If rowfiltro(cont)("fecha_cli").ToString = "12:00:00 a.m." Then
                    ReportesRow.Col9 = ""
                Else
                    ReportesRow.Col9 = rowfiltro(cont)("fecha_cli")
                End If
            End If

            If (Trim(rowfiltro(cont)("cfechaex01").ToString)) = "" Then
                ReportesRow.Col10 = ""
            Else
                ReportesRow.Col10 = rowfiltro(cont)("cfechaex01")
            End If

            If (Trim(rowfiltro(cont)("ffinalp").ToString)) = "" Then
                ReportesRow.Col11 = ""
                ReportesRow.Col20 = ""
            Else
                If rowfiltro(cont)("ffinalp") = "12:00:00 a.m." Then
                    ReportesRow.Col11 = ""
                    ReportesRow.Col20 = ""
                Else
                    ReportesRow.Col11 = rowfiltro(cont)("ffinalp")
                    ' Example: delivery date on day 10 and planned end on day 12 gives the
                    ' warning; a planned end on day 9 leaves Col20 empty.
                    If CDate(rowfiltro(cont)("cfechaex01").ToString) <= CDate(rowfiltro(cont)("ffinalp").ToString) Then
                        ReportesRow.Col20 = "¡ATENCIÓN! La fecha de entrega es menor o igual a la de planeación."
                    Else
                        ReportesRow.Col20 = ""
                    End If
                End If
            End If

            ReportesRow.Col12 = Convert.ToString(rowfiltro(cont)("clientepro").ToString)
            ' Each quantity gets its own decimal count; under a culture that uses comma grouping,
            ' units of 1234.5 become "1,234.50".
            ReportesRow.Col13 = Convert.ToString(FormatNumber(rowfiltro(cont)("cunidades"), 2))
            ReportesRow.Col14 = Convert.ToString(FormatNumber(rowfiltro(cont)("facturado"), 1))
            ReportesRow.Col15 = Convert.ToString(FormatNumber(rowfiltro(cont)("reservado"), 3))
            ReportesRow.Col16 = Convert.ToString(FormatNumber(rowfiltro(cont)("cunidade03"), 2))
            ReportesRow.Col17 = Convert.ToString(rowfiltro(cont)("cobserva01").ToString)
            ' AdminPAQ numbers the lines 100, 200…: CNUMEROM01 300 becomes 3; on the SQL path it is the line itself.
            ReportesRow.Col18 = Convert.ToString(CInt(rowfiltro(cont)("CNUMEROM01").ToString) / If(sTipoSistema = "AdminPAQ", 100, 1))
            ReportesRow.Col19 = Convert.ToString(rowfiltro(cont)("retraso").ToString)
            ReportesRow.Col21 = Convert.ToString(rowfiltro(cont)("tipodoc").ToString)

            temporal.dttReportes.AdddttReportesRow(ReportesRow)
        Next


    End Sub

    Private Sub txtCodPed_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodPed.KeyUp

        ' F3 opens the concept search, the same one Button1 uses; when the key test fails, the
        ' handler returns without changing anything.
        If e.KeyCode = Keys.F3 Or (e.KeyValue < 48 = False And e.KeyValue > 31 = False) Then
            Call ConsultaPedido()
        Else
            Return
        End If
    End Sub
End Class
