' Looks up a product by its code and shows its stock per production lot, comparing the lot total
' with the product's overall stock. A code typed into txtCodigoP is resolved on LostFocus by
' DevuelveIdProducto, while F3 or cmdF3P goes through ConProducto and the shared search form; both
' paths end in ConsultarDatos. ConsultarDatos locks the form and hands the product id, lot text
' and checkbox to BackgroundWorker1, whose cargarDatos fills dttExistenciasLote, iTotalLote and
' Existencias off the UI thread. RunWorkerCompleted then binds the grid, shows the totals and
' unlocks the form.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Runtime.InteropServices
Public Class FrmGen03
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim IClsFuncionesTK As New ClsFuncionesTK
    ''' <summary>
    ''' Replaced on the worker thread by cargarDatos, bound to GrdLotesP in RunWorkerCompleted, and
    ''' cleared whenever the code box gets focus.
    ''' </summary>
    Dim dttExistenciasLote As New DataTable
    ''' <summary>
    ''' Set by KeyDown: nonzero after F3, 0 after any other key; LostFocus reads it to decide
    ''' whether to look the code up itself.
    ''' </summary>
    Dim BbanderaF3 As Byte = 0
    Dim Existencias As Double
    ''' <summary>
    ''' Disposes the form when its window handle goes away, unless disposal is already in progress.
    ''' </summary>
    Private Sub FRMGEN03_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub FRMGEN03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ICLSConfiguraControl.InicializaForm(Me, "Consulta de lotes de producción.")
    End Sub
    Private Sub txtCodigoP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoP.KeyPress
        Call ICLSLlenaControl.Letras(e, txtCodigoP, 30)
    End Sub
    Private Sub txtCodigoP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoP.GotFocus
        ' Clears the previous product's lots as soon as the user returns to the code box, so old
        ' rows are not shown against a new code.
        Call ICLSLlenaControl.LimpiaGrid(GrdLotesP, dttExistenciasLote)
    End Sub
    Private Sub txtCodigoP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoP.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' True stored in a Byte becomes 255. Any nonzero value makes LostFocus skip its own
            ' lookup, because the F3 search already filled the fields and ConProducto runs the
            ' query.
            BbanderaF3 = True
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje)
            Call ConProducto()
        Else
            ' Any other key clears the flag, so the next LostFocus resolves the typed code itself.
            BbanderaF3 = 0
        End If
    End Sub
    Private Sub cmdF3P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdF3P.Click
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje)
        Call ConProducto()
    End Sub
    Private Sub txtCodigoP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoP.LostFocus
        Try
            ' The Byte flag is compared with False, which converts to 0, so this branch runs only
            ' when the last key was not F3.
            If BbanderaF3 = False Then
                If Trim(txtCodigoP.Text) <> "" Then
                    If BbanderaF3 = False Then
                        Call DevuelveIdProducto()
                        ' A name of "NULL" or an empty name both count as not found.
                        If txtNombreP.Text = "NULL" Or txtNombreP.Text = "" Then
                            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Registro no encontrado", 1)
                            txtNombreP.Text = ""
                        Else
                            ICLSLlenaControl.Mensaje(Mensajes, Mensaje)
                            Call ConsultarDatos()
                        End If
                    End If
                Else
                    txtNombreP.Text = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ConProducto()
        Try
            ' The search form is configured through shared OdbConnection fields: code, name and id
            ' columns, table, and a condition ending in "and ", so whatever uses it must append a
            ' further condition.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigop01"
                OdbConnection.GCampo2 = "Cnombrep01"
                OdbConnection.GCampo3 = "Cidprodu01"
                OdbConnection.Gtabla = "Mgw10005"
                OdbConnection.GCondicion = "Where CSTATUSP01=1 AND CTIPOPRO01=1 and "
            Else
                OdbConnection.GCampo1 = "CCODIGOPRODUCTO"
                OdbConnection.GCampo2 = "CNOMBREPRODUCTO"
                OdbConnection.GCampo3 = "CIDPRODUCTO"
                OdbConnection.Gtabla = "admProductos"
                OdbConnection.GCondicion = "Where CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1 and "
            End If
            ICLSConfiguraControl.BuscaF3(txtCodigoP, 0, 0, Nothing)
            ' The chosen row comes back through FrmGen002_Busquedas' GCodigo, GDescripcion and
            ' Gidentificador.
            txtCodigoP.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNombreP.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            txtIdProd.Text = Trim(FrmGen002_Busquedas.Gidentificador)
            If txtNombreP.Text <> "NULL" And txtNombreP.Text <> "" Then
                Call ConsultarDatos()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DevuelveIdProducto()
        Dim DtsProv As DataSet
        Dim DtProv As New DataTable
        Dim Drp As DataRow
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Single quotes in the typed code are doubled so that they cannot end the SQL literal.
            DtsProv = ICLSdevuelveDts.DevuelveDTS("Cnombrep01, Cidprodu01", "MGW10005", "WHERE Ccodigop01 ='" & Replace(txtCodigoP.Text, "'", "''") & "' and CSTATUSP01=1 AND CTIPOPRO01=1", 0)
        Else
            ' The columns are aliased to the AdminPAQ names, so the loop below reads the same
            ' column names for both schemas.
            DtsProv = ICLSdevuelveDts.DevuelveDTS("CNOMBREPRODUCTO Cnombrep01, CIDPRODUCTO Cidprodu01", "admProductos", "WHERE CCODIGOPRODUCTO ='" & Replace(txtCodigoP.Text, "'", "''") & "' and CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1", 0)
        End If
        DtProv = DtsProv.Tables(0)
        If DtProv.Rows.Count >= 1 Then
            ' If several rows match, the last row's name and id are the ones left in the boxes.
            For Each Drp In DtProv.Rows
                txtNombreP.Text = Drp.Item("Cnombrep01")
                txtIdProd.Text = Drp.Item("Cidprodu01")
            Next
        Else
            txtNombreP.Text = ""
        End If

    End Sub
    Private Sub ConsultarDatos()
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Espere un momento... Proceso activo", 2)
        ' Locks the form until RunWorkerCompleted unlocks it, so the inputs cannot change while
        ' the worker runs.
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' The control values are copied into an array here because the worker thread must not read
        ' the controls itself.
        BackgroundWorker1.RunWorkerAsync(New Object() {txtIdProd.Text, txtLote.Text, chkLote0.Checked})
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' cargarDatos runs on the worker thread and gets txtIdProd, txtLote and chkLote0 as
        ' the worker's argument, read on the UI thread before the run starts.
        cargarDatos(CType(e.Argument, Object()))
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Runs on the UI thread after cargarDatos and also after it exits early or catches an
        ' error, so the form is always unlocked; the grid then shows whatever table the field
        ' holds.
        Me.GrdLotesP.DataSource = dttExistenciasLote
        Call ICLSLlenaControl.TrimDataGridView(GrdLotesP)
        ' For example, 1234.5 is shown as "1,234.500".
        Me.txtELote.Text = Format(iTotalLote, "###,###,###,###.000")
        Me.txtETotal.Text = Format(Existencias, "###,###,###,###.000")
        ' The comparison is made on the formatted strings, so differences below 0.001 count as
        ' equal and keep the overall total hidden.
        If txtELote.Text <> txtETotal.Text Then
            txtETotal.Visible = True
            lbltotal.Visible = True
        Else
            txtETotal.Visible = False
            lbltotal.Visible = False
        End If
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje)
        ICLSLlenaControl.BloqueaControl(Me, False)
    End Sub
    ''' <summary>
    ''' Sum of CUNIDADES over the lot rows, written by the worker and read in RunWorkerCompleted.
    ''' </summary>
    Dim iTotalLote As Double
    Friend Sub cargarDatos(ByVal args As Object())
        Dim registros As Integer
        Try
            Dim sIdProd As String = CStr(args(0))
            Dim sLoteTxt As String = CStr(args(1))
            Dim bLote0 As Boolean = CBool(args(2))
            If Trim(sIdProd) = "" Then
                ' Message boxes are marshalled to the UI thread with Invoke because this code runs
                ' on the worker thread.
                Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(Me, "Seleccione un producto válido", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)))
                Exit Sub
            End If
            Dim sFiltro As String
            Dim iEstatusLote As Byte
            Dim dtAlmacen As System.Data.DataTable

            Dim cLote As String
            Dim iProducto As Integer
            'aqui recibimos el lote buscado
            cLote = Trim(sLoteTxt)
            ' The id string is converted implicitly; a non-numeric id raises an exception that the
            ' Catch below reports.
            iProducto = sIdProd
            ' VB orders False above True, so a checked chkLote0 gives True > True = False and
            ' iEstatusLote 1, while an unchecked one gives False > True = True and iEstatusLote 0.
            If (bLote0 > True) = False Then iEstatusLote = 1 Else iEstatusLote = 0

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sFiltro = ICLSLlenaControl.ElaboraFiltro(0, "CCODIGOA01", "'", "")
            Else
                sFiltro = ICLSLlenaControl.ElaboraFiltro(0, "CCODIGOALMACEN", "'", "")
            End If
            ' On "0" the filter is built from every warehouse with an id above 0; otherwise the
            ' warehouses matching the returned filter are listed by id.
            If sFiltro = "0" Then
                Dim consulta As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    consulta = ICLSLlenaControl.obtieneCampos("cidalmacen", "MGW10003", "WHERE cidalmacen > 0")
                Else
                    consulta = ICLSLlenaControl.obtieneCampos("cidalmacen", "admAlmacenes", "WHERE cidalmacen > 0")
                End If
                sFiltro = ICLSLlenaControl.ElaboraFiltro(1, "cidalmacen", "", consulta)
            Else
                Dim sCadena, consulta As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' An empty filter selects every warehouse with an id above 0.
                    dtAlmacen = ICLSdevuelveDts.DevuelveDTS("CIDALMACEN", "mgw10003", If(sFiltro = "", "WHERE CIDALMACEN > 0", "WHERE " & sFiltro), 2).Tables(0)
                    sFiltro = "CIDALMACEN in("
                Else
                    dtAlmacen = ICLSdevuelveDts.DevuelveDTS("CIDALMACEN", "admAlmacenes", If(sFiltro = "", "where CIDALMACEN > 0", "where " & sFiltro), 0).Tables(0)
                    sFiltro = "CIDALMACEN in("
                End If
                sCadena = ""
                For ix As Integer = 0 To dtAlmacen.Rows.Count - 1
                    sCadena = sCadena & dtAlmacen(ix)(0) & ","
                Next
                ' Drops the trailing comma: ids 1 and 3 give "1,3" and the filter "CIDALMACEN
                ' in(1,3)". With no warehouse rows the string is empty, Substring throws, and the
                ' Catch shows the message.
                sCadena = sCadena.Substring(0, sCadena.Length - 1)
                sFiltro = sFiltro & sCadena & ")"

            End If
            Me.Existencias = IClsFuncionesTK.ExistenciasAdmin(iProducto, sFiltro)
            dttExistenciasLote = IClsFuncionesTK.ExistenciasLote(iProducto, sFiltro, iEstatusLote, 1, cLote)
            iTotalLote = 0
            registros = 0
            registros = dttExistenciasLote.Rows.Count
            ' True converts to -1 here, so this holds for every row count; with zero rows the loop
            ' adds nothing and the total stays 0.
            If registros >= True Then
                For Each row As DataRow In dttExistenciasLote.Rows
                    iTotalLote = iTotalLote + row("CUNIDADES")
                Next
            Else
                iTotalLote = 0
            End If
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(Me, ex.Message)))
        End Try

    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub txtCodigoP_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoP.TextChanged

    End Sub
End Class
