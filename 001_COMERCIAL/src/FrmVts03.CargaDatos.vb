' Loads open sales orders that are still being tracked and still have pending units into two
' linked grids: one row per order, and the line items of the selected order. On load the form
' connects to the company database, reads the price decimals, sets the date pickers from the
' server date and starts BackgroundWorker1. CargarDatos runs one query into dttTodosDatos. It
' picks AdminPAQ or Comercial tables by sTipoSistema and aliases the columns to the same names.
' CargarPedidos groups those rows into orders and then calls CargarDetalles, which filters the
' same table by the selected folio. datCargados is 1 while either grid is being filled and returns
' to 0 when filling ends without error.
Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

    Private Sub FRMVTS03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rutactual = FrmPrincipal.PRutaEmpresa
        ' For AdminPAQ the working folder is the company path cut at its last backslash, so
        ' "A\B\C" gives "A\B". For any other system it is the fixed name.
        rutatemp = If(sTipoSistema <> "AdminPAQ", "CompacWAdmin", Mid(rutactual, 1, rutactual.LastIndexOf("\")))
        Call CreaConnection(rutactual, sTipoSistema)

        lblEstado.Text = String.Empty
        ICLSConfiguraControl.InicializaForm(Me, "Envíos Parciales de Producto")

        If sTipoSistema = "AdminPAQ" Then
            ' The decimal count comes from a different parameter table for each system; CInt
            ' throws if the stored value is not numeric.
            decim = CInt(ICLSDevuelveDts.DevuelveValor(" cdecimal02 ", " mgw10000 ", "", "S"))
        Else
            decim = CInt(ICLSDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S"))
        End If

        ' Shows zero with the configured decimals, so 2 decimals gives "0.00" in the current
        ' number format.
        txtDPrecio.Text = FormatNumber(0, decim)

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", MsgBoxStyle.Information)
        
        ' The server date is used rather than the local clock so every client gets the same date
        ' limits.
        Dim datFechaContable As Date = ICLSLlenaControl.FechaServer().Date

        ' The delivery date cannot be earlier than two days after the server date, and it starts
        ' at exactly that minimum.
        dtpDFechaEP.MinDate = DateAdd("d", 2, datFechaContable)
        dtpDFechaEP.Text = DateAdd("d", 2, datFechaContable)

        ' Changes can start on the server date itself, with no two-day margin.
        dtpFechaCam.MinDate = datFechaContable

        ICLSLlenaControl.BloqueaControl(Me, sDepuracion)

        ' Loading starts only after the wait message is shown and the controls are locked.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The workers are disposed together with the form when its handle is destroyed; the grids
    ''' emptied on the way out load nothing.
    ''' </summary>
    Private Sub FRMVTS03_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Clearing the flag means nothing afterwards treats the form as still loading.
        datCargados = 0
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        BackgroundWorker3.Dispose()
        BackgroundWorker4.Dispose()
        BackgroundWorker5.Dispose()
        If Not Me.Disposing Then Me.Dispose()
    End Sub

    Private Sub CargarDatos()
        Dim DtsConsultas As New DataSet

        ' Both branches return the same column names. CUNIDADE01 is the document's pending units,
        ' CUNIDADE03 the line's pending units and CUNIDADES the line's quantity. Only document
        ' type 2 counts, and cancelled documents or those with 0.010 or fewer pending units are
        ' left out.
        If sTipoSistema = "AdminPAQ" Then
            ' Only folios with a SEGUIMIENTO row in state 10, 20, 21 or 22 are kept. The WHERE on
            ' CFOLIO also drops movements that have no matching document. In this branch both
            ' observation fields are cut to 250 characters.
            DtsConsultas = ICLSDevuelveDts.DevuelveDTS("MGW10008.CFOLIO,MGW10008.CRAZONSO01,MGW10008.CUNIDADE01,MGW10008.CTEXTOEX01,MGW10008.CIDCLIEN01,MGW10008.CIDDOCUM01,MGW10005.CCODIGOP01,MGW10005.CNOMBREP01,MGW10010.CUNIDADES,MGW10010.CFECHAEX01,MGW10005.CIDPRODU01,MGW10010.CIDMOVIM01,MGW10010.CUNIDADE03,MGW10002.CTEXTOEX02,MGW10002.CTEXTOEX03,MGW10002.cimporte03,MGW10008.CBANDATO01,LISTA.CLIENTEPRO, MGW10005.CTEXTOEX01 AS FORMAEMP,MGW10005.CIMPORTE01,MGW10008.CFECHA,MGW10010.CPRECIO AS PRECIO,LEFT(MGW10008.COBSERVA01,250) AS COBSERVA01, LEFT(MGW10010.COBSERVA01,250) AS OBSERVAPARTIDA,MGW10002.CCODIGOC01,FC.fechaplan, UM.CNOMBREU01 AS unidadmedida", _
                 "MGW10005 INNER JOIN MGW10010 ON MGW10005.CIDPRODU01=MGW10010.CIDPRODU01 LEFT JOIN MGW10008 ON (MGW10008.CIDDOCUM01=MGW10010.CIDDOCUM01 AND MGW10008.CIDCONCE01=2 AND MGW10008.CCANCELADO=0 AND MGW10008.CUNIDADE01>.010) INNER JOIN MGW10002 ON MGW10002.CIDCLIEN01=MGW10008.CIDCLIEN01 LEFT JOIN LISTA ON MGW10008.CIDCLIEN01=LISTA.CIDCLIEN01 AND MGW10010.CIDPRODU01=LISTA.CIDPRODU01 LEFT JOIN fecha_cliente FC ON MGW10010.CIDMOVIM01 = FC.CIDMOVIM01 LEFT JOIN MGW10026 UM ON UM.CIDUNIDAD = MGW10005.CIDUNIDA01", _
                 "WHERE MGW10008.CFOLIO IN (SELECT Seg.CFOLIO FROM SEGUIMIENTO Seg WHERE Seg.ESTADO=20 OR Seg.ESTADO=21 OR Seg.ESTADO=22 OR Seg.ESTADO=10 GROUP BY Seg.CFOLIO) ORDER BY MGW10008.CFOLIO", 1)
        Else
            ' Each Comercial column is aliased to its AdminPAQ name so CargarPedidos and
            ' CargarDetalles read either result the same way.
            DtsConsultas = ICLSDevuelveDts.DevuelveDTS("admDocumentos.CFOLIO,admDocumentos.CRAZONSOCIAL as CRAZONSO01,admDocumentos.CUNIDADESPENDIENTES as CUNIDADE01,admDocumentos.CTEXTOEXTRA1 as CTEXTOEX01,admDocumentos.CIDCLIENTEPROVEEDOR as CIDCLIEN01,admDocumentos.CIDDOCUMENTO as CIDDOCUM01,admProductos.CCODIGOPRODUCTO as CCODIGOP01,admProductos.CNOMBREPRODUCTO as CNOMBREP01,admMovimientos.CUNIDADES as CUNIDADES,admMovimientos.CFECHAEXTRA as CFECHAEX01,admProductos.CIDPRODUCTO as CIDPRODU01,admMovimientos.CIDMOVIMIENTO as CIDMOVIM01,admMovimientos.CUNIDADESPENDIENTES as CUNIDADE03,admClientes.CTEXTOEXTRA2 as CTEXTOEX02,admClientes.CTEXTOEXTRA3 as CTEXTOEX03,admClientes.CIMPORTEEXTRA3 as cimporte03,admDocumentos.CBANDATOSENVIO as CBANDATO01,LISTA.CLIENTEPRO,admProductos.CTEXTOEXTRA1 AS FORMAEMP,admProductos.CIMPORTEEXTRA1 as CIMPORTE01,admDocumentos.CFECHA,admMovimientos.CPRECIO AS PRECIO,admDocumentos.COBSERVACIONES as COBSERVA01,admMovimientos.COBSERVAMOV as OBSERVAPARTIDA,admClientes.CCODIGOCLIENTE as CCODIGOC01,FC.fechaplan, UM.CNOMBREUNIDAD AS unidadmedida", _
                 "admProductos INNER JOIN admMovimientos ON admProductos.CIDPRODUCTO=admMovimientos.CIDPRODUCTO LEFT JOIN admDocumentos ON (admDocumentos.CIDDOCUMENTO=admMovimientos.CIDDOCUMENTO AND admDocumentos.CIDCONCEPTODOCUMENTO=2 AND admDocumentos.CCANCELADO=0 AND admDocumentos.CUNIDADESPENDIENTES>.010) INNER JOIN admClientes ON admClientes.CIDCLIENTEPROVEEDOR=admDocumentos.CIDCLIENTEPROVEEDOR LEFT JOIN LISTA ON admDocumentos.CIDCLIENTEPROVEEDOR=LISTA.CIDCLIEN01 AND admMovimientos.CIDPRODUCTO=LISTA.CIDPRODU01 LEFT JOIN fecha_cliente FC ON admMovimientos.CIDMOVIMIENTO = FC.CIDMOVIM01 LEFT JOIN admUnidadesMedidaPeso UM ON UM.CIDUNIDAD = admProductos.CIDUNIDADBASE", _
                 "WHERE admDocumentos.CFOLIO IN (SELECT Seg.CFOLIO FROM SEGUIMIENTO Seg WHERE Seg.ESTADO=20 OR Seg.ESTADO=21 OR Seg.ESTADO=22 OR Seg.ESTADO=10 GROUP BY Seg.CFOLIO) ORDER BY admDocumentos.CFOLIO", 1)
        End If

        ' Later filtering works on this in-memory table, so the database is read once per load.
        dttTodosDatos = DtsConsultas.Tables(0)
    End Sub

    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub CargarPedidos()
        ' Raised while the grids are rebound; if an exception reaches the Catch it stays at 1.
        datCargados = 1

        Try
            ' Groups the line-level rows so each folio with its document fields becomes a single
            ' order row. The grouped lines themselves are not used.
            Dim dttConsulta = From c In dttTodosDatos Group c By folio = c.Field(Of Object)("CFOLIO"), nombre = c.Field(Of String)("CRAZONSO01"), CUNIDADE01_x = c.Field(Of Object)("CUNIDADE01"), CTEXTOEX01_x = c.Field(Of Object)("CTEXTOEX01"), _
                              CIDCLIEN01_x = c.Field(Of Object)("CIDCLIEN01"), CIDDOCUM01_x = c.Field(Of Object)("CIDDOCUM01"), CFECHA_x = c.Field(Of Object)("CFECHA"), COBSERVA01_x = c.Field(Of Object)("COBSERVA01"), _
                              CCODIGOC01_x = c.Field(Of Object)("CCODIGOC01") Into g = Group

            bsPedidos = New BindingSource
            ' ToList fixes the projection so the grid binds to a plain list of anonymous rows.
            bsPedidos.DataSource = (From c In dttConsulta Select folioP = c.folio, nombreP = c.nombre, CUNIDADE01 = c.CUNIDADE01_x, CTEXTOEX01 = c.CTEXTOEX01_x, CIDCLIEN01 = c.CIDCLIEN01_x, CIDDOCUM01 = c.CIDDOCUM01_x, CFECHA = c.CFECHA_x, COBSERVA01 = c.COBSERVA01_x, CCODIGOC01 = c.CCODIGOC01_x).ToList()

            dgvPedidos.DataSource = bsPedidos

            ' The hidden columns still hold the values that are passed to MostrarDatosPedido
            ' below.
            If dgvPedidos.Rows.Count > 0 Then
                dgvPedidos.Columns("CUNIDADE01").Visible = False
                dgvPedidos.Columns("CTEXTOEX01").Visible = False
                dgvPedidos.Columns("CIDCLIEN01").Visible = False
                dgvPedidos.Columns("CIDDOCUM01").Visible = False
                dgvPedidos.Columns("CFECHA").Visible = False
                dgvPedidos.Columns("COBSERVA01").Visible = False
                dgvPedidos.Columns("CCODIGOC01").Visible = False


                ICLSLlenaControl.TrimDataGridView(dgvPedidos)

                Dim inRowPedE As Short = dgvPedidos.CurrentRow.Index
                ' Fills the header area from the current order row. The arguments are date, client
                ' code, name, extra text, observations and folio, each trimmed.
                MostrarDatosPedido(Trim(dgvPedidos.Item(dgvPedidos.Columns("CFECHA").Index, inRowPedE).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("CCODIGOC01").Index, inRowPedE).Value), _
                                   Trim(dgvPedidos.Item(dgvPedidos.Columns("nombreP").Index, inRowPedE).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("CTEXTOEX01").Index, inRowPedE).Value), _
                                   Trim(dgvPedidos.Item(dgvPedidos.Columns("COBSERVA01").Index, inRowPedE).Value), Trim(dgvPedidos.Item(dgvPedidos.Columns("folioP").Index, inRowPedE).Value))

                ' Detail lines are loaded only when there is at least one order, and they follow
                ' the order row that is selected.
                Call CargarDetalles()
            End If
            datCargados = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarDetalles()
        datCargados = 1
        ' Before the new lines load, the deliveries grid is rebound to an empty copy of its table
        ' schema and the old table is released.
        If dgvEntregasP.Rows.Count > 0 Then
            Dim prueba As DataTable
            prueba = dttDatosEntregasP.Clone
            dgvEntregasP.DataSource = prueba
            dttDatosEntregasP = Nothing
            prueba = Nothing
        End If

        Try
            Dim strFolioVenta As String = ""

            ' The folio is read from the first selected cell's row, so an order row must be
            ' selected.
            strFolioVenta = Trim(dgvPedidos.SelectedCells(0).OwningRow.Cells("folioP").Value)

            ' Selects the lines of that folio in movement-id order. Field(Of Date) on CFECHAEX01
            ' throws if that column is null.
            Dim dttConsulta = (From c In dttTodosDatos Where (c.Field(Of Object)("CFOLIO") = strFolioVenta) Order By c.Field(Of Object)("CIDMOVIM01") _
                              Select folioD = c.Field(Of Object)("CFOLIO"), codigoD = c.Field(Of String)("CCODIGOP01"), nombreD = c.Field(Of String)("CNOMBREP01"), _
                              unidD = c.Field(Of Object)("CUNIDADES"), fechaD = c.Field(Of Date)("CFECHAEX01"), fechaplan = c.Field(Of Object)("fechaplan"), CIDPRODU01 = c.Field(Of Object)("CIDPRODU01"), CIDMOVIM01 = c.Field(Of Object)("CIDMOVIM01"), CUNIDADE03 = c.Field(Of Object)("CUNIDADE03"), CTEXTOEX02 = c.Field(Of Object)("CTEXTOEX02"), _
                              CTEXTOEX03 = c.Field(Of Object)("CTEXTOEX03"), CBANDATO01 = c.Field(Of Object)("CBANDATO01"), CLIENTEPRO = c.Field(Of Object)("CLIENTEPRO"), CTEXTOEX01 = c.Field(Of Object)("FORMAEMP"), CIMPORTE01 = c.Field(Of Object)("CIMPORTE01"), _
                              COBSERVA01 = c.Field(Of Object)("COBSERVA01"), CIDCLIEN01 = c.Field(Of Object)("CIDCLIEN01"), CIDDOCUM01 = c.Field(Of Object)("CIDDOCUM01"), OBSERVAPARTIDA = c.Field(Of String)("OBSERVAPARTIDA"), PRECIO = c.Field(Of Object)("PRECIO"), unidadmedida = c.Field(Of String)("unidadmedida"), porcentaje = c.Field(Of Object)("cimporte03"))


            bsDetalles = New BindingSource
            bsDetalles.DataSource = dttConsulta.ToList()
            dgvDetallesP.DataSource = bsDetalles

            If dgvDetallesP.Rows.Count > 0 Then

                dgvDetallesP.Columns("folioD").Visible = False
                dgvDetallesP.Columns("CIDPRODU01").Visible = False
                dgvDetallesP.Columns("CIDMOVIM01").Visible = False
                dgvDetallesP.Columns("CUNIDADE03").Visible = False
                dgvDetallesP.Columns("CTEXTOEX02").Visible = False
                dgvDetallesP.Columns("CTEXTOEX03").Visible = False
                dgvDetallesP.Columns("CBANDATO01").Visible = False
                dgvDetallesP.Columns("CLIENTEPRO").Visible = False
                dgvDetallesP.Columns("CTEXTOEX01").Visible = False
                dgvDetallesP.Columns("CIMPORTE01").Visible = False
                dgvDetallesP.Columns("COBSERVA01").Visible = False
                dgvDetallesP.Columns("CIDCLIEN01").Visible = False
                dgvDetallesP.Columns("CIDDOCUM01").Visible = False
                dgvDetallesP.Columns("OBSERVAPARTIDA").Visible = False
                dgvDetallesP.Columns("PRECIO").Visible = False
                dgvDetallesP.Columns("porcentaje").Visible = False
                dgvDetallesP.Columns("unidadmedida").Visible = False

            End If

            'busca estatus negociable para ponerlo
            Dim strEstatus As String = ""

            ' The key read here goes into each line's folio below and also filters MOV_EMBARQUE by
            ' EMPRESA.
            strEstatus = Trim(ICLSDevuelveDts.DevuelveValor("TK.Clave", "tblconceptostk TK", _
                        "WHERE TK.ident = 3 and TK.ctipodoc = 1000", "S"))

            Dim i As Integer
            Dim lrcncd As Integer
            Dim j As Short

            i = 0
            ' The loop removes rows as it goes. j and lrcncd are decreased together so the row
            ' that moves up into slot j is checked next.
            lrcncd = dgvDetallesP.Rows.Count - 1
            j = 0
            While (j <= lrcncd)

                ' Builds the line key as order folio + key + "0" + i. Folio 1500 with key "A"
                ' gives "1500A00" for the first line and "1500A012" for the thirteenth. i counts
                ' removed rows too, so the numbers keep the original positions.
                dgvDetallesP.Item(dgvDetallesP.Columns("folio").Index, j).Value = dgvDetallesP.Item(dgvDetallesP.Columns("folioD").Index, j).Value & strEstatus & "0" & i

                Dim strCantM, strCantInv As String
                strCantM = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CUNIDADE03").Index, j).Value)
                strCantInv = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("unidD").Index, j).Value)

                ' The pending-units string is converted to a number for this test. Lines with
                ' nothing pending are removed without querying shipments.
                If strCantM > 0 Then
                    'OK
                Else
                    dgvDetallesP.Rows.RemoveAt(j)
                    j = j - 1
                    lrcncd = lrcncd - 1
                    GoTo limpia
                End If

                Dim strFolioMovim As String
                strFolioMovim = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, j).Value)
                Dim strCantidadUsada As String = ""
                ' Sums the quantity already assigned to shipments for this movement under the same
                ' key.
                strCantidadUsada = ICLSDevuelveDts.DevuelveValor("SUM(CANTIDAD)", "MOV_EMBARQUE", "WHERE MOVORIGEN = " & Val(strFolioMovim) & " AND EMPRESA = '" & strEstatus.Replace("'", "''") & "'", "S")

                ' With no shipment rows the SUM comes back empty or "NULL"; it is treated as 0
                ' here.
                If strCantidadUsada = "" Or strCantidadUsada = "NULL" Then
                    strCantidadUsada = "0"
                End If

                ' Line quantity minus shipped quantity. For 10 units with 10 shipped the result is
                ' 0 and the line is removed; with 4 shipped, 6 remain and the line stays.
                If strCantInv - strCantidadUsada <= 0 Then
                    dgvDetallesP.Rows.RemoveAt(j)
                    j = j - 1
                    lrcncd = lrcncd - 1
                Else
                    'OK
                End If

limpia:
                ' i advances even after a removal, which keeps the numbering tied to the original
                ' lines.
                i = i + 1
                j = j + 1
            End While

            If dgvDetallesP.Rows.Count > 0 Then
                ICLSLlenaControl.TrimDataGridView(dgvDetallesP)

                dgvDetallesP.ClearSelection()
            Else
                ' When no lines remain, the whole order counts as shipped or delivered and the
                ' detail fields are cleared.
                pnlMensaje = 2
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El pedido ya está embarcado o entregado en su totalidad", 0)
                Call MostrarDatosDetalle("", "", "", "", 0, "")
            End If
            datCargados = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
