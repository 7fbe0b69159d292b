' When the order-number box loses focus, the form looks the folio up in the in-memory dtDocumento
' table, then either clears the form through limpia or fills it through llenar. llenar joins
' dtDocumento to dtProducto by product id, takes header data from the first joined row and adds
' one grid row per joined row. It then queries addresses, shipping tracking, client code, balances
' and credit limit through IClsDevuelveDts. The table and column names depend on whether
' OdbConnection.sTipoSistema is "AdminPAQ". The form fields idCli and idDetalle are set during the
' fill, and every error is shown in a message box instead of being raised.
Imports System.Data.Odbc

Partial Public Class FrmTes01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects dtDocumento and dtProducto to be loaded already and TxtNoPedido to hold a folio that
    ''' the caller has checked exists.
    ''' </summary>
    Private Sub llenar()
        ' Stays at its default 0 unless a first joined row is read, so a folio with no lines
        ' counts as not fulfilled.
        Dim BytSurtido As Byte
        Try

            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Proceso Activo... espere un momento", 3)
            ' The whole fill runs on the UI thread, so Refresh forces the "Proceso Activo" message
            ' to paint before the queries block the form.
            Me.Refresh()

            Dim IntConPartidas As Integer
            Dim dtDatos As DataTable
            ' Resetting the totals first keeps a folio with no joined rows from showing the
            ' previous order's amounts.
            TxtNeto.Text = "0.0"
            TxtImpuesto.Text = "0.0"
            TxtTotal.Text = "0.0"

            'BAJO NIVEL
            '----------

            Dim pedidos = From pedido In dtDocumento, producto In dtProducto _
                        Where pedido("CIDPRODU01") = producto("CIDPRODU01") AndAlso pedido("Cfolio") = TxtNoPedido.Text _
                        Select pedido, producto
            ' The grid is cleared right after, so this counter is both the number of lines read
            ' and the index of the grid row just added.
            IntConPartidas = 0
            DgvPedidos.Rows.Clear()
            txtPwd.Enabled = True
            ' The join query is deferred and only runs here, when it is enumerated.
            For Each Ped In pedidos
                ' Header, address and fulfilment data are read once, from the first joined row
                ' only.
                If IntConPartidas = 0 Then
                    TxtFecha.Text = Date.Parse(Ped.pedido("Cfecha").ToString())
                    idCli = Ped.pedido("cidclien01").ToString()
                    TxtNombre.Text = Ped.pedido("Crazonso01").ToString
                    TxtRfc.Text = Ped.pedido("crfc").ToString
                    TxtFechaVen.Text = Date.Parse(Ped.pedido("Cfechave01").ToString())
                    TxtNeto.Text = FormatNumber(Ped.pedido("Cneto").ToString(), decPrecio, TriState.True, 0, 0)
                    TxtImpuesto.Text = FormatNumber(Ped.pedido("Cimpuesto1").ToString(), decPrecio, TriState.True, 0, 0)
                    TxtTotal.Text = FormatNumber(Ped.pedido("ctotal").ToString(), decPrecio, TriState.True, 0, 0)
                    idDetalle = Ped.pedido("CIDDOCUM01").ToString()

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The address loop reads fields by position, so both queries list the same
                        ' fields in the same order, with the address type at index 7.
                        dtDatos = IClsDevuelveDts.DevuelveDTS("CNOMBREC01,CCOLONIA,Cnumeroe01,Ccodigop01,CCIUDAD,cestado,CPAIS,ctipodir01", "MGW10011", "WHERE CIDCATAL01=" & Ped.pedido("cidclien01").ToString).Tables(0)
                    Else
                        dtDatos = IClsDevuelveDts.DevuelveDTS("CNOMBRECALLE,CCOLONIA,CNUMEROEXTERIOR,CCODIGOPOSTAL,CCIUDAD,CESTADO,CPAIS,CTIPODIRECCION", "admDomicilios", "WHERE CIDCATALOGO=" & Ped.pedido("cidclien01").ToString).Tables(0)
                    End If

                    For i As Integer = 0 To dtDatos.Rows.Count - 1
                        ' Type "1" fills TxtDirCli and any other type fills TxtDirEnv; with
                        ' several rows of one type, the last one wins. For example, street
                        ' "Juarez", suburb "Centro", number "12", postcode "64000", city
                        ' "Monterrey", state "NL" and country "Mexico" give "Juarez Centro,No.
                        ' 12,C.P. 64000 NL, Monterrey, Mexico".
                        If dtDatos.Rows(i).Item(7) = "1" Then
                            TxtDirCli.Text = Trim(dtDatos.Rows(i).Item(0).ToString) +
                                        " " + Trim(dtDatos.Rows(i).Item(1).ToString) +
                                        ",No. " + Trim(dtDatos.Rows(i).Item(2).ToString) +
                                        ",C.P. " + Trim(dtDatos.Rows(i).Item(3).ToString) +
                                        " " + Trim(dtDatos.Rows(i).Item(5).ToString) +
                                        ", " + Trim(dtDatos.Rows(i).Item(4).ToString) +
                                        ", " + Trim(dtDatos.Rows(i).Item(6).ToString)
                        Else
                            ' Unlike the client address, this one places the city (Item 4) before
                            ' the state (Item 5).
                            TxtDirEnv.Text = Trim(dtDatos.Rows(i).Item(0).ToString) +
                                        " " + Trim(dtDatos.Rows(i).Item(1).ToString) +
                                        ",No. " + Trim(dtDatos.Rows(i).Item(2).ToString) +
                                        ",C.P. " + Trim(dtDatos.Rows(i).Item(3).ToString) +
                                        " " + Trim(dtDatos.Rows(i).Item(4).ToString) +
                                        ", " + Trim(dtDatos.Rows(i).Item(5).ToString) +
                                        ", " + Trim(dtDatos.Rows(i).Item(6).ToString)
                        End If

                    Next


                    'CHECA TOTAL SURTIDO O NO
                    If CDbl(Ped.pedido("cunidade01").ToString) <= 0.001 Then 'Surtido
                        ' cunidade01 holds the pending units: none left (up to 0.001 of floating
                        ' residue) means fulfilled. Only the first row is checked.
                        BytSurtido = 1
                    Else
                        BytSurtido = 0
                    End If

                End If


                ' Rows.Add appends an empty row, which is then filled by index; column 1 is never
                ' set here.
                DgvPedidos.Rows.Add()
                DgvPedidos.Rows(IntConPartidas).Cells(0).Value = Trim(Ped.producto("Ccodigop01").ToString())
                DgvPedidos.Rows(IntConPartidas).Cells(2).Value = Trim(Ped.producto("Cnombrep01").ToString())
                DgvPedidos.Rows(IntConPartidas).Cells(3).Value = FormatNumber(Ped.pedido("Cunidades").ToString(), decCantidad, TriState.True, 0, 0)
                DgvPedidos.Rows(IntConPartidas).Cells(4).Value = FormatNumber(Ped.pedido("Cprecio").ToString(), decPrecio, TriState.True, 0, 0)
                DgvPedidos.Rows(IntConPartidas).Cells(5).Value = FormatNumber(Ped.pedido("CNETO1").ToString(), decPrecio, TriState.True, 0, 0)
                DgvPedidos.Rows(IntConPartidas).Cells(6).Value = FormatNumber(Ped.pedido("CTOTAL1").ToString(), decPrecio, TriState.True, 0, 0)
                DgvPedidos.Rows(IntConPartidas).Cells(7).Value = Ped.pedido("Cretenci01").ToString()
                'DgvPedidos.Rows(IntConPartidas).Cells(8).Value = FormatNumber(Ped.pedido("CEXISTENCIA").ToString(), decPrecio, TriState.True, 0, 0)
                DgvPedidos.Rows(IntConPartidas).Cells(8).Value = Trim(Ped.pedido("Cimporte01").ToString())
                ' Keeps only the first 10 characters of the expiry date's string form.
                DgvPedidos.Rows(IntConPartidas).Cells(9).Value = Mid(Ped.pedido("Cfechaex01").ToString(), 1, 10)
                DgvPedidos.Rows(IntConPartidas).Cells(10).Value = Trim(Ped.pedido("Cobserva01").ToString())

                IntConPartidas += 1
            Next

            'OBTIENE DATOS DE SALIDA
            dtDatos = IClsDevuelveDts.DevuelveDTS("E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio", "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado ", "WHERE ctipodoc=10 and Cfolio=" & Val(TxtNoPedido.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " and tipodoc='P'").Tables(0)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                TxtCodigo.Text = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "mgw10002", "WHERE  Cidclien01=" & idCli, "S")
            Else
                TxtCodigo.Text = IClsDevuelveDts.DevuelveValor("CCODIGOCLIENTE", "admClientes", "WHERE  CIDCLIENTEPROVEEDOR=" & idCli, "S")
            End If

            ' A fulfilled order shows "Surtido!!!" with an empty status; otherwise the status
            ' shows the tracking Clave.
            If BytSurtido = 1 Then
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Surtido!!!", 1)
                LblEdo.Text = ""
            Else
                LblEdo.Text = Trim(dtDatos.Rows(0).Item(0)) 'Edo de Salida
            End If

            Dim txtNoTarima As Integer
            txtNoTarima = dtDatos.Rows(0).Item(1)

            'DESHABILITA EMBARQUE
            If BytSurtido = 0 Then
                ' The 1 and 0 are converted to True and False, so the shipping button is enabled
                ' only for unfulfilled orders.
                TstEmbarque.Enabled = 1
            Else
                TstEmbarque.Enabled = 0
            End If

            'SACA SALDOS SEGUN NATURALEZA
            Dim saldo As String = ""
            Dim saldoCliIni As Double
            ' Sums the totals of the client's non-cancelled nature-1 documents up to the server
            ' date. The AdminPAQ branch writes the date as a {^yyyy/MM/dd} literal, the other
            ' branch as a 'yyyyMMdd' string.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                saldo = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ", "WHERE ccancelado =0 AND cidclien01 =" & idCli & " and cnatural01=1 AND cfecha <= {^" & Format(IClsLlenaControl.FechaServer(), "yyyy/MM/dd") & "}", "S")
            Else
                saldo = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "admDocumentos", "WHERE ccancelado =0 AND CIDCLIENTEPROVEEDOR =" & idCli & " and CNATURALEZA=1 AND cfecha <= '" & Format(IClsLlenaControl.FechaServer(), "yyyyMMdd") & "'", "S")
            End If
            ' An empty or "NULL" result means no documents and gives 0; any other text is
            ' converted to Double implicitly.
            If saldo = "" Or saldo = "NULL" Then
                saldoCliIni = 0.0
            Else
                saldoCliIni = saldo
            End If


            Dim saldoCliFin As Double

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                saldo = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ", "WHERE ccancelado =0 AND cidclien01 =" & idCli & " and cnatural01=0 AND cfecha <= {^" & Format(IClsLlenaControl.FechaServer(), "yyyy/MM/dd") & "}", "S")
            Else
                saldo = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "admDocumentos", "WHERE ccancelado =0 AND CIDCLIENTEPROVEEDOR=" & idCli & " and CNATURALEZA=0 AND cfecha <= '" & Format(IClsLlenaControl.FechaServer(), "yyyyMMdd") & "'", "S")
            End If
            If saldo = "" Or saldo = "NULL" Then
                saldoCliFin = 0.0
            Else
                saldoCliFin = saldo
            End If

            ' Balance = nature-0 sum + this order's total − nature-1 sum, for example 5000 + 1160
            ' − 2000 = 4160. The order total is converted implicitly from its formatted text.
            saldoCliFin = saldoCliFin + TxtTotal.Text - saldoCliIni

            Dim LiCreClie As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                LiCreClie = IClsDevuelveDts.DevuelveValor("climitec01", "mgw10002", "WHERE cidclien01 =" & idCli, "S")
            Else
                LiCreClie = IClsDevuelveDts.DevuelveValor("CLIMITECREDITOCLIENTE", "admClientes", "WHERE CIDCLIENTEPROVEEDOR =" & idCli, "S")
            End If

            ' A "NULL" limit becomes the string "0", so FormatCurrency still receives a number.
            If LiCreClie = "NULL" Then
                LiCreClie = 0
            End If

            'SALDO A FAVOR
            Label16.Text = FormatCurrency(LiCreClie, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            Label17.Text = FormatCurrency(saldoCliFin, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' The final Mensaje call with empty text replaces the progress message, and a document
            ' that produced no grid lines is then reported as corrupt.
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 9)
            If IntConPartidas = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "El documento esta corrupto checar si tiene partidas", 2)
            End If

        Catch ex As Exception
            ' Controls keep whatever was filled before the failure.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empty text does nothing, so clearing the box never triggers a lookup.
    ''' </summary>
    Private Sub TxtNoPedido_LostFocus(sender As Object, e As EventArgs) Handles TxtNoPedido.LostFocus
        Try
            If TxtNoPedido.Text <> "" Then
                Dim pedidos = From pedido In dtDocumento
                              Where pedido("Cfolio") = TxtNoPedido.Text

                ' Count enumerates the query, matching Cfolio against the typed text.
                If pedidos.Count = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "El número de pedido no existe", 7)
                    limpia()
                Else
                    llenar()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CmbTipoDoc_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' limpia resets the form after an unknown folio.
    ''' </summary>
    Private Sub limpia()


        ' The explicit resets that follow set these controls whatever limpiarControl leaves in
        ' them. The totals get three decimals here, while llenar uses one.
        IClsLlenaControl.limpiarControl(Me, False)
        DgvPedidos.Rows.Clear()
        LblEdo.Text = ""

        TxtNeto.Text = "0.000"
        TxtImpuesto.Text = "0.000"
        TxtTotal.Text = "0.000"
        ' Clearing the folio means the next focus loss finds empty text and does nothing.
        TxtNoPedido.Text = ""
    End Sub
End Class
