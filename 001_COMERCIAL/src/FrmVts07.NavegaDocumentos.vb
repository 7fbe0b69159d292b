' Steps through a loaded list of shipment documents and prints the one on screen. Both click
' handlers share the 1-based position cont, the labels lblCont and lblFolio, and the table
' dtTotal, and they keep them moving together. cont selects row cont-1 of dtTotal, and mover(cont)
' displays it. Each handler checks a label's caption: one caption means navigate, the other means
' either reload through BackgroundWorker1 or build a report dataset from the grid plus company and
' customer lookups and open it in FrmReportes02. ValorId turns IDs into plain integer text before
' they are joined into query filters.
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps back one document when Label6 reads "atras". Otherwise it resets the form and starts
    ''' an asynchronous reload of the shipments awaiting invoicing.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click, btnAtras.Click
        ProyectoEnProceso()
        If Label6.Text = "atras" Then
            ' Position 1 is the first document, so nothing happens there. This bound check parses
            ' lblCont rather than reading cont.
            If CInt(lblCont.Text) > 1 Then
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
                cont -= 1
                lblCont.Text = cont
                ' The folio label shifts by exactly one in step with cont. For example, going from
                ' position 3 to 2 turns folio 105 into 104.
                lblFolio.Text = CInt(lblFolio.Text) - 1
                mover(cont)
                ' cont is 1-based and dtTotal is 0-based, so position 2 reads row 1. A "1" in that
                ' row's second column marks the document as already invoiced.
                If dtTotal(cont - 1).Item(1).ToString() = "1" Then
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Este documento ya ha sido facturado", 5)
                End If

            End If
        Else
            Label5.Text = "Embarques para Facturar"
            ' Each permission comes from TraeNivel with a numeric code, and CBool turns the result
            ' into an enable flag.
            tsbFactura.Enabled = CBool(TraeNivel("107"))

            TsbGuardar.Enabled = False
            tsbVer.Enabled = CBool(TraeNivel("201"))
            ' Clears every field of the previous document, including lblCont and lblTotal, which
            ' navigation later parses with CInt.
            dgvDocumento.Rows.Clear()
            txtCli.Text = ""
            txtDir.Text = ""
            txtIva.Text = ""
            txtObserv.Text = ""
            txtrfc.Text = ""
            txtSub.Text = ""
            txtTotal.Text = ""
            lblCont.Text = ""
            lblTotal.Text = ""
            Panel3.Visible = CBool(TraeNivel("108"))
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", 6)
            ' The wait message and control lock are applied while the form is empty, before
            ' RunWorkerAsync starts the load.
            IClsLlenaControl.BloqueaControl(Me, 1)
            BackgroundWorker2.Dispose()
            BackgroundWorker1.RunWorkerAsync()
            tsbPedido.Enabled = CBool(TraeNivel("108"))
        End If
    End Sub

    ''' <summary>
    ''' Steps forward when Label7 reads "Siguiente". Otherwise it prints the current document. Any
    ''' exception on either path, including a failed lookup or a non-numeric label, is shown in a
    ''' message box instead of propagating.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click, btnSig.Click
        ProyectoEnProceso()
        Try
            If Label7.Text = "Siguiente" Then
                ' lblTotal holds the document count, so with cont at 5 of 5 nothing changes.
                If cont < CInt(lblTotal.Text) Then
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
                    cont += 1
                    lblCont.Text = cont
                    lblFolio.Text = CInt(lblFolio.Text) + 1
                    mover(cont)
                    Dim estatus = dtTotal(cont - 1).Item(0).ToString()
                    ' Uses the same invoiced check as the backward path, on row cont-1.
                    If dtTotal(cont - 1).Item(1).ToString() = "1" Then
                        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Este documento ya ha sido facturado", 1)
                    End If
                End If
            Else
                Dim ClientesSql As String
                Dim ClientesCmpx As String
                Dim ClientesCmpy As String
                ' Only these three query parts depend on this test. The later lookups compare
                ' sTipoSistema against a different value.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ClientesSql = "Cnombrec01,Cciudad,Cmunicipio,Cestado,Ccodigop01"
                    ClientesCmpx = "mgw10002 INNER JOIN mgw10011 ON cidclien01=cidcatal01"
                    ClientesCmpy = "WHERE ctipodir01=0 AND ctipocat01=1 AND cidclien01=" & ValorId(idcliente) & ""
                Else
                    ClientesSql = "CNOMBRECALLE,CCIUDAD,CMUNICIPIO,CESTADO,CCODIGOPOSTAL"
                    ClientesCmpx = "admClientes M2 INNER JOIN admDomicilios M11 ON CIDCLIENTEPROVEEDOR=CIDCATALOGO"
                    ClientesCmpy = "WHERE CTIPODIRECCION=0 AND CTIPOCATALOGO=1 AND CIDCLIENTEPROVEEDOR=" & ValorId(idcliente) & ""
                End If
                Dim strPersona As String
                ' Asks once for the name of the person who processed the document, and that name
                ' is repeated on every report row. Cancelling yields an empty string.
                strPersona = InputBox("Procesado por: ", "", "", 1200, 6700)

                Dim RfcEmp As String
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    RfcEmp = IClsDevuelveDts.DevuelveValor("CRFCEMPRESA", "admParametros", "", "S")
                Else
                    RfcEmp = IClsDevuelveDts.DevuelveValor("Crfcempr01", "Mgw10000", "", "S")
                End If

                Dim dir As String
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Builds the company address as one string, with a carriage return between the
                    ' street line and the municipality, state and country line. Each branch uses
                    ' its own SQL dialect's trim and character functions.
                    dir = IClsDevuelveDts.DevuelveValor("RTRIM(LTRIM(CNOMBRECALLE))+' No. '+ RTRIM(LTRIM(CNUMEROEXTERIOR))+'  Col. '+ RTRIM(LTRIM(Ccolonia))+' C.P '+ RTRIM(LTRIM(CCODIGOPOSTAL)) + CHAR(13) + RTRIM(LTRIM(CMUNICIPIO)) + ' ' + RTRIM(LTRIM(CESTADO)) + ' ' + RTRIM(LTRIM(CPAIS))",
                                                       "admDomicilios", "WHERE CTIPOCATALOGO=4", "S").Trim()
                Else
                    dir = IClsDevuelveDts.DevuelveValor("TRIM(Cnombrec01) +' No. ' + TRIM(Cnumeroe01) + '  Col. ' + TRIM(Ccolonia) + ' C.P ' + TRIM(Ccodigop01) + CHR(13) + TRIM(Cmunicipio) + ' ' + TRIM(Cestado) + ' ' + TRIM(Cpais)",
                                                        "mgw10011", "WHERE ctipocat01=4", "S").Trim()
                End If

                Dim Tel As String
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Joins the four phone columns with carriage returns, so each number prints on
                    ' its own line.
                    Tel = IClsDevuelveDts.DevuelveValor("CTELEFONO1 + char(13) + Ctelefono2 + char(13) + Ctelefono3 + char(13) + Ctelefono4", "admDomicilios",
                                                        "WHERE CTIPOCATALOGO=4", "S").Trim()
                Else
                    Tel = IClsDevuelveDts.DevuelveValor("Ctelefono1 + chr(13) + Ctelefono2 + chr(13) + Ctelefono3 + chr(13) + Ctelefono4", "mgw10011",
                                                        "WHERE ctipocat01=4", "S").Trim()
                End If

                ' The reads of dtDir(0) below assume at least one customer address row. With none,
                ' the indexer throws and the Catch shows the error.
                Dim dtDir As DataTable = IClsDevuelveDts.DevuelveDTS(ClientesSql, ClientesCmpx, ClientesCmpy, 0).Tables(0)

                Dim DtsRpt As New DtsReportes
                Dim repLegal As Object
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    repLegal = Trim(IClsDevuelveDts.DevuelveValor("CREPRESENTANTELEGAL", "admParametros", "", "S"))
                Else
                    repLegal = Trim(IClsDevuelveDts.DevuelveValor("Creprese01", "mgw10000", "", "S"))
                End If

                Dim obj As String
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    obj = Trim(IClsDevuelveDts.DevuelveValor("Valor", "admDatosAddenda", "WHERE idaddenda=30 AND tipocat=1 AND numcampo=4 AND Idcat=2", "S"))
                Else
                    obj = Trim(IClsDevuelveDts.DevuelveValor("Valor", "mgw10046", "WHERE idaddenda=30 AND tipocat=1 AND numcampo=4 AND Idcat=2", "S"))
                End If

                ' Adds one report row per grid row. Customer, company, totals and footer fields
                ' are copied into every row, so document-level data travels with each line. An
                ' empty grid yields a report with no rows.
                For fila As Integer = 0 To dgvDocumento.RowCount - 1
                    Dim noParte As String
                    Dim idOc As String
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        ' The part number and purchase order come from addenda values keyed by IDs
                        ' held in grid cells, which ValorId converts first. The cells used differ
                        ' between the two branches.
                        noParte = Trim(IClsDevuelveDts.DevuelveValor("Valor", "admDatosAddenda", "WHERE idaddenda=30 AND tipocat=2 AND numcampo=1 AND Idcat=" & ValorId(dgvDocumento.Item("cans", fila).Value), "S"))
                        idOc = Trim(IClsDevuelveDts.DevuelveValor("Valor", "admDatosAddenda", "WHERE idaddenda=30 AND tipocat=5 AND numcampo=1 AND Idcat=" & ValorId(dgvDocumento.Item("medida", fila).Value), "S"))
                    Else
                        noParte = Trim(IClsDevuelveDts.DevuelveValor("Valor", "mgw10046", "WHERE idaddenda=30 AND tipocat=2 AND numcampo=1 AND Idcat=" & ValorId(dgvDocumento.Item("CartonNo", fila).Value), "S"))
                        idOc = Trim(IClsDevuelveDts.DevuelveValor("Valor", "mgw10046", "WHERE idaddenda=30 AND tipocat=5 AND numcampo=1 AND Idcat=" & ValorId(dgvDocumento.Item("cans", fila).Value), "S"))
                    End If

                    Dim RowRptDetalle As DtsReportes.dttReportesRow
                    RowRptDetalle = DtsRpt.dttReportes.NewdttReportesRow
                    RowRptDetalle.Col1 = Convert.ToString(txtCli.Text)
                    RowRptDetalle.Col2 = Convert.ToString(Trim(dtDir(0).Item("Cnombrec01").ToString))
                    RowRptDetalle.Col3 = Convert.ToString(Trim(dtDir(0).Item("Cciudad").ToString) + ", " + Trim(dtDir(0).Item("Cmunicipio").ToString))
                    RowRptDetalle.Col4 = Convert.ToString(Trim(dtDir(0).Item("Cestado").ToString))
                    RowRptDetalle.Col5 = Convert.ToString(Trim(dtDir(0).Item("Ccodigop01").ToString))
                    RowRptDetalle.Col7 = Convert.ToString(lblFolio.Text)
                    RowRptDetalle.Col6 = Convert.ToString(txtrfc.Text)
                    ' Keeps only the first 10 characters of fechaFac.
                    RowRptDetalle.Col8 = Convert.ToString(Mid(fechaFac, 1, 10))
                    RowRptDetalle.Col10 = Convert.ToString(strPersona)
                    RowRptDetalle.Col11 = Convert.ToString(repLegal)
                    ' Formats the quantity with decCantidad decimals and no leading zero,
                    ' parentheses or grouping. With two decimals, 0.5 prints ".50" and 1234.5
                    ' prints "1234.50".
                    RowRptDetalle.Col12 = FormatNumber(Convert.ToString(dgvDocumento.Item("cant", fila).Value), decCantidad, False, False, False)
                    RowRptDetalle.Col13 = Convert.ToString(dgvDocumento.Item("descrip", fila).Value)
                    RowRptDetalle.Col14 = Convert.ToString(dgvDocumento.Item("precio", fila).Value)
                    RowRptDetalle.Col15 = Convert.ToString(dgvDocumento.Item("importe", fila).Value)
                    RowRptDetalle.Col16 = Convert.ToString(txtSub.Text)
                    RowRptDetalle.Col17 = Convert.ToString(txtIva.Text)
                    ' The total is parsed to Double and written back in the current culture's
                    ' default format. An empty or non-numeric total throws here.
                    RowRptDetalle.Col18 = CDbl(Convert.ToString(txtTotal.Text)).ToString()
                    RowRptDetalle.Col19 = Convert.ToString("No de Parte: " & noParte)
                    RowRptDetalle.Col20 = Convert.ToString("OC: " + idOc)
                    RowRptDetalle.Col21 = Convert.ToString(obj)
                    RowRptDetalle.Col22 = Convert.ToString(lblGli1.Text)
                    RowRptDetalle.Col23 = Convert.ToString(lblGli2.Text)
                    RowRptDetalle.Col24 = Convert.ToString(lblGli3.Text)
                    RowRptDetalle.Col25 = Convert.ToString(Trim(moneda))
                    RowRptDetalle.Col26 = Convert.ToString(Trim(lblSerie.Text))
                    RowRptDetalle.Col27 = Convert.ToString(Trim(monedaDescrip))
                    RowRptDetalle.Col9 = Convert.ToString(Trim(FrmPrincipal.PNomEmpresa))
                    RowRptDetalle.Col28 = Convert.ToString(Trim(RfcEmp))
                    RowRptDetalle.Col29 = Convert.ToString(Trim(dir))
                    RowRptDetalle.Col30 = Convert.ToString(Trim(Tel))
                    DtsRpt.dttReportes.AdddttReportesRow(RowRptDetalle)
                Next

                Dim FrpRptDocumento As FrmReportes02
                ' Binds the report definition to the filled table under the data source name it
                ' expects. No image table is passed.
                FrpRptDocumento = New FrmReportes02("rptVts07.rdlc", _
                                           "dtsReportes_dttReportes", _
                                           DtsRpt.Tables(0), _
                                           "DtsReportes_dttImagen", Nothing)
                ' Parameters are added after construction and before Show.
                FrpRptDocumento.addParametros("Total", Convert.ToString(txtTotal.Text))

                Dim direc As String
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Builds a second company address for the report header parameter, formatted
                    ' with commas. It is separate from the address stored in Col29.
                    direc = IClsDevuelveDts.DevuelveValor("RTRIM(LTRIM(Cnombrecalle)) + ' ' + RTRIM(LTRIM(Cnumeroexterior)) + ', Col ' + RTRIM(LTRIM(Ccolonia)) + ', CP ' + CCODIGOPOSTAL + CHAR(13) + RTRIM(LTRIM(Cmunicipio)) + ', ' + RTRIM(LTRIM(cestado))", "admDomicilios", "WHERE CTIPOCATALOGO=4", "S").Trim
                Else
                    direc = IClsDevuelveDts.DevuelveValor("ALLTRIM(Cnombrec01) + ' ' + ALLTRIM(Cnumeroe01) + ', Col ' + ALLTRIM(Ccolonia) + ', CP ' + Ccodigop01 + CHR(13) + ALLTRIM(Cmunicipio) + ', ' + ALLTRIM(cestado)", "mgw10011", "WHERE ctipocat01=4", "S").Trim
                End If

                FrpRptDocumento.addParametros("DirEmp", direc)
                FrpRptDocumento.addParametros("NombreEmp", FrmPrincipal.PNomEmpresa)


                ' Opens the report without blocking, with this form as its owner.
                FrpRptDocumento.Show(Me)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns an ID into plain integer text using the invariant culture, so only digits and an
    ''' optional minus sign reach the joined SQL. For example, "42" gives "42" and Nothing gives
    ''' "0". Non-numeric text throws FormatException, which the caller's Try reports.
    ''' </summary>
    Private Shared Function ValorId(valor As Object) As String
        Return Convert.ToInt64(valor, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
