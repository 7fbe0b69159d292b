' Shows the shipments that can be turned into invoices or delivery notes, depending on
' OdbConnection.tipoMovimiento. The Load handler sets captions and opc, binds the currency,
' concept and agent combos, reads the decimal-place settings, blocks the form and starts
' BackgroundWorker1. DoWork runs llenarTablas off the UI thread to load dtDocumento and
' dtFacturas. RunWorkerCompleted then either reports the error and unblocks, or calls
' llenarGridFactura. That method requeries dtFacturas over the Sql connection, fills dgvFacturasP
' from that result, unblocks the form and explains an empty list.
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub FrmVts07_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Turns off the check that throws when a control is touched from a thread other than the
        ' one that created it.
        Control.CheckForIllegalCrossThreadCalls = False
        Try



            If OdbConnection.sTipoSistema = "AdminPAQ" Then

            End If
            tipoFactura = "embarques"
            If OdbConnection.tipoMovimiento = "Facturas" Then
                Me.IClsConfiguraControl.InicializaForm(Me, "Elaboración de Facturas")
                tsbFactura.Text = "Facturar"
                tsbVer.Text = "Ver Facturas"
                LblTitulo.Text = "Embarques Para Facturar"
                Me.opc = 4
            Else
                Me.IClsConfiguraControl.InicializaForm(Me, "Elaboración de Remisiones")
                tsbFactura.Text = "Remisión"
                tsbVer.Text = "Ver Remisiones"
                LblTitulo.Text = "Embarques para Remisionar"
                Me.opc = 6
            End If

            'EVENTO SOLO CARGAR CATALOGOS DE VENTAS
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                cmbMonedas.DataSource = Me.IClsDevuelveDts.DevuelveDTS("Cidmoneda,Cnombrem01", "Mgw10034", "", enumTipoConexion.AdminPaq).Tables(0)
                cmbTipo.DataSource = Me.IClsDevuelveDts.DevuelveDTS("Cnombrec01,M6.Cidconce01", "Mgw10007 as M7 INNER JOIN Mgw10006 as  M6 ON M7.Ciddocum01 = M6.Ciddocum01", "WHERE M7.Ciddocum01=" & Me.opc, enumTipoConexion.AdminPaq).Tables(0)
                cmbAgente.DataSource = Me.IClsDevuelveDts.DevuelveDTS("Cnombrea01,Ccodigoa01", "mgw10001", "", enumTipoConexion.AdminPaq).Tables(0)
            Else
                ' The aliases rename the newer schema's columns to the AdminPAQ names, so both
                ' branches give the combos the same column names.
                cmbMonedas.DataSource = Me.IClsDevuelveDts.DevuelveDTS("Cidmoneda,CNOMBREMONEDA as Cnombrem01", "admMonedas", "", enumTipoConexion.VelrilorWin).Tables(0)
                cmbTipo.DataSource = Me.IClsDevuelveDts.DevuelveDTS("CNOMBRECONCEPTO as Cnombrec01,M6.CIDCONCEPTODOCUMENTO Cidconce01", "admDocumentosModelo as M7 INNER JOIN admConceptos as  M6 ON M7.CIDDOCUMENTODE  = M6.CIDDOCUMENTODE", "WHERE M7.CIDDOCUMENTODE=" & Me.opc, enumTipoConexion.VelrilorWin).Tables(0)
                cmbAgente.DataSource = Me.IClsDevuelveDts.DevuelveDTS("CNOMBREAGENTE Cnombrea01,CCODIGOAGENTE Ccodigoa01", "admAgentes", "", enumTipoConexion.VelrilorWin).Tables(0)
            End If

            'obtenemos el valor de la moneda con la que se esta trabajando, para obtener el tipo de cambio (solo si es nacional)
            Me.idMoneda = Me.cmbMonedas.SelectedValue
            Me.Panel3.Visible = False
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Each setting comes back as a string and is trimmed before it is stored. The
                ' AdminPAQ branch reads mgw10000 and the other branch reads admParametros.
                Me.decCantidad = Me.IClsDevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim()
                Me.decPrecio = Me.IClsDevuelveDts.DevuelveValor("Cdecimal02", "mgw10000", "", "S").Trim()
                Me.decTipoCa = Me.IClsDevuelveDts.DevuelveValor("Cdecimal04", "mgw10000", "", "S").Trim()
            Else
                Me.decCantidad = Me.IClsDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim()
                Me.decPrecio = Me.IClsDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S").Trim()
                Me.decTipoCa = Me.IClsDevuelveDts.DevuelveValor("CDECIMALESTIPOSCAMBIO", "admParametros", "", "S").Trim()

            End If
            Me.BackColor = System.Drawing.SystemColors.Control

            ' The form stays blocked until RunWorkerCompleted unblocks it, through llenarGridFactura
            ' or, when the load failed, after showing the error.
            Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "Espere un momento... proceso activo", TRUE_COLOR_INFO)
            Me.IClsLlenaControl.BloqueaControl(Me, True)
            ' Exceptions thrown inside DoWork do not reach the Catch below. They arrive in
            ' RunWorkerCompleted as e.Error.
            Me.BackgroundWorker1.RunWorkerAsync()


        Catch ex As Exception
            ' Covers failures from the catalog queries and setup above, all of which run before
            ' the worker starts.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it only fills DataTables and touches no controls. Concept 2
    ''' selects the source documents joined to their movements and Seguimiento state.
    ''' </summary>
    Private Sub llenarTablas()
        Dim campos, tablas, sWhere As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            campos = "M8.Crazonso01,M8.Crfc,M8.Cidmoneda,M8.Cfolio,M10.Ciddocum01,M10.Cidprodu01,M10.Cidalmacen,M10.CidUnidad,M10.Cprecio,M10.Cidmovim01,M8.Cunidade01,M8.Cfecha,S.Estado "
            tablas = "Mgw10008 as M8 INNER JOIN Mgw10010 as M10 ON M8.Ciddocum01=M10.Ciddocum01 INNER JOIN Seguimiento as S ON M8.cfolio=S.cfolio"
            sWhere = "WHERE Cidconce01=2"
            Me.dtDocumento = IClsDevuelveDts.DevuelveDTS(campos, tablas, sWhere, enumTipoConexion.AdminPaq).Tables(1)
            ' Lists each pending order once: shipments with estatus 1 and movfinal 0 whose order
            ' folio matches a document. The constant 0 column is estatus.
            Me.dtFacturas = IClsDevuelveDts.DevuelveDTS("distinct(pedido)as pedido,U.Nombre,E.elaboro, 0 as estatus", "doc_embarque as E INNER JOIN Cat_Unidades as U ON E.unidad =U.unidad INNER JOIN Mov_embarque as Mov ON E.folio=mov.folio INNER JOIN Mgw10008 as M8 ON Mov.Pedido=M8.Cfolio ", " WHERE estatus=1 and mov.movfinal=0 AND M8.Ciddocum02=2", enumTipoConexion.AdminPaq).Tables(0)

        Else
            campos = "M8.CRAZONSOCIAL Crazonso01,M8.Crfc,M8.Cidmoneda Cidmoneda,M8.Cfolio,M10.CIDDOCUMENTO Ciddocum01,M10.CIDPRODUCTO Cidprodu01,M10.Cidalmacen,M10.CidUnidad,M10.Cprecio,M10.CIDMOVIMIENTO Cidmovim01,M8.CUNIDADESPENDIENTES Cunidade01,M8.Cfecha,S.Estado "
            tablas = "admDocumentos as M8 INNER JOIN admMovimientos as M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO INNER JOIN Seguimiento as S ON M8.cfolio=S.cfolio"
            sWhere = "WHERE CIDCONCEPTODOCUMENTO=2"
            dtDocumento = IClsDevuelveDts.DevuelveDTS(campos, tablas, sWhere, enumTipoConexion.VelrilorWin).Tables(0)
            Me.dtFacturas = IClsDevuelveDts.DevuelveDTS("distinct(pedido)as pedido,U.Nombre,E.elaboro, 0 as estatus", "doc_embarque as E INNER JOIN Cat_Unidades as U ON E.unidad =U.unidad INNER JOIN Mov_embarque as Mov ON E.folio=mov.folio INNER JOIN admDocumentos as M8 ON Mov.Pedido=M8.Cfolio ", "WHERE estatus=1 and mov.movfinal=0 AND M8.CIDDOCUMENTO=2", enumTipoConexion.VelrilorWin).Tables(0)
        End If

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        llenarTablas()
    End Sub

    ''' <summary>
    ''' The error check comes first so that the grid is not filled from tables the worker never
    ''' finished loading.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                ' Unblocks the form here because llenarGridFactura, the other unblocking path, is
                ' skipped.
                Me.IClsLlenaControl.BloqueaControl(Me, False)
                Exit Sub
            End If
            llenarGridFactura()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llenarGridFactura()
        Dim i As Integer
        ' Clearing first keeps the grid index equal to the DataTable index in the loop below, and
        ' stops rows from doubling when the method runs again.
        Me.dgvFacturasP.Rows.Clear()

        ' Replaces the dtFacturas the worker loaded, so the grid shows this query's shipment
        ' folios instead.
        Me.dtFacturas = IClsDevuelveDts.DevuelveDTS("DISTINCT doc_embarque.folio,Nombre,elaboro,0 estatus,Mov_embarque.folio", "doc_embarque INNER JOIN Cat_Unidades ON doc_embarque.unidad =Cat_Unidades.unidad INNER JOIN Mov_embarque ON doc_embarque.folio=Mov_embarque.folio", "WHERE estatus=1 AND Mov_embarque.movfinal =0", enumTipoConexion.Sql).Tables(0)
        For i = 0 To Me.dtFacturas.Rows.Count - 1
            Me.dgvFacturasP.Rows.Add()
            Me.dgvFacturasP.Item("Column1", i).Value = Me.dtFacturas(i)("folio")
            Me.dgvFacturasP.Item("Column14", i).Value = Me.dtFacturas(i)("Nombre")
            Me.dgvFacturasP.Item("Column16", i).Value = Me.dtFacturas(i)("elaboro")
            ' Every shipment starts unchecked in the selection column.
            Me.dgvFacturasP.Item("Column4", i).Value = False
            ' The same folio goes into both the visible column and Cfolio.
            Me.dgvFacturasP.Item("Cfolio", i).Value = Me.dtFacturas(i)("folio")
        Next
        Me.IClsLlenaControl.TrimDataGridView(Me.dgvFacturasP)
        ' Clears the wait message before the empty-list check, which may put its own message in
        ' its place.
        Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "", True_Color_Info)
        Me.IClsLlenaControl.BloqueaControl(Me, False)
        If Me.dgvFacturasP.RowCount = 0 Then

            ' The empty-list message follows the same mode test that set the captions in the Load
            ' handler.
            If OdbConnection.tipoMovimiento = "Facturas" Then
                Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "No hay embarques para facturar", False_Color_Info)
            Else
                Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "No hay embarques para remisionar", False_Color_Info)
            End If

        End If
    End Sub



    'tool strip ( para salir de este formulario)
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        ' The worker is disposed first, then the form's base Dispose runs, and then Close.
        Me.BackgroundWorker1.Dispose()
        MyBase.Dispose()
        Me.Close()
    End Sub

End Class
