' Controls what the form shows when an order or one of its detail rows is selected, and works out
' the quantity still pending for a detail. Selecting an order fills the header fields and starts
' BackgroundWorker2, whose completion loads the details. Selecting a detail fills its fields
' through MostrarDatosDetalle, which also sets idMovimG and porcentaje. BackgroundWorker3 then
' runs VerificarPSurtir and CargarEntregasP on the form's thread, and its completion binds
' dgvEntregasP and shows STRUNIDADTOTAL in txtDCantSur. Handlers only react while datCargados is
' 1, which is set to 0 while data is replaced, and pnlMensaje carries a status code to the
' handlers that choose the message shown.
Imports System.Threading

Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

#Region "Declaración de Variables Globlales"
    'El id del movimiento grabado
#End Region

    ''' <summary>
    ''' Loads the log rows of the current detail, matched by its folioD and CIDMOVIM01, into
    ''' dttDatosEntregasP; datCargados is 0 during the load and stays 0 if the query fails.
    ''' </summary>
    Private Sub CargarEntregasP()
        datCargados = 0

        Try
            Dim DtS As New DataSet
            Dim i As Int16

            i = dgvDetallesP.CurrentRow.Index

            DtS = ICLSDevuelveDts.DevuelveDTS("CANTIDAD, FECHANUE, OBSERVA, fechar, cantidadr, ident, FPEDIDO, IDMOV, NOMBREC, IDDOC, CODIGOC, FECHAANT, LOGACT, PRECIOANT, PRECIONVO, embarque", "LOG_ENTREGAS_PARCIALES", "WHERE FPEDIDO = " & Trim(dgvDetallesP.Item(dgvDetallesP.Columns("folioD").Index, i).Value) & " AND IDMOV = " & Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, i).Value), 0)

            dttDatosEntregasP = DtS.Tables(0)
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored unless datCargados is 1; the detail area is cleared and disabled before the new
    ''' order is shown, and datCargados stays 0 until a later load sets it back.
    ''' </summary>
    Private Sub dgvPedidos_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPedidos.SelectionChanged
        If datCargados = 1 Then
            datCargados = 0
            pnlMensaje = 0

            pnlDPartida.Enabled = 0
            tstGuardarCambiosP.Enabled = 0
            tstEntregasP.Enabled = 0

            txtDCantPar.Text = ""
            txtDCantSur.Text = ""

            ' Blank values also clear txtDFechaCli, set idMovimG to "" and set porcentaje to 0.
            MostrarDatosDetalle("", "", "", "", 0.0, "")

            Dim i As Int16
            i = dgvPedidos.CurrentRow.Index

            MostrarDatosPedido(Trim(dgvPedidos.Item(dgvPedidos.Columns("CFECHA").Index, i).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("CCODIGOC01").Index, i).Value),
                               Trim(dgvPedidos.Item(dgvPedidos.Columns("nombreP").Index, i).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("CTEXTOEX01").Index, i).Value),
                               Trim(dgvPedidos.Item(dgvPedidos.Columns("COBSERVA01").Index, i).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("folioP").Index, i).Value))

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)

            ICLSLlenaControl.BloqueaControl(Me, 1)
            ' DoWork only waits, so the details are loaded by the completion handler on the form's
            ' thread.
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    Private Sub MostrarDatosPedido(fecha As String, fCliente As String,
                                   Cliente As String, pCliente As String, observa As String, pedido As String)
        Try
            txtPFecha.Text = fecha
            txtPFCliente.Text = fCliente
            txtPCliente.Text = Cliente
            txtPPCliente.Text = pCliente
            txtPObserva.Text = observa

            ' Shows the Clave of the concept that matches the order's estado in seguimiento for
            ' document type 10.
            lblEstado.Text = Trim(ICLSDevuelveDts.DevuelveValor("TC.Clave", "tblconceptostk TC inner join seguimiento S on TC.ident = S.estado", "WHERE S.cFolio = " & pedido & " and TC.ctipodoc = 10", "S"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvDetallesP_SelectionChanged(sender As Object, e As EventArgs) Handles dgvDetallesP.SelectionChanged
        ' The CurrentRow check skips events raised while the grid has no current row.
        If datCargados = 1 AndAlso dgvDetallesP.CurrentRow IsNot Nothing Then
            pnlMensaje = 0
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)
            ICLSLlenaControl.BloqueaControl(Me, 1)

            Dim i As Int16
            i = dgvDetallesP.CurrentRow.Index

            MostrarDatosDetalle(Trim(dgvDetallesP.Item(dgvDetallesP.Columns("fechaD").Index, i).Value), Trim(dgvDetallesP.Item(dgvDetallesP.Columns("OBSERVAPARTIDA").Index, i).Value),
                                Trim(dgvDetallesP.Item(dgvDetallesP.Columns("PRECIO").Index, i).Value), Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, i).Value),
                                Trim(dgvDetallesP.Item(dgvDetallesP.Columns("porcentaje").Index, i).Value), Trim(dgvDetallesP.Item(dgvDetallesP.Columns("unidadmedida").Index, i).Value))

            ' pnlMensaje is 1 when MostrarDatosDetalle found no client date; in that case nothing
            ' more is loaded and the form is only unlocked. BeginInvoke starts the worker after
            ' this event returns, and the IsBusy check avoids calling RunWorkerAsync on a worker
            ' that is already running, which would throw.
            If pnlMensaje = 0 Then
                BeginInvoke(New MethodInvoker(Sub() If Not BackgroundWorker3.IsBusy Then BackgroundWorker3.RunWorkerAsync()))
            Else
                ICLSLlenaControl.BloqueaControl(Me, 0)
            End If
        End If
    End Sub

    Private Sub MostrarDatosDetalle(fechaE As String, obsPartida As String, precio As String,
                                    idMovim As String, porcent As Decimal, unidadMedida As String)
        Try
            txtUMedida1.Text = unidadMedida
            txtUMedida2.Text = unidadMedida
            ' A value equal to "12:00:00 a.m." is shown as an empty date.
            fechaE = IIf(fechaE <> "12:00:00 a.m.", fechaE, "")
            txtDFechaEnt.Text = fechaE
            dtpDFechaEN.Text = fechaE
            txtDObserva.Text = obsPartida
            ' An empty price is formatted as 0, using the form-level decim.
            precio = IIf(precio <> "", precio, "0")
            txtDPrecio.Text = FormatCurrency(precio, decim)

            If idMovim <> "" Then
                Dim fChCliente As String
                fChCliente = Trim(ICLSDevuelveDts.DevuelveValor("CFECHAEX01", "FECHA_CLIENTE", "WHERE CIDMOVIM01 = " & idMovim, "S"))

                ' A value of "NULL", or one whose characters 7 to 16 read 30/12/1899, counts as no
                ' client date and keeps the detail panel and both buttons disabled.
                If fChCliente <> "NULL" And Mid(fChCliente, 7, 10) <> "30/12/1899" Then
                    txtDFechaCli.Text = CDate(fChCliente).Date
                    dtpDFechaCliN.Text = txtDFechaCli.Text

                    pnlDPartida.Enabled = 1
                    tstGuardarCambiosP.Enabled = 1
                    tstEntregasP.Enabled = 1
                Else
                    pnlMensaje = 1
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No existe la fecha del cliente, favor de verificarlo", 3)

                    pnlDPartida.Enabled = 0
                    tstGuardarCambiosP.Enabled = 0
                    tstEntregasP.Enabled = 0
                End If
            Else
                txtDFechaCli.Text = ""
            End If

            ' These are set even without a client date; porcentaje turns a percent into a
            ' fraction, so 5 becomes 0.05 for the tolerance check in the save handler.
            idMovimG = idMovim
            porcentaje = porcent / 100
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the quantity still to be supplied for the current detail and stores it as text with
    ''' three decimals in STRUNIDADTOTAL; pnlMensaje becomes 5 when there are no units and 6 when
    ''' nothing remains.
    ''' </summary>
    Private Sub VerificarPSurtir()
        Try
            Dim i As Int16
            i = dgvDetallesP.CurrentRow.Index
            Dim idMovOrigen As String
            Dim cantGrid As String
            Dim UndSW As String
            Dim IdMov As String
            Dim FolioPed As String

            idMovOrigen = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, i).Value)
            cantGrid = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("unidD").Index, i).Value)
            UndSW = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CUNIDADE03").Index, i).Value)
            IdMov = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, i).Value)
            FolioPed = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("folioD").Index, i).Value)

            ' When the unidD and CUNIDADE03 texts differ, CUNIDADE03 is increased by the units in
            ' non-cancelled concept 1027 documents whose MGW10010 rows point to this movement
            ' through CIDMOVTO02; a missing sum counts as 0.
            If cantGrid <> UndSW Then
                Dim cant As String
                cant = ""
                cant = ICLSDevuelveDts.DevuelveValor("SUM(M10.CUNIDADES)", "MGW10008 M8, MGW10010 M10", "WHERE M10.CIDDOCUM01 = M8.CIDDOCUM01 AND M8.CCANCELADO = 0 AND M8.CIDCONCE01 = 1027 AND M10.CIDDOCUM02 = 3 AND M10.CIDMOVTO02 = " & IdMov, "S")

                If cant = "" Or cant = "NULL" Then
                    cant = "0"
                End If

                UndSW = CDbl(UndSW) + CDbl(cant)
            End If

            Dim cantSurtida As String
            cantSurtida = ""

            ' Evaluated as (UndSW > 0) = 0, so it holds when UndSW is zero or negative.
            If UndSW > 0 = 0 Then
                cantSurtida = "0"
                pnlMensaje = 5
            Else

                Dim cant As String
                cant = ""
                ' Otherwise the supplied amount is the total shipped in MOV_EMBARQUE for this
                ' order folio and origin movement.
                cant = ICLSDevuelveDts.DevuelveValor("SUM(MOV_EMBARQUE.CANTIDAD)", "MOV_EMBARQUE", "WHERE MOV_EMBARQUE.PEDIDO = " & FolioPed & " AND MOV_EMBARQUE.MOVORIGEN = " & idMovOrigen, "S")

                If cant = "" Or cant = "NULL" Then
                    cant = "0"
                End If

                cantSurtida = cant

            End If


            'BUSCCAMOS SI LA ENTRAGA TIENE MOVIMIENTOS DE EMBARQUE
            '-----CANTSURTIDA SON LAS UNIDES QUE SE LLEVAN SURTIDAs DEL DESTINATARIO POR PARTIDA SELECCIONADA TOMANDO COMO "origen"
            Dim contotal As String
            contotal = ""

            ' Example: unidD 100 with 30 shipped gives 70; when the adjusted units differ from
            ' unidD and nothing has shipped, the adjusted units are used instead.
            If cantGrid <> UndSW And cantSurtida = "0" Then
                contotal = UndSW - cantSurtida
            Else
                contotal = cantGrid - cantSurtida

            End If

            ' Evaluated the same way as above: it holds when nothing is left, and the completion
            ' handler then reports the item as fully supplied.
            If contotal > 0 = 0 Then
                pnlMensaje = 6
            End If

            Dim intPos As Integer
            Dim longPesos, Centavo As String
            Dim entero As Integer
            ' This local decim hides the form-level decim used for currency formatting.
            Dim decim As Double

            entero = Int(contotal)
            decim = contotal
            ' The fraction is scaled to thousandths and padded to three digits: 70.25 gives 250
            ' and "70.250", 70.05 gives 50 and "70.050", and 70.005 gives 5 and "70.005", while a
            ' whole 70 gives "70.00".
            intPos = (CInt((decim - entero) * 1000))

            longPesos = CStr(intPos)
            Centavo = ""

            If longPesos.Length = 1 Then
                Centavo = IIf(intPos = 0, "0", "00") + longPesos
            ElseIf longPesos.Length = 2 Then
                Centavo = "0" + longPesos
            Else
                Centavo = longPesos
            End If

            STRUNIDADTOTAL = Int(contotal) & "." & Centavo
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saving starts only when the order grid has rows, and the form is locked before
    ''' BackgroundWorker4 starts.
    ''' </summary>
    Private Sub tstGuardarCambiosP_Click(sender As Object, e As EventArgs) Handles tstGuardarCambiosP.Click
        If dgvPedidos.RowCount > 0 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 7)
            ICLSLlenaControl.BloqueaControl(Me, 1)
            BackgroundWorker4.RunWorkerAsync()
        End If
    End Sub

    Private Sub txtDCantPar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDCantPar.KeyPress
        ' Key filtering is handed to numeros, together with the unit decimal setting from
        ' OdbConnection.
        ICLSLlenaControl.numeros(e, txtDCantPar, 10, OdbConnection.iDecimalesUnidades)
    End Sub

    Private Sub txtDCantPar_TextChanged(sender As Object, e As EventArgs) Handles txtDCantPar.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 6)

        ' Empty text and a lone "." are skipped so the Decimal conversions below do not fail on
        ' partial input.
        If txtDCantPar.Text <> "" And txtDCantPar.Text <> "." Then
            If txtDFechaEnt.Text <> "" Then
                Dim CantSur As Decimal
                Dim CantPar As Decimal

                CantSur = txtDCantSur.Text
                CantPar = txtDCantPar.Text

                ' This only warns; the value stays in the box, selected, for correction.
                If CantPar > CantSur Then
                    txtDCantPar.SelectAll()
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad parcial no puede ser mayor a la cantidad pendiente por surtir", 5)
                    txtDCantPar.Focus()
                End If
            Else
                ' Without a delivery date the typed quantity is discarded; clearing it raises this
                ' event again, and the empty check ignores it.
                txtDCantPar.Text = ""
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de seleccionar alguno de los Detalles del Pedido del cual desea crear entregas parciales", 4)
            End If
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        pnlMensaje = 0
        Call CargarDatos()
    End Sub

    ''' <summary>
    ''' A load error shows its message and unlocks the form without filling the orders.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            ICLSLlenaControl.BloqueaControl(Me, 0)
            Exit Sub
        End If
        Call CargarPedidos()

        If pnlMensaje = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
        End If

        ICLSLlenaControl.BloqueaControl(Me, 0)
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Thread.Sleep(200)
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Call CargarDetalles()

        If pnlMensaje = 0 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 0)
        End If

        ' datCargados is set back to 1 only when pnlMensaje is 1; for any other code
        ' BloqueaControl is called with 1, as it was when the load started.
        If pnlMensaje = 1 Then datCargados = 1 Else ICLSLlenaControl.BloqueaControl(Me, 1)
    End Sub

    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        ' Invoke runs both on the form's thread, in this order, and waits for each;
        ' VerificarPSurtir fills STRUNIDADTOTAL and CargarEntregasP replaces dttDatosEntregasP
        ' before the completion handler reads them.
        Me.Invoke(New MethodInvoker(AddressOf VerificarPSurtir))
        Me.Invoke(New MethodInvoker(AddressOf CargarEntregasP))
    End Sub


    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        txtDCantSur.Text = STRUNIDADTOTAL
        dgvEntregasP.DataSource = dttDatosEntregasP


        ' Key and copy columns are hidden but stay in the table, because the save handler reads
        ' them from each row.
        dgvEntregasP.Columns("ident").Visible = 0
        dgvEntregasP.Columns("FPEDIDO").Visible = 0
        dgvEntregasP.Columns("IDMOV").Visible = 0
        dgvEntregasP.Columns("NOMBREC").Visible = 0
        dgvEntregasP.Columns("IDDOC").Visible = 0
        dgvEntregasP.Columns("CODIGOC").Visible = 0
        dgvEntregasP.Columns("FECHAANT").Visible = 0
        dgvEntregasP.Columns("LOGACT").Visible = 0
        dgvEntregasP.Columns("PRECIOANT").Visible = 0
        dgvEntregasP.Columns("PRECIONVO").Visible = 0

        dgvEntregasP.Columns("embarque").Visible = 0

        ' Rows with embarque 0 are painted green; these are the rows the save handler updates.
        For i2 As Integer = 0 To dgvEntregasP.Rows.Count - 1
            If dgvEntregasP("embarque", i2).Value = 0 Then
                dgvEntregasP.Rows(i2).DefaultCellStyle.BackColor = Color.PaleGreen
            End If
        Next

        ' Codes 6 and 7 replace the completion text; other codes show no message here.
        Select Case pnlMensaje
            Case 6
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La partida ya está surtida totalmente", 2)
            Case 7
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La partida ya está embarcada en su totalidad", 2)
            Case 0
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 0)
        End Select

        ICLSLlenaControl.BloqueaControl(Me, 0)
    End Sub
End Class
