' Loads production-planning rows on a background worker, fills an order combo, then narrows to one
' product of the chosen order and fills a grid with its components, expanding section-1 rows
' recursively into their children. The user ticks the bautor authorization flags in the grid;
' saving checks a timed password window, then a second worker writes the flags to
' PLANEA_PRODUCCION or PLANEASERIES, according to each row's tabla column, and reloads the grid.
' dtDatosProduccion is loaded once and serves as both data source and schema for every later
' filter, datCargados gates combo validation while loading, and identProducto carries the selected
' product from the save click to the worker. Every query has variants chosen by
' OdbConnection.sTipoSistema: one uses IIF/ALLTRIM with .T./.F. literals, the others use
' CASE/RTRIM with 0/1. Closing the form compares the grid flags with the stored ones and prompts
' on a difference.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports COMERCIAL.Funciones_Globales
Public Class FrmAmp04
    Private ICLSLlenaControl As New CLSLlenaControl
    Private ICLSDevuelveDts As New CLSdevuelveDts
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' All planning rows with seccion up to 6, filled once by CargarTodosDatos. Product filters,
    ''' component expansion and the grid schema are all taken from it, and saves update its bautor
    ''' values in place.
    ''' </summary>
    Private dtDatosProduccion As DataTable
    Private bsDatosFiltrados As New BindingSource
    ''' <summary>
    ''' 0 while the combos or grid are being rebound and 1 once they are ready. cmbÓrdenesProd_Leave
    ''' checks it so that it does not validate text during a reload.
    ''' </summary>
    Private datCargados As Byte = 0
    ''' <summary>
    ''' ident of the product chosen in tstGuardar_Click. GuardarModificaciones reads it on the
    ''' worker thread to find the row to update, so it must be set before BackgroundWorker2 starts.
    ''' </summary>
    Private identProducto As Integer = 0
    Private rutactual As String
    Private rutatemp As String
    ''' <summary>
    ''' Length in minutes of the window after CurrentTime during which saving needs no password.
    ''' </summary>
    Private dmin As Decimal = 30
    ''' <summary>
    ''' True after a password prompt has been issued. While it stays True, later saves keep the text
    ''' already typed in mskAcceso instead of clearing it.
    ''' </summary>
    Private bpass As Boolean = False
    ''' <summary>
    ''' Pending flag changes keyed by row ident. It is cleared whenever the product selection
    ''' changes, so entries from one product never carry over to another.
    ''' </summary>
    Private componentes As New Dictionary(Of Integer, Boolean)
    ''' <summary>
    ''' Copy of the order list trimmed to orden_prod (renamed codigo), Tipodoc and Descripcion.
    ''' BtnOrden_Click passes it to the search dialog.
    ''' </summary>
    Private dtOrdPro As DataTable
    ''' <summary>
    ''' Read by ObtenerComponentes. With 1, the product combo is rebound to the single product named
    ''' by txtOrdProd and txtCodigo. With 5, the order and product inputs are disabled after loading
    ''' and the value is reset to 0.
    ''' </summary>
    Public banderaSalidas As Integer = 0

    Private Sub FRMAMP04_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        rutactual = FrmPrincipal.PRutaEmpresa

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Keeps the path up to the last backslash, without the backslash. For example,
            ' "C:\Emp\Datos" has LastIndexOf 6, so Mid(..., 1, 6) gives "C:\Emp".
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            rutatemp = "CompacWAdmin"
        Else
            rutatemp = OdbConnection.sBaseDatos
        End If

        ' The connection must exist before the worker started below runs its queries.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
        '@ Inicializas el Formulario
        ICLSConfiguraControl.InicializaForm(Me, "Autorización de excedentes")
        '@ Configura msg al terminar de iniciar
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 4)
        '@ modifica el estado del toolstrip principal de la forma
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' CargarTodosDatos runs off the UI thread. The controls stay locked until
        ' RunWorkerCompleted unlocks them.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub tstSalir1_Click(sender As System.Object, e As System.EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CargarTodosDatos()
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Runs on the UI thread after the load. The order combo can only be bound once
        ' dtDatosProduccion exists.
        CargarÓrdenesProd(dtDatosProduccion, cmbÓrdenesProd)
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", Nothing)
        ICLSLlenaControl.BloqueaControl(Me, False)
        datCargados = 0
        cmbÓrdenesProd.Focus()
        ' When both product code and parent were already filled in, the form skips the combos and
        ' builds the component grid directly.
        If txtCodigo.Text <> "" And txtPadre.Text <> "" Then
            ObtenerComponentes()
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
        End If
    End Sub

    ''' <summary>
    ''' Fills dtDatosProduccion with one row per planning line. orden_prod is
    ''' ORDEN+FOLIO+"-&gt;"+Tipodoc, with "_"+seriedoc added when a series is present. cmb_producto
    ''' is "code  |  name | serie", and saldo is totalprod minus salida_Act. tabla is fixed at 1 so
    ''' that saves know these rows belong to PLANEA_PRODUCCION. On failure the message is shown and
    ''' the table stays Nothing.
    ''' </summary>
    Private Sub CargarTodosDatos()
        Try
            Dim ds As New DataSet
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The join to SEGUIMIENTO takes partida from the two characters of folio starting
                ' at position 2.
                ds = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, PP.totalprod as totalprod, PP.producir as producir, PP.bautor, PP.seccion,  PP.serie, IIF(PP.seriedoc='',ALLTRIM(STR(PP.ORDEN))+ALLTRIM(PP.FOLIO)+'->'+PP.Tipodoc,ALLTRIM(STR(PP.ORDEN))+ALLTRIM(PP.FOLIO+'->'+PP.Tipodoc+'_'+PP.seriedoc)) AS orden_prod, PP.ident, PP.FINICIAL, PP.FFINAL, PP.MAQUINA, PP.MOLDE, PP.padre, PP.codigo AS codPad, PP.cancel_vir, ALLTRIM(M5.CCODIGOP01)+'  |  '+ALLTRIM(M5.CNOMBREP01)  + ' | ' + ALLTRIM(STR(PP.serie)) AS cmb_producto, Seg.ESTADO,  1 as tabla, PP.totalprod - PP.salida_Act as saldo,PP.tipodoc", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc and PP.SERIEDOC=Seg.SERIE and VAL(SUBSTR(PP.folio,2,2))=Seg.partida) LEFT JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01", "WHERE PP.cancel_vir != .T.  AND seccion <= 6 ORDER BY cfolio", 0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ds = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO AS codigo, M5.CNOMBREPRODUCTO AS nombre,PP.totalprod as totalprod, PP.producir as producir, PP.bautor, PP.seccion,  PP.serie,CASE WHEN (PP.seriedoc='' or PP.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO))+'->'+ RTRIM(LTRIM(PP.Tipodoc)) ELSE RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)) +'->' + RTRIM(LTRIM(PP.Tipodoc)) +'_' + RTRIM(LTRIM(PP.seriedoc)) END AS orden_prod, PP.ident,PP.FINICIAL, PP.FFINAL, PP.MAQUINA, PP.MOLDE, PP.padre, PP.codigo AS codPad, PP.cancel_vir, RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM(LTRIM(M5.CNOMBREPRODUCTO))  + ' | ' + RTRIM(LTRIM(STR(PP.serie))) AS cmb_producto, Seg.ESTADO,  1 as tabla, PP.totalprod - PP.salida_Act as saldo,PP.tipodoc", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc and PP.SERIEDOC=Seg.SERIE and cast(SUBSTRING(pp.folio,2,2) as int)=Seg.PARTIDA) LEFT JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE PP.cancel_vir!=1  AND seccion<=6 ORDER BY cfolio", 0)
            Else
                ' This variant builds orden_prod without the series suffix and joins SEGUIMIENTO
                ' only on order and document type.
                ds = ICLSDevuelveDts.DevuelveDTS("M5.ProductKey AS codigo, M5.ProductName AS nombre,PP.totalprod as totalprod, PP.producir as producir, PP.bautor, PP.seccion,  PP.serie, RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+PP.Tipodoc) AS orden_prod, PP.ident,PP.FINICIAL, PP.FFINAL, PP.MAQUINA, PP.MOLDE, PP.padre, PP.codigo AS codPad, PP.cancel_vir, RTRIM(LTRIM(M5.ProductKey))+'  |  '+RTRIM(LTRIM(M5.ProductName))  + ' | ' + RTRIM(LTRIM(STR(PP.serie))) AS cmb_producto, Seg.ESTADO,  1 as tabla, PP.totalprod - PP.salida_Act as saldo,PP.tipodoc", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc) LEFT JOIN orgProduct M5 ON M5.ProductID = PP.IDPRODU01", "WHERE PP.cancel_vir!=1 AND seccion<=6 ORDER BY cfolio", 0)
            End If
            dtDatosProduccion = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queries the orders whose tracking estado is 21 or 22, padre is '0' and the row is not
    ''' cancelled. Results are grouped so that each order appears once per product and ident. The
    ''' raw result feeds the combo, and a trimmed copy goes to dtOrdPro.
    ''' </summary>
    Private Sub CargarÓrdenesProd(dtDatosProd As DataTable, ByRef cmbÓrdenesProd As ComboBox)
        Try
            Dim ds As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ds = ICLSDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+PP.Tipodoc),RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+PP.Tipodoc+'_'+PP.seriedoc)) AS orden_prod,folio,ORDEN,pp.Tipodoc,M5.cnombrep01 Descripcion,ident identificador", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc and PP.SERIEDOC=Seg.SERIE and VAL(SUBSTR(PP.folio,2,2))=Seg.partida) LEFT JOIN mgw10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01", "WHERE (seg.estado=21 or seg.estado=22) and padre='0' and PP.bcierrecos=.F. and PP.cancel_vir!=.T. AND seccion<=6 group by folio,ORDEN,pp.Tipodoc,PP.seriedoc,M5.cnombrep01,ident order by folio", 0).Tables(0)
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ds = ICLSDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO))+'->'+ RTRIM(LTRIM(PP.Tipodoc)) ELSE RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO))+'->'+ RTRIM(LTRIM(PP.Tipodoc))+'_'+ RTRIM(LTRIM(PP.seriedoc)) END AS orden_prod,folio,ORDEN,pp.Tipodoc,cnombrep01 Descripcion,ident identificador", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc) LEFT JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE (seg.estado=21 or seg.estado=22) and padre='0' and PP.bcierrecos=0 and PP.cancel_vir!=1 AND seccion<=6 group by folio,ORDEN,pp.Tipodoc,pp.seriedoc,cnombrep01,ident order by folio", 0).Tables(0)
                Else
                    ds = ICLSDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)+'->'+PP.Tipodoc) AS orden_prod,folio,ORDEN,pp.Tipodoc,cnombrep01 Descripcion,ident identificador", "PLANEA_PRODUCCION PP LEFT JOIN SEGUIMIENTO Seg ON (PP.ORDEN = Seg.CFOLIO and PP.tipodoc=Seg.tipodoc) LEFT JOIN orgProduct M5 ON M5.ProductID = PP.IDPRODU01", "WHERE (seg.estado=21 or seg.estado=22) and padre='0'  and PP.cancel_vir!=1 AND seccion<=6 group by folio,ORDEN,pp.Tipodoc,cnombrep01,ident order by folio", 0).Tables(0)
                End If
            End If
            dtOrdPro = ds.Copy()

            ' Removes columns by position. From orden_prod, folio, ORDEN, Tipodoc, Descripcion,
            ' identificador, the first RemoveAt(1) drops folio and the second drops ORDEN.
            ' RemoveAt(3) then drops identificador, which leaves orden_prod, Tipodoc and
            ' Descripcion. Changing the select list shifts these positions.
            dtOrdPro.Columns.RemoveAt(1)
            dtOrdPro.Columns.RemoveAt(1)
            dtOrdPro.Columns.RemoveAt(3)
            dtOrdPro.Columns.Item(0).ColumnName = "codigo"
            dtOrdPro.DefaultView.Sort = "codigo ASC"
            Me.cmbÓrdenesProd.DataSource = ds
            ' Leaves the combo with no selected order right after binding.
            Me.cmbÓrdenesProd.SelectedValue = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Disposes both workers when the window handle goes away. It also disposes the form itself
    ''' unless disposal is already in progress.
    ''' </summary>
    Private Sub FRMAMP04_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub cmbÓrdenesProd_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbÓrdenesProd.SelectionChangeCommitted
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 12)
        ObtenerProductos()
    End Sub
    Private Sub cmbÓrdenesProd_Leave(sender As Object, e As EventArgs) Handles cmbÓrdenesProd.Leave
        ' Validation runs only once the data is loaded. Text that matches no item exactly reloads
        ' the products for the current value; a match selects that item.
        If datCargados = 1 Then
            If cmbÓrdenesProd.Text <> "" Then
                Dim IndexEncontrado As Integer = cmbÓrdenesProd.FindStringExact(cmbÓrdenesProd.Text)
                If IndexEncontrado < 0 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    ObtenerProductos()
                Else
                    cmbÓrdenesProd.SelectedIndex = IndexEncontrado
                End If
            End If
        End If
    End Sub
    Private Sub cmbÓrdenesProd_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbÓrdenesProd.KeyUp
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
        ' On Enter, text that matches no order clears the product text. Products are reloaded in
        ' either case.
        If e.KeyCode = Keys.Enter Then
            Dim IndexEncontrado As Integer = cmbÓrdenesProd.FindStringExact(cmbÓrdenesProd.Text)
            If IndexEncontrado < 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 3)
                cmbProductos.Text = ""
            End If
            ObtenerProductos()
            ponFormato()
        End If
    End Sub

    Private Sub cmbProductos_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbProductos.SelectionChangeCommitted
        ' Clearing before reloading makes flag changes recorded for the previous product go away.
        componentes.Clear()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 18)
        ObtenerComponentes()
        ponFormato()
    End Sub
    ''' <summary>
    ''' Typed text is reported when it matches no item, but the components are still reloaded from
    ''' whatever item the combo holds.
    ''' </summary>
    Private Sub cmbProductos_Leave(sender As Object, e As EventArgs) Handles cmbProductos.Leave
        componentes.Clear()
        If cmbProductos.Text <> "" Then
            Dim IndexEncontrado As Integer = cmbProductos.FindStringExact(cmbProductos.Text)
            If IndexEncontrado < 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 3)
            End If
            ObtenerComponentes()
            ponFormato()
        End If
    End Sub
    Private Sub cmbProductos_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbProductos.KeyUp
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
        componentes.Clear()
        If e.KeyCode = Keys.Enter Then
            Dim IndexEncontrado As Integer = cmbProductos.FindStringExact(cmbProductos.Text)
            If IndexEncontrado < 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 7)
            End If
            ObtenerComponentes()
        End If
    End Sub

    ''' <summary>
    ''' Rounds totalprod and saldo in each grid row to OdbConnection.iDecimalesUnidades places by
    ''' formatting to text and converting back to Double. With 2 places, 1234.567 becomes "1,234.57"
    ''' and then 1234.57 under a culture that uses commas for grouping.
    ''' </summary>
    Private Sub ponFormato()
        For a As Integer = 0 To dgvAutoMP.RowCount - 1
            dgvAutoMP("totalprod", a).Value = CDbl(FormatNumber(dgvAutoMP("totalprod", a).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.True))
            dgvAutoMP("saldo", a).Value = CDbl(FormatNumber(dgvAutoMP("saldo", a).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.UseDefault))
        Next
    End Sub

    ''' <summary>
    ''' Rebinds the product combo to the selected order's rows with seccion up to 2, with no item
    ''' selected. It also binds the grid to an empty clone of dtDatosProduccion so the columns exist
    ''' and can be hidden before any product is chosen. If no order is selected, SelectedValue is
    ''' Nothing and the ToString call throws into the Catch.
    ''' </summary>
    Private Sub ObtenerProductos()
        datCargados = 0
        Try
            Dim dtCopia As DataTable = dtDatosProduccion.Copy()

            For a As Integer = 0 To dtCopia.Rows.Count - 1
                ' Trims cmb_producto in a copy so that FindStringExact on the combo text can
                ' match. The copy keeps dtDatosProduccion itself unchanged.
                If IsDBNull(dtCopia.Rows(a).Item("cmb_producto")) = False Then dtCopia.Rows(a).Item("cmb_producto") = Trim(dtCopia.Rows(a).Item("cmb_producto"))
            Next

            Dim bs As New BindingSource
            bs.DataSource = dtCopia
            ' Single quotes in the order value are not doubled, so the value is placed into the
            ' filter exactly as selected.
            bs.Filter = "orden_prod = '" & Trim(cmbÓrdenesProd.SelectedValue.ToString.Trim) & "' AND seccion <= 2"

            cmbProductos.DataSource = bs
            cmbProductos.SelectedIndex = -1

            Dim dttFiltrado As DataTable = dtDatosProduccion.Clone
            dgvAutoMP.DataSource = dttFiltrado

            ICLSLlenaControl.TrimDataGridView(dgvAutoMP)
            dgvAutoMP.Columns("SECCION").Visible = False
            dgvAutoMP.Columns("orden_prod").Visible = False
            dgvAutoMP.Columns("ident").Visible = False
            dgvAutoMP.Columns("padre").Visible = False
            dgvAutoMP.Columns("codPad").Visible = False
            dgvAutoMP.Columns("CANCEL_VIR").Visible = False
            dgvAutoMP.Columns("cmb_producto").Visible = False
            dgvAutoMP.Columns("ESTADO").Visible = False
            dgvAutoMP.Columns("MOLDE").Visible = False
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the component grid for the selected product. It first asks the moldes table for the
    ''' integrador of the product's MOLDE. When that is "0" (or "NULL"), the grid is built from
    ''' planning data here. Otherwise the work is handed to ObtenerComponentesMPsMZC. The combo's
    ''' ValueMember is switched between MOLDE and codPad to read different columns of the same
    ''' selected row.
    ''' </summary>
    Private Sub ObtenerComponentes()
        datCargados = 0
        Try
            Dim codigoPadre As String
            If banderaSalidas = 1 Then
                Dim dtCopia As DataTable = dtDatosProduccion.Copy()

                For a As Integer = 0 To dtCopia.Rows.Count - 1
                    If IsDBNull(dtCopia.Rows(a).Item("cmb_producto")) = False Then dtCopia.Rows(a).Item("cmb_producto") = Trim(dtCopia.Rows(a).Item("cmb_producto"))
                Next

                Dim bs As New BindingSource
                bs.DataSource = dtCopia
                bs.Filter = "orden_prod = '" & Trim(txtOrdProd.Text.ToString.Trim) & "' AND seccion <= 2 AND cmb_producto = '" & Trim(txtCodigo.Text.ToString.Trim) & "'"

                cmbProductos.DataSource = bs
            End If

            cmbProductos.ValueMember = "MOLDE"
            codigoPadre = ""
            ' DevuelveValor's result is compared with the text "NULL" below, so a missing value
            ' comes back as that string rather than as Nothing.
            codigoPadre = ICLSDevuelveDts.DevuelveValor("integrador", "moldes", "WHERE codigo_m = '" & TextoSql(Trim(cmbProductos.SelectedValue)) & "'", "S")
            If codigoPadre = "NULL" Then
                ' Assigning the Integer 0 to a String stores "0", which the test below expects.
                codigoPadre = 0
            End If

            cmbProductos.ValueMember = "codPad"
            'Si el padre es 0
            If Trim(codigoPadre) = "0" Then
                'Validar si el producto seleccionado no tiene padre
                Dim dtttt As New DataTable
                dtttt = dtDatosProduccion.Clone()
                Dim str As String = cmbProductos.GetItemText(cmbProductos.SelectedItem)

                ' With no combo item selected, the product text and order fall back to the text
                ' boxes that were filled for a preselected product.
                If str = "" Then str = txtCodigo.Text
                Dim strOrdProd As String = cmbÓrdenesProd.SelectedValue
                If strOrdProd = "" Then strOrdProd = txtOrdProd.Text
                ' The series number follows the last pipe of cmb_producto. For "A10  |  Tapa | 2",
                ' the substring after the last "|" is " 2", which trims and parses to 2. A text
                ' without a digit after the last pipe throws into the Catch.
                Dim serie As Integer = Integer.Parse(Trim(str.Substring(str.LastIndexOf("|") + 1)))
                Dim padre As String = Trim(cmbProductos.SelectedValue)
                If padre = "" Then padre = txtPadre.Text
                ' Series 1 builds the grid only from planning rows whose padre is the product's
                ' codPad, expanding section-1 rows through dtDatosProduccion.
                If serie = 1 Then
                    Dim strQuery As String = "orden_prod = '" & strOrdProd & "' AND padre = '" & padre & "' and serie=1"
                    Dim dRows As DataRow() = dtDatosProduccion.Select(strQuery)
                    dtttt = ObtenerDatosTabla(strOrdProd, dRows, dtDatosProduccion)
                Else
                    ' Other series also load PLANEASERIES rows joined to their planning line, with
                    ' tabla fixed at 2. Those rows take producir from PS.totalprod and a blank
                    ' MAQUINA. The series orden_prod has no "->" suffix.
                    Dim dtComponentes As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtComponentes = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01 AS codigo, M5.CNOMBREP01 AS nombre, PS.totalprod as totalprod, PS.totalprod as producir, PS.bautor, PS.seccion,  PP.serie, ALLTRIM(STR(PP.ORDEN))+ALLTRIM(PP.FOLIO) AS orden_prod, PS.ident, PS.FINICIAL, PS.FFINAL, ' ' as MAQUINA, PP.MOLDE, PS.padre, PS.codigo AS codPad, PP.cancel_vir, ALLTRIM(M5.CCODIGOP01)+'  |  '+ALLTRIM(M5.CNOMBREP01)  + ' | ' + ALLTRIM(STR(PP.serie)) AS cmb_producto, Seg.ESTADO,  2 as tabla, PS.totalprod - PS.salida_Act as saldo", "PLANEASERIES PS INNER JOIN  PLANEA_PRODUCCION PP ON PP.ident = PS.identpp LEFT JOIN SEGUIMIENTO Seg ON PP.ORDEN = Seg.CFOLIO LEFT JOIN MGW10005 M5 ON M5.CIDPRODU01 = PS.IDPRODU01", "WHERE PP.cancel_vir != .T. AND PS.seccion <= 6 ORDER BY M5.CCODIGOP01", 0).Tables(0)
                    Else
                        dtComponentes = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO AS codigo, M5.CNOMBREPRODUCTO AS nombre,PS.totalprod as totalprod,PS.totalprod as producir,PS.bautor,PS.seccion,PP.serie,RTRIM(LTRIM(STR(PP.ORDEN)))+RTRIM(LTRIM(PP.FOLIO)) AS orden_prod,PS.ident,PS.FINICIAL,PS.FFINAL,' ' as MAQUINA,PP.MOLDE,PS.padre,PS.codigo AS codPad,PP.cancel_vir,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'  |  '+RTRIM(LTRIM(M5.CNOMBREPRODUCTO))  + ' | ' + RTRIM(LTRIM(STR(PP.serie))) AS cmb_producto,Seg.ESTADO,2 as tabla,PS.totalprod - PS.salida_Act as saldo", "PLANEASERIES PS INNER JOIN  PLANEA_PRODUCCION PP ON PP.ident = PS.identpp LEFT JOIN SEGUIMIENTO Seg ON PP.ORDEN = Seg.CFOLIO LEFT JOIN admProductos M5 ON M5.CIDPRODUCTO = PS.IDPRODU01", "WHERE PP.cancel_vir != 0 AND PS.seccion <= 6 ORDER BY M5.CCODIGOPRODUCTO", 0).Tables(0)
                    End If

                    Dim strQuery2 = "orden_prod = '" & strOrdProd & "' AND padre = '" & Trim(cmbProductos.SelectedValue) & "' and serie=" & serie
                    Dim dRowsFilteredMP As DataRow() = dtDatosProduccion.Select(strQuery2)
                    ' Planning rows come first, with their children looked up in dtComponentes.
                    ' Series rows that match the same filter are then appended with their own
                    ' expansion.
                    dtttt = ObtenerDatosTabla(strOrdProd, dRowsFilteredMP, dtComponentes)

                    Dim sq As String = "orden_prod = '" & strOrdProd & "' AND padre = '" & Trim(cmbProductos.SelectedValue) & "' and serie=" & serie
                    Dim sc As DataRow() = dtComponentes.Select(sq)
                    For Each r As DataRow In ObtenerDatosTabla(strOrdProd, sc, dtComponentes).Rows
                        ' ImportRow copies values by column name into dtttt's schema. dtttt is a
                        ' clone of dtDatosProduccion, so series rows keep only the columns both
                        ' tables share.
                        dtttt.ImportRow(r)
                    Next
                End If

                dgvAutoMP.DataSource = dtttt
                ICLSLlenaControl.TrimDataGridView(dgvAutoMP)
            Else
                ObtenerComponentesMPsMZC()
            End If

            ' Hides the technical columns. This runs after either branch, so the grid must already
            ' have these names, which the clone of dtDatosProduccion guarantees.
            dgvAutoMP.Columns("SECCION").Visible = False
            dgvAutoMP.Columns("orden_prod").Visible = False
            dgvAutoMP.Columns("ident").Visible = False
            dgvAutoMP.Columns("padre").Visible = False
            dgvAutoMP.Columns("codPad").Visible = False
            dgvAutoMP.Columns("CANCEL_VIR").Visible = False
            dgvAutoMP.Columns("cmb_producto").Visible = False
            dgvAutoMP.Columns("ESTADO").Visible = False
            dgvAutoMP.Columns("MOLDE").Visible = False
            datCargados = 1
            If banderaSalidas = 5 Then
                txtOrdProd.Enabled = False
                btnOrden.Enabled = False
                cmbProductos.Enabled = False
                banderaSalidas = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a table in dtDatosProduccion's schema that holds each given row followed by its
    ''' descendants. Rows with seccion 12 or 13 are copied without expansion. Rows with seccion 1
    ''' have their children searched in dttPlanea by their codpad. Other sections are copied alone.
    ''' Parents always come before their children in the result.
    ''' </summary>
    Private Function ObtenerDatosTabla(ordenProd As String, componentesRows As DataRow(), dttPlanea As DataTable) As DataTable


        Dim dtt As New DataTable
        dtt = dtDatosProduccion.Clone()
        For a As Integer = 0 To componentesRows.Count - 1

            ' seccion is compared as an Object under late binding, so a DBNull value here raises
            ' an exception that reaches the caller's Catch.
            If componentesRows(a).Item("seccion") = 12 Or componentesRows(a).Item("seccion") = 13 Then 'Si seccion es 12 o 13
                dtt.ImportRow(componentesRows(a))
            Else
                dtt.ImportRow(componentesRows(a))

                Dim dttNieto As New DataTable
                Dim codigoPadre As String = Trim(componentesRows(a).Item("codpad"))
                Select Case componentesRows(a).Item("seccion")
                    Case 1
                        dttNieto = ObtenerMezclasEHijos(ordenProd, codigoPadre, dttPlanea)
                End Select
                If dttNieto.Rows.Count > 0 Then
                    For Each r As DataRow In dttNieto.Rows
                        dtt.ImportRow(r)
                    Next
                End If
            End If
        Next

        Return dtt
    End Function

    ''' <summary>
    ''' Depth-first collection of every row of the order whose padre equals the given code. Each
    ''' section-1 row found is followed immediately by its own subtree, which is found by recursing
    ''' with its codpad. For example, A (section 1, codpad 7) under parent 5 pulls in the rows with
    ''' padre 7, and their section-1 rows pull in the next level.
    ''' </summary>
    Private Function ObtenerMezclasEHijos(orden_x As String, codigoPadre_x As String, dtTodosDatos As DataTable) As DataTable
        Dim dt As New DataTable
        dt = dtTodosDatos.Clone()
        Dim strQuery As String = "orden_prod = '" & orden_x & "' AND padre = '" & codigoPadre_x & "'"
        Dim drFiltered As DataRow() = dtTodosDatos.Select(strQuery)

        For i As Integer = 0 To drFiltered.Count - 1
            dt.ImportRow(drFiltered(i))
            'Buscar recursivamente, si el elemento es de seccion 1, puede tener padres
            Dim dttNieto As New DataTable
            Dim codigoPadre As String = Trim(drFiltered(i).Item("codpad"))
            Select Case drFiltered(i).Item("seccion")
                Case 1
                    dttNieto = ObtenerMezclasEHijos(orden_x, codigoPadre, dtTodosDatos)
            End Select
            If dttNieto.Rows.Count > 0 Then
                For Each r As DataRow In dttNieto.Rows
                    dt.ImportRow(r)
                Next
            End If

        Next

        Return dt
    End Function
    ''' <summary>
    ''' Validates that an order and a product are chosen, then decides whether a password is needed.
    ''' Within dmin minutes of CurrentTime no password is asked and Autorizationdate is reset to the
    ''' server time. Otherwise AutorizaProceso checks mskAcceso and returns 0 for allowed, 1 for no
    ''' privilege, 2 for a wrong password or 3 for a missing one. Only 0 reaches the save.
    ''' </summary>
    Private Sub tstGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tstGuardar.Click
        Try

            Dim respuesta As Integer

            Dim ordenProd As String
            ordenProd = cmbÓrdenesProd.Text
            If ordenProd = "" Then
                ordenProd = txtCodigo.Text
            End If
            If ordenProd <> "" Then
                tstMenu.Focus()
                datCargados = 0
                Dim s As Integer = cmbProductos.FindStringExact(cmbProductos.Text)
                If txtCodigo.Text <> "" Then
                    ' A preselected product in txtCodigo skips the check that the product combo
                    ' text matches an item.
                    s = 0
                End If

                If s < 0 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de seleccionar un producto", 1)
                    cmbProductos.Focus()
                Else
                    Dim fechaActual As Date = ICLSLlenaControl.CurrentTime
                    Dim limite As Date = ICLSLlenaControl.CurrentTime.AddMinutes(dmin)
                    Dim FechaServer As Date = ICLSLlenaControl.FechaServer

                    ' Example with dmin 30: CurrentTime 10:00 plus 30 minutes is 10:30. A server
                    ' time of 10:45 is later, so the password is required, while 10:20 would pass
                    ' without one. An unset CurrentTime also forces the password.
                    If ICLSLlenaControl.CurrentTime = Nothing Or (ICLSLlenaControl.CurrentTime.AddMinutes(dmin) < ICLSLlenaControl.FechaServer) Then 'si ya pasó el tiempo límite, pedir la clave
                        If bpass = False Then mskAcceso.Text = ""
                        respuesta = ICLSLlenaControl.AutorizaProceso(mskAcceso.Text, 27)
                        bpass = True
                    Else 'Si no ha pasado el tiempo límite, no pedir clave
                        respuesta = 0
                        ICLSLlenaControl.Autorizationdate = ICLSLlenaControl.FechaServer
                        bpass = False
                    End If

                    Select Case respuesta
                        Case 0

                            ' The same selected row is read three times through different
                            ' ValueMembers: MOLDE for the operations check, ident for the worker,
                            ' and finally codPad, which restores what ObtenerComponentes expects.
                            cmbProductos.ValueMember = "MOLDE"
                            Dim molde As String = ""
                            molde = Trim(cmbProductos.SelectedValue)
                            cmbProductos.ValueMember = "ident"
                            identProducto = CInt(cmbProductos.SelectedValue)
                            ' With no combo selection the ident comes from txtIdent, converted
                            ' implicitly from its text.
                            If identProducto = 0 Then identProducto = txtIdent.Text

                            cmbProductos.ValueMember = "codPad"
                            ' The configuration row converted here decides whether a product
                            ' without MOLDE may be saved. When it is True, an empty molde stops
                            ' the save with a message.
                            Dim validar As Boolean = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S"))
                            If validar = True Then
                                If molde <> "" Then
                                    If dgvAutoMP.RowCount > 0 Then
                                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 15)
                                        ICLSLlenaControl.BloqueaControl(Me, True)
                                        BackgroundWorker2.RunWorkerAsync()
                                    Else
                                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No existen elementos para guardadr", 17)
                                    End If
                                Else
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto no cuenta con operaciones para su producción", 4)
                                End If

                            Else
                                If dgvAutoMP.RowCount > 0 Then
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 4)

                                    ICLSLlenaControl.BloqueaControl(Me, True)
                                    BackgroundWorker2.RunWorkerAsync()
                                Else
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No existen elementos para guardadr", 10)
                                End If
                            End If
                        Case 1
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El usuario no tiene privilegios para realizar esta acción", 7)
                            mskAcceso.Focus()
                            mskAcceso.Text = ""
                        Case 2
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Contraseña incorrecta", 2)
                            mskAcceso.Text = ""
                            mskAcceso.Focus()
                        Case 3
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se necesita clave de acceso", 5)
                            mskAcceso.Focus()
                    End Select
                End If
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Seleccione una orden de producción", 10)
                cmbÓrdenesProd.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        GuardarModificaciones()
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' Runs on the UI thread after the save. It accepts the bautor values written into
        ' dtDatosProduccion so they become the new baseline, then rebuilds the grid from them.
        dtDatosProduccion.AcceptChanges()
        ObtenerComponentes()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 6)
        ICLSLlenaControl.BloqueaControl(Me, False)
        datCargados = 1
        cmbÓrdenesProd.Focus()
    End Sub
    ''' <summary>
    ''' Runs on BackgroundWorker2. It first sets the selected product's cached bautor to True when
    ''' at least one grid row is checked and to False otherwise, and writes _bautor to its database
    ''' row. It then writes each grid row's flag, converted by ValorFoxPro, to the table it came
    ''' from.
    ''' </summary>
    Private Sub GuardarModificaciones()
        Try
            Dim contadorAutorizados As Integer = 0
            For Each r As DataGridViewRow In dgvAutoMP.Rows
                ' A blank cell compares as not True and is not counted.
                If r.Cells("bautor").Value = True Then contadorAutorizados += 1
            Next
            Dim _bautor As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then _bautor = ".F." Else _bautor = "0"

            If contadorAutorizados > 0 Then
                ' de(0) assumes that identProducto is present in dtDatosProduccion. An ident with
                ' no match throws into the Catch.
                Dim de As DataRow() = dtDatosProduccion.Select("ident = " & identProducto)
                de(0).Item("bautor") = "True"
                ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION SET bautor =" & _bautor & " WHERE ident = " & identProducto)
            Else
                Dim de As DataRow() = dtDatosProduccion.Select("ident = " & identProducto)
                de(0).Item("bautor") = "False"
                ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION SET bautor = " & _bautor & " WHERE ident = " & identProducto)
            End If

            If dgvAutoMP.RowCount > 0 Then
                Dim serieProd As String = ICLSDevuelveDts.DevuelveValor("serie", "PLANEA_PRODUCCION", " WHERE ident = " & identProducto, "S")
                ' The serie text from DevuelveValor is compared with 1 through implicit
                ' conversion. Series 1 grids hold only planning rows, so each row updates
                ' PLANEA_PRODUCCION and the cache.
                If serieProd = 1 Then
                    For Each r As DataGridViewRow In dgvAutoMP.Rows
                        Dim bautor As Boolean = r.Cells("bautor").Value
                        Dim de As DataRow() = dtDatosProduccion.Select("ident = " & r.Cells("ident").Value.ToString)
                        de(0).Item("bautor") = r.Cells("bautor").Value

                        ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION SET bautor = " & ValorFoxPro(bautor) & " WHERE ident = " & r.Cells("ident").Value)

                    Next
                Else
                    For Each r As DataGridViewRow In dgvAutoMP.Rows
                        Dim bautor As Boolean = r.Cells("bautor").Value
                        ' tabla 1 rows come from PLANEA_PRODUCCION and also exist in
                        ' dtDatosProduccion. tabla 2 rows exist only in PLANEASERIES, so only the
                        ' database is updated for them.
                        If r.Cells("tabla").Value = 1 Then
                            Dim de As DataRow() = dtDatosProduccion.Select("ident = " & r.Cells("ident").Value.ToString)
                            de(0).Item("bautor") = r.Cells("bautor").Value
                            ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION SET bautor = " & ValorFoxPro(bautor) & " WHERE ident = " & r.Cells("ident").Value)
                        Else
                            ICLSManttoTablas.operacion("UPDATE PLANEASERIES SET bautor = " & ValorFoxPro(bautor) & " WHERE ident = " & r.Cells("ident").Value)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A second toggle of the same ident removes the
    ''' entry, so the dictionary holds only net changes. The value stored is the negation of the
    ''' cell value read at this point.
    ''' </summary>
    Private Sub dgvAutoMP_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAutoMP.CellContentClick
        Try
            If e.RowIndex > -1 Then
                ' Only clicks on the bautor cell are recorded. Clicks on other cells of the row
                ' are ignored.
                If dgvAutoMP.Rows(e.RowIndex).Cells("bautor").Selected Then
                    Dim identificador As Object
                    identificador = dgvAutoMP.Rows(e.RowIndex).Cells("ident").Value
                    If componentes.ContainsKey(CInt(identificador)) Then
                        'El registro ya estaba, lo borramos del diccionario de cambios
                        componentes.Remove(CInt(identificador))
                    Else
                        componentes.Add(CInt(identificador), Not dgvAutoMP.Rows(e.RowIndex).Cells("bautor").Value)
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub chkIntegrarMP_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ObtenerComponentes()
    End Sub
    Private Sub mskAcceso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskAcceso.KeyPress
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 8)
    End Sub

    Private Sub cmbProductos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProductos.SelectedIndexChanged

    End Sub

    Private Sub BtnOrden_Click(sender As Object, e As EventArgs) Handles btnOrden.Click
        ' Opens the search over dtOrdPro, filling txtOrdProd. The chosen code is read back from
        ' FrmGen002_Busquedas.GCodigo.
        Call ICLSConfiguraControl.BuscaF3(txtOrdProd, 12, 4, dtOrdPro)
        txtCodigo.Clear()
        ' Clearing the preselected product fields makes the later methods use the combos instead
        ' of these text boxes.
        txtPadre.Clear()
        If FrmGen002_Busquedas.GCodigo <> "" Then
            txtOrdProd.Text = FrmGen002_Busquedas.GCodigo
            cmbÓrdenesProd.Text = FrmGen002_Busquedas.GCodigo
            cmbÓrdenesProd.SelectedValue = FrmGen002_Busquedas.GCodigo
            ObtenerProductos()
        End If
    End Sub

    Private Sub cmbÓrdenesProd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbÓrdenesProd.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' For each grid row, reads the stored bautor by product code (column 0) and order text, and
    ''' compares it with grid column 4. Column 4 is bautor in the query's column order, and hiding
    ''' columns does not change that index. On the first difference the user is asked, and an OK
    ''' answer sets e.Cancel and stops the loop. No database lookup is made when the grid is empty.
    ''' </summary>
    Private Sub FrmAmp04_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            For x As Integer = 0 To dgvAutoMP.Rows.Count - 1
                Dim seleccionado As Boolean

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    seleccionado = ICLSDevuelveDts.DevuelveValor("top 1 bautor", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01 = mgw10005.CIDPRODU01", "where CCODIGOP01 = '" & TextoSql(dgvAutoMP(0, x).Value) & "' and IIF ((SERIEDOC= '' or SERIEDOC = NULL), RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(FOLIO)+'->'+ Tipodoc), RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(FOLIO)+'->'+ Tipodoc+'_'+ seriedoc)) = '" & TextoSql(txtOrdProd.Text) & "' ORDER BY bautor", "S")
                Else
                    seleccionado = ICLSDevuelveDts.DevuelveValor("top 1 bautor", "planea_produccion inner join admProductos on planea_produccion.idprodu01 = admProductos.CIDPRODUCTO", "where CCODIGOPRODUCTO = '" & TextoSql(dgvAutoMP(0, x).Value) & "' and case when (SERIEDOC= '' or SERIEDOC IS NULL) then RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(FOLIO))+'->'+ RTRIM(LTRIM(Tipodoc)) else  RTRIM(LTRIM(STR(ORDEN)))+RTRIM(LTRIM(FOLIO)) + '->'+ RTRIM(LTRIM(Tipodoc)) + '_'+ RTRIM(LTRIM(seriedoc)) end = '" & TextoSql(txtOrdProd.Text) & "'", "S")
                End If

                If seleccionado = False Then
                    If dgvAutoMP(4, x).Value = True Then
                        If MsgBox("Deseas salir del módulo sin guardar cambios", vbOKCancel) = vbOK Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Else
                    If dgvAutoMP(4, x).Value = False Then
                        If MsgBox("Deseas salir del módulo sin guardar cambios", vbOKCancel) = vbOK Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If

            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Escapes single quotes for the query dialect in use. For O'Brien, the IIF/ALLTRIM dialect
    ''' gets O'+CHR(39)+'Brien, which splits the literal around a CHR(39), and the others get
    ''' O''Brien.
    ''' </summary>
    Private Function TextoSql(valor As Object) As String
        Dim texto As String = Convert.ToString(valor)
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Return texto.Replace("'", "'+CHR(39)+'")
        End If
        Return texto.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Commits a checkbox edit as soon as the cell becomes dirty. The bound bautor value then
    ''' changes on the click instead of when the cell loses focus, so the save and close checks read
    ''' the ticked state.
    ''' </summary>
    Private Sub dgvAutoMP_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvAutoMP.CurrentCellDirtyStateChanged
        If dgvAutoMP.IsCurrentCellDirty Then
            dgvAutoMP.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Private Sub cmbProductos_LocationChanged(sender As Object, e As EventArgs) Handles cmbProductos.LocationChanged
    End Sub
End Class
