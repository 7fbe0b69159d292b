' Loads an existing sales document chosen through a search dialog, lists pending orders, tracks
' currency changes and fills the series for the selected document concept. Every catalogue lookup
' branches on OdbConnection.sTipoSistema, using the mgw100xx tables for "AdminPAQ" and the adm
' tables otherwise, with column aliases so later code reads the same column names either way. The
' search is set up through shared OdbConnection fields (GCampo1 to GCampo3, Gtabla, GCondicion)
' before BuscaF3 runs, and the chosen id is read back from FrmGen002_Busquedas.Gidentificador into
' txt1. A currency change hands the work to BackgroundWorker1. Each handler catches its own
' exceptions and shows the message.
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Transactions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Bson
Imports Microsoft.ReportingServices
Imports Microsoft.Reporting.WinForms
Imports System.Math
Imports System.Net.Http

Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub tsbVer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbVer.Click
        Try
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2)
            tsbFactura.Enabled = False
            tsbPedido.Enabled = False
            Dim tipoDocumento As String
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' Apostrophes in the concept name are doubled so they stay inside the SQL string
                ' literal.
                tipoDocumento = IClsDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "WHERE CNOMBRECONCEPTO ='" & cmbTipo.Text.Replace("'", "''") & "'", "S")
            Else
                tipoDocumento = IClsDevuelveDts.DevuelveValor("cidconce01", "Mgw10006", "WHERE Cnombrec01 ='" & cmbTipo.Text.Replace("'", "''") & "'", "S")
            End If
            Panel11.Visible = True
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "STR(cfolio)"
                OdbConnection.GCampo2 = "crazonso01"
                OdbConnection.GCampo3 = "Ciddocum01"
                OdbConnection.Gtabla = "mgw10008"
                ' The condition keeps only uncancelled documents of the current opc and the
                ' selected concept, and it is left open with a trailing AND.
                OdbConnection.GCondicion = "WHERE ciddocum02=" & opc & " AND Ccancelado=0 AND CidConce01=" & cmbTipo.SelectedValue & " AND "
            Else
                OdbConnection.GCampo1 = "STR(cfolio)"
                OdbConnection.GCampo2 = "CRAZONSOCIAL"
                OdbConnection.GCampo3 = "CIDDOCUMENTO"
                OdbConnection.Gtabla = "admDocumentos"
                OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE=" & opc & " AND Ccancelado=0 AND CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue & " AND "
            End If
            IClsConfiguraControl.BuscaF3(txt1, 0, 0, Nothing)
            ' An empty Gidentificador means nothing was picked, which the check on txt1 below
            ' handles.
            txt1.Text = FrmGen002_Busquedas.Gidentificador
            Panel11.Visible = False
            Panel3.Visible = False
            ' Setting Checked from code raises CheckedChanged but not Click, so the Click handler
            ' is called directly to refresh the lblGli texts.
            chkGli.Checked = True
            chkGli_Click(chkGli, System.EventArgs.Empty)

            ' With no selection, the search panel comes back and the order and invoice buttons are
            ' enabled again, undoing the disabling at the start.
            If txt1.Text <> "" Then
                Dim dt As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The join returns one row per movement with the header columns repeated, so
                    ' dt(0) is enough for the header fields. CLng throws on non-numeric text, and
                    ' a document with no movements leaves dt empty, so dt(0) throws; both end in
                    ' the message box.
                    dt = IClsDevuelveDts.DevuelveDTS("M8.Cfolio,M8.Cidclien01,M8.Crazonso01,M8.Crfc,M8.Cneto,M8.Cimpuesto1,M8.Ctotal,M8.Ctotalun01,M5.Ccodigop01,M5.Cnombrep01,M10.Cunidades,M10.Cprecio,M10.Cneto,M8.Cfecha,M5.Cidprodu01,M10.Cidmovim01,M8.CidMoneda,M8.Cseriedo01", "mgw10008 as M8 INNER JOIN mgw10010 as M10 ON M8.ciddocum01=M10.ciddocum01 INNER JOIN mgw10005 as M5 ON M10.CidProdu01=M5.CidProdu01", "WHERE M8.Ciddocum01=" & CLng(txt1.Text), 0).Tables(0)
                Else
                    ' The aliases match the AdminPAQ column names, so everything from here on
                    ' reads one set of names on both systems.
                    dt = IClsDevuelveDts.DevuelveDTS("M8.Cfolio,M8.CIDCLIENTEPROVEEDOR as Cidclien01,M8.CRAZONSOCIAL as Crazonso01,M8.Crfc,M8.Cneto,M8.Cimpuesto1,M8.Ctotal,M8.CTOTALUNIDADES as Ctotalun01,M5.CCODIGOPRODUCTO as Ccodigop01,M5.CNOMBREPRODUCTO as Cnombrep01,M10.Cunidades,M10.Cprecio,M10.Cneto,M8.Cfecha,M5.CIDPRODUCTO as Cidprodu01,M10.CIDMOVIMIENTO as Cidmovim01,M8.CidMoneda,M8.CSERIEDOCUMENTO as Cseriedo01", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO INNER JOIN admProductos as M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO", "WHERE M8.CIDDOCUMENTO=" & CLng(txt1.Text), 0).Tables(0)
                End If

                Dt1.DataSource = dt
                lblFolio.Text = dt(0)("Cfolio").ToString
                lblSerie.Text = dt(0)("Cseriedo01").ToString
                txtCli.Text = dt(0)("Crazonso01").ToString
                txtrfc.Text = dt(0)("Crfc").ToString
                ' FormatNumber rounds to decPrecio decimals and groups digits by the current
                ' culture, e.g. 1234.5 with decPrecio = 2 becomes 1,234.50.
                txtSub.Text = FormatNumber(dt(0)("Cneto").ToString, decPrecio)
                txtIva.Text = FormatNumber(dt(0)("Cimpuesto1").ToString, decPrecio)
                txtTotal.Text = FormatNumber(dt(0)("Ctotal").ToString, decPrecio)
                ' idcliente and fechaFac are form fields and keep this document's client and date
                ' after the handler ends.
                idcliente = dt(0)("Cidclien01").ToString
                fechaFac = dt(0)("Cfecha").ToString
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The same CidMoneda gives both the currency description and its plural form.
                    moneda = Trim(IClsDevuelveDts.DevuelveValor("Cdescrip01", "mgw10034", "WHERE Cidmoneda=" & dt(0)("CidMoneda").ToString, "S"))
                    monedaDescrip = Trim(IClsDevuelveDts.DevuelveValor("Cplural", "mgw10034", "WHERE Cidmoneda=" & dt(0)("CidMoneda").ToString, "S"))
                Else
                    moneda = Trim(IClsDevuelveDts.DevuelveValor("CDESCRIPCIONPROTEGIDA", "admMonedas", "WHERE Cidmoneda=" & dt(0)("CidMoneda").ToString, "S"))
                    monedaDescrip = Trim(IClsDevuelveDts.DevuelveValor("Cplural", "admMonedas", "WHERE Cidmoneda=" & dt(0)("CidMoneda").ToString, "S"))
                End If

                ' The grid is cleared first, so each added row's index equals x and the
                ' Item(column, x) writes land on that new row.
                dgvDocumento.Rows.Clear()

                For x As Integer = 0 To dt.Rows.Count - 1
                    dgvDocumento.Rows.Add()
                    ' Column 0 is a 1-based line number. Columns 6 and 7 hold the movement and
                    ' product ids for each line.
                    dgvDocumento.Item(0, x).Value = x + 1
                    dgvDocumento.Item(1, x).Value = Trim(dt(x)("Ccodigop01").ToString)
                    dgvDocumento.Item(2, x).Value = Trim(dt(x)("Cnombrep01").ToString)
                    dgvDocumento.Item(3, x).Value = FormatNumber(Trim(dt(x)("Cunidades").ToString), decCantidad)
                    dgvDocumento.Item(4, x).Value = FormatNumber(Trim(dt(x)("Cprecio").ToString), decPrecio)
                    ' Cneto1 is the line amount M10.Cneto. The select list has two Cneto columns,
                    ' and the second one takes a numeric suffix when the result is filled into a
                    ' table.
                    dgvDocumento.Item(5, x).Value = FormatNumber(Trim(dt(x)("Cneto1").ToString), decPrecio)
                    dgvDocumento.Item(6, x).Value = Trim(dt(x)("Cidmovim01").ToString)
                    dgvDocumento.Item(7, x).Value = Trim(dt(x)("Cidprodu01").ToString)
                Next

                ' Setting SelectedValue from code does not raise SelectionChangeCommitted, so
                ' loading a document does not start the background recalculation.
                cmbMonedas.SelectedValue = CInt(dt(0)("CidMoneda").ToString)
                ' These lines switch the form's captions and button images to the
                ' consulted-invoice mode: print, cancel and exit.
                bdi.Text = "Consulta de Facturas"
                btnSig.Visible = True
                Label7.Visible = True
                Label8.Visible = False
                Label11.Visible = False
                PictureBox4.Image = My.Resources.Can_Pedido
                Button2.Image = My.Resources.Can_Pedido
                PictureBox1.Image = My.Resources.print2
                btnSig.Image = My.Resources.print2
                btnAtras.Image = My.Resources.salir
                Label7.Text = "Imprimir"
                Label5.Text = "Cancelar"
                Label6.Text = "Salir"
            Else
                Panel3.Visible = True
                tsbFactura.Enabled = True
                tsbPedido.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbMonedas_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonedas.SelectionChangeCommitted
        Try
            ' idMoneda is stored before the worker starts. RunWorkerAsync throws if the worker is
            ' still busy, and that exception ends in the message box.
            idMoneda = CInt(cmbMonedas.SelectedValue)
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", 3)
            IClsLlenaControl.BloqueaControl(Me, True)
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub chkGli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGli.CheckedChanged

    End Sub

    ''' <summary>
    ''' Only a user click raises Click, so tsbVer_Click calls this handler itself after setting
    ''' Checked. The two states choose between fixed sets of three label texts.
    ''' </summary>
    Private Sub chkGli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGli.Click

        If chkGli.Checked = True Then
            lblGli1.Text = "D. FINAL 2000"
            lblGli2.Text = "REF. IVA 2673/14/PT"
            lblGli3.Text = "VENDEDOR 3BX"
        Else
            lblGli1.Text = "D. FINAL 251"
            lblGli2.Text = "REF. IVA 25737/14/PT"
            lblGli3.Text = "Clav. SOLICITANTE 2931"
        End If

    End Sub

    Private Sub tsbPedido_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPedido.Click
        Try
            bdi.Text = "Pedidos para Facturar"
            dgvFacturasP.Rows.Clear()
            dgvFacturasP.Columns(0).HeaderText = "Pedidos"
            dgvFacturasP.Columns(3).HeaderText = "Cliente"
            dgvFacturasP.Columns(4).HeaderText = "Fecha"

            ' Rows with Cenviado = 0 from the dtDocumento table already held by the form are
            ' projected to folio, client and date.
            Dim pedidos = From pedido In dtDocumento
                    Where pedido("Cenviado") = 0
                    Select folio = pedido("Cfolio"), cliente = pedido.Field(Of Object)("Crazonso01"), fecha = pedido.Field(Of Object)("Cfecha")

            Dim i As Integer = 0
            Dim folioAnt As String = Nothing

            ' A row is added only when the folio differs from the one just before it, so only
            ' consecutive rows of one folio collapse. For folios 5, 5, 7 the grid gets 5 and 7.
            ' Because Nothing compares equal to an empty string, a blank first folio is skipped.
            For Each pedido In pedidos
                If (folioAnt <> pedido.folio.ToString.Trim) Then
                    dgvFacturasP.Rows.Add()
                    dgvFacturasP.Item(0, i).Value = pedido.folio.ToString.Trim
                    dgvFacturasP.Item(3, i).Value = pedido.cliente.ToString.Trim
                    ' CDate parses the date text, so a value that is not a date throws and ends in
                    ' the message box.
                    dgvFacturasP.Item(4, i).Value = FormatDateTime(CDate(pedido.fecha.ToString.Trim), DateFormat.ShortDate)
                    ' Column 7 starts as False on every listed order.
                    dgvFacturasP.Item(7, i).Value = False
                    folioAnt = pedido.folio.ToString.Trim
                    i = i + 1
                End If
            Next
            ' tipoFactura records that the grid now lists orders rather than invoices.
            tipoFactura = "pedido"
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2)
            If dgvFacturasP.RowCount = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No hay pedidos para facturar", 2)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        Try
            ' Nothing is looked up while the combo has no items.
            If cmbTipo.Items.Count > 0 Then

                Dim Facele As Integer
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Cverfacele decides where the default series comes from: 1 or 3 read the
                    ' concept's own default-series column, and 2 reads the digital folio table by
                    ' concept id. Any other value leaves txtserie as it was. CInt throws on an
                    ' empty result, which ends in the message box.
                    Facele = CInt(IClsDevuelveDts.DevuelveValor("Cverfacele", "mgw10006", "WHERE Cidconce01=" & cmbTipo.SelectedValue, "S").Trim)
                Else
                    Facele = CInt(IClsDevuelveDts.DevuelveValor("Cverfacele", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue, "S").Trim)
                End If
                If Facele = 1 Or Facele = 3 Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE Cidconce01=" & cmbTipo.SelectedValue, "S").Trim
                    Else
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue, "S").Trim
                    End If
                ElseIf Facele = 2 Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cserie", "Mgw10045", "WHERE Cidcptodoc=" & cmbTipo.SelectedValue, "S").Trim
                    Else
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cserie", "admFoliosDigitales", "WHERE Cidcptodoc=" & cmbTipo.SelectedValue, "S").Trim
                    End If
                End If

                Dim codigoConce As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    codigoConce = IClsDevuelveDts.DevuelveValor("ccodigoc01", "mgw10006", " WHERE Cidconce01 =" & cmbTipo.SelectedValue, "S").Trim
                Else
                    codigoConce = IClsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", " WHERE CIDCONCEPTODOCUMENTO =" & cmbTipo.SelectedValue, "S").Trim
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
