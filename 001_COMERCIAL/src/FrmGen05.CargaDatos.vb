' Partial form that loads order-tracking data for the "Estado de pedidos" screen. On load it
' resolves the company path, opens the connection for the configured system, locks the form behind
' a wait message and starts BackgroundWorker1. A folio search stores the folio in txFolio and
' starts BackgroundWorker2. The query methods build SQL for either AdminPAQ's MGW tables or the
' adm tables, aliasing columns so both yield the same names. Results go into the shared fields
' dtDatos, dtEntParciales and dtReporteFolio, which the filter and shipment methods later read.
Partial Public Class FrmGen05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both workers are disposed when the window handle goes away. The form is disposed only if
    ''' disposal is not already under way, which avoids re-entering Dispose.
    ''' </summary>
    Private Sub FRMGEN05_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        If Not Me.Disposing Then Me.Dispose()
    End Sub

    Private Sub FRMGEN05_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        rutactual = FrmPrincipal.PRutaEmpresa
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Mid is 1-based, so taking LastIndexOf("\") characters drops the last backslash and
            ' the folder after it. For example, "C:\Emp\Dat" has its last backslash at index 6 and
            ' gives "C:\Emp". With no backslash the length is -1 and Mid throws.
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        Else
            rutatemp = "CompacWAdmin"
        End If
        ' The connection must exist before either worker runs a query.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
        Call ICLSConfiguraControl.InicializaForm(Me, "Estado de pedidos")
        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 1)
        Call ICLSLlenaControl.BloqueaControl(Me, True)

        ' RunWorkerAsync throws InvalidOperationException if this worker is still busy.
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click

        Close()

    End Sub

    ''' <summary>
    ''' Reads the tracking log for the folio in txFolio, restricted to tipodoc 'P'. Documents with
    ''' concept 2 supply the customer name and tblconceptostk entries with ctipodoc 10 supply the
    ''' state key. Val stops at the first non-numeric character, so "12A" searches folio 12 and "A1"
    ''' searches 0.
    ''' </summary>
    Private Sub CargarDatosReporteFolio()
        Try
            Dim dtsDatos As New DataSet

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsDatos = ICLSDevuelveDts.DevuelveDTS("S.CFOLIO, S.DEPTO, " & _
                                    "Ctk.clave, S.FECHA" & _
                                    ", M8.CRAZONSO01", "SEGUIMIENTOLOG S" & _
                                    " LEFT JOIN MGW10008 M8 ON S.CFOLIO = M8.CFOLIO AND M8.CIDCONCE01 = 2" & _
                                    " LEFT JOIN tblconceptostk Ctk ON Ctk.ident = S.ESTADO AND Ctk.ctipodoc = 10", _
                                    "WHERE S.CFOLIO = " & Val(Trim(txFolio)) & " and tipodoc='P'")
            Else
                ' CRAZONSOCIAL is aliased to CRAZONSO01 so the result has the same column names in
                ' both systems.
                dtsDatos = ICLSDevuelveDts.DevuelveDTS("S.CFOLIO,S.DEPTO,Ctk.clave,S.FECHA,M8.CRAZONSOCIAL CRAZONSO01", "SEGUIMIENTOLOG S" & _
                                        " LEFT JOIN admDocumentos M8 ON S.CFOLIO = M8.CFOLIO AND M8.CIDCONCEPTODOCUMENTO=2 LEFT JOIN tblconceptostk Ctk ON Ctk.ident = S.ESTADO AND Ctk.ctipodoc = 10", _
                                        "WHERE S.CFOLIO = " & Val(Trim(txFolio)) & " and tipodoc='P'")

            End If


            ' If the query throws, the message is shown and dtReporteFolio keeps whatever it held
            ' before.
            dtReporteFolio = dtsDatos.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tstConsultar_Click(sender As Object, e As EventArgs) Handles tstConsultar.Click

        buscar()


    End Sub

    ''' <summary>
    ''' A pedido concept code is required first. Select Case True runs the first Case that evaluates
    ''' True, and only the folio option (rbNF) is handled, so any other selection does nothing.
    ''' </summary>
    Private Sub buscar()
        Try
            Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
            If txtCodPed.Text = "" Then
                MsgBox("Debes seleccionar el concepto de pedido que quieres consultar")
                Exit Sub
            End If

            Dim aCondicionDep As String = ""
            Select Case True
                Case rbNF.Checked
                    'Seguimiento por folio
                    If txtFFolio.Text <> "" Then
                        ' BackgroundWorker2 works from this field, so it must be set before the
                        ' worker starts.
                        txFolio = txtFFolio.Text
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 1)
                        Call ICLSLlenaControl.BloqueaControl(Me, True)
                        BackgroundWorker2.RunWorkerAsync()
                    Else
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de teclear el folio a buscar", 2)
                        txtFFolio.Focus()
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Loads pending order lines. A movement is kept only while its pending units exceed 1% of its
    ''' units; for example, 100 units need more than 1 pending. The document must also be
    ''' uncancelled with more than 0.01 pending units. Tracking rows are matched by folio and line
    ''' number (partida).
    ''' </summary>
    Private Sub CargarDatos()
        Try
            Dim dtsDatos As New DataSet
            Dim dtsReporte As DataSet
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsDatos = ICLSDevuelveDts.DevuelveDTS("M8.CFOLIO,M2.CCODIGOC01,M8.CRAZONSO01,M5.CCODIGOP01,M5.CNOMBREP01," & _
                        "seg.DEPTO,Ctk.clave," & _
                        "Seg.FECHA," & _
                        "M5.CIMPORTE01,M10.CFECHAEX01,M10.CUNIDADES," & _
                        "M10.CUNIDADE03,Seg.ESTADO" & _
                        ",M8.CFECHA" & _
                        ",M10.CIDMOVIM01,M2.CIDCLIEN01," & _
                        "M5.CIDPRODU01,M8.CTEXTOEX01 AS ORDEN_CLI,M8.CIDCONCE01,M10.cimporte02, M8.CTOTALUN01, M8.CUNIDADE01,CNUMEROM01,M8.cidconce01 CIDCONCEPTODOCUMENTO",
                        "MGW10005 M5 INNER JOIN MGW10010 M10 ON M5.CIDPRODU01 = M10.CIDPRODU01 AND M5.CIDPRODU01 != 0 AND M10.CUNIDADE03 > (M10.CUNIDADES * 0.01)" & _
                        " LEFT JOIN MGW10008 M8 ON M8.CIDDOCUM01 = M10.CIDDOCUM01 AND M8.CIDDOCUM02 = 2 AND M8.CCANCELADO = 0 AND M8.CUNIDADE01 > 0.01" & _
                        " INNER JOIN MGW10002 M2 ON M2.CIDCLIEN01 = M8.CIDCLIEN01" & _
                        " LEFT JOIN seguimiento Seg ON M8.CFOLIO = Seg.CFOLIO and M10.CNUMEROM01=Seg.partida" & _
                        " LEFT JOIN tblconceptostk Ctk ON Ctk.ident = Seg.ESTADO AND Ctk.ctipodoc = 10",
                        "WHERE M8.cidconce01=" & idDocPed & " ORDER BY Seg.CFOLIO ASC")
            Else
                ' Every column is aliased to the AdminPAQ short name, so code after this point
                ' reads one set of column names.
                dtsDatos = ICLSDevuelveDts.DevuelveDTS("M8.CFOLIO,M2.CCODIGOCLIENTE CCODIGOC01,M8.CRAZONSOCIAL CRAZONSO01,M5.CCODIGOPRODUCTO CCODIGOP01,M5.CNOMBREPRODUCTO CNOMBREP01," & _
                        "seg.DEPTO,Ctk.clave," & _
                        "Seg.FECHA," & _
                        "M5.CIMPORTEEXTRA1 CIMPORTE01,M10.CFECHAEXTRA CFECHAEX01,M10.CUNIDADES," & _
                        "M10.CUNIDADESPENDIENTES CUNIDADE03,Seg.ESTADO" & _
                        ",M8.CFECHA" & _
                        ",M10.CIDMOVIMIENTO CIDMOVIM01,M2.CIDCLIENTEPROVEEDOR CIDCLIEN01," & _
                        "M5.CIDPRODUCTO CIDPRODU01,M8.CTEXTOEXTRA1 ORDEN_CLI,M8.CIDCONCEPTODOCUMENTO CIDCONCE01,M10.CIMPORTEEXTRA2 cimporte02, M8.CTOTALUNIDADES CTOTALUN01, M8.CUNIDADESPENDIENTES CUNIDADE01,CNUMEROMOVIMIENTO,M8.CIDCONCEPTODOCUMENTO",
                        "admProductos M5 INNER JOIN admMovimientos M10 ON M5.CIDPRODUCTO=M10.CIDPRODUCTO AND M5.CIDPRODUCTO != 0 AND M10.CUNIDADESPENDIENTES > (M10.CUNIDADES * 0.01)" & _
                            " LEFT JOIN admDocumentos M8 ON M8.CIDDOCUMENTO = M10.CIDDOCUMENTO AND M8.CIDDOCUMENTODE = 2 AND M8.CCANCELADO = 0 AND M8.CUNIDADESPENDIENTES > 0.01" & _
                            " INNER JOIN admClientes M2 ON M2.CIDCLIENTEPROVEEDOR = M8.CIDCLIENTEPROVEEDOR " & _
                            " LEFT JOIN seguimiento Seg ON M8.CFOLIO = Seg.CFOLIO and M10.CNUMEROMOVIMIENTO=Seg.partida and Seg.tipodoc='P'" & _
                            " LEFT JOIN tblconceptostk Ctk ON Ctk.ident = Seg.ESTADO AND Ctk.ctipodoc = 10",
                        "ORDER BY Seg.CFOLIO,partida ASC")
            End If

            dtDatos = dtsDatos.Tables(0)


            ' Lines with no tracking match come back with a null ESTADO, which ToString turns into
            ' "". These rows are shown as still in sales with state "0" and dated with the
            ' document date. The change is made only in the in-memory table.
            For Each drwDatos As DataRow In dtDatos.Rows
                If drwDatos("ESTADO").ToString = "" Then
                    drwDatos("DEPTO") = "EN VENTAS"
                    drwDatos("clave") = "SIN LIBERAR"
                    drwDatos("FECHA") = drwDatos("CFECHA")
                    drwDatos("ESTADO") = "0"
                End If
            Next

            dtsReporte = New DataSet
            ' The whole partial-deliveries log is loaded with no condition.
            dtsReporte = ICLSDevuelveDts.DevuelveDTS("*", "LOG_ENTREGAS_PARCIALES", "")
            dtEntParciales = dtsReporte.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The filter uses DataView expression syntax; an empty string shows every row.
    ''' </summary>
    Private Sub FiltrarDatos(ByVal filtro As String)
        bsDatosFiltrados.DataSource = dtDatos
        bsDatosFiltrados.Filter = filtro

    End Sub


    ''' <summary>
    ''' Clone copies only the schema, so rows are added one by one. A row goes to BuscarEntParciales
    ''' when CFECHAEX01 is later than fecha or when cimporte02 is 0; otherwise the row is copied
    ''' unchanged.
    ''' </summary>
    Private Sub CargarDatosEmbarque(ByVal filtro As String, ByVal fecha As String)
        Try
            Dim dtDatosEmbarque As DataTable = dtDatos.Clone
            Dim fechaMov As String

            Dim drDocptos() As DataRow
            drDocptos = dtDatos.Select(filtro)

            For Each drDoc As DataRow In drDocptos
                fechaMov = drDoc("CFECHAEX01").ToString
                If drDoc("CFECHAEX01") > fecha Then
                    BuscarEntParciales(dtDatosEmbarque, drDoc, fecha, drDoc("CFOLIO"), drDoc("CIDMOVIM01"))
                Else
                    If drDoc("cimporte02") = 0 Then
                        BuscarEntParciales(dtDatosEmbarque, drDoc, fecha, drDoc("CFOLIO"), drDoc("CIDMOVIM01"))
                    Else
                        dtDatosEmbarque.ImportRow(drDoc)
                    End If
                End If
            Next
            ' The grid shows only the rows collected above, not the bound, filtered source.
            dgvReporte.DataSource = dtDatosEmbarque

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
