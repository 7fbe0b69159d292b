' Tesorería form that reads the system's decimal settings and the document concept with id 2, then
' loads pending tracked documents and the product list on a background worker. Two database
' schemas are supported: when sTipoSistema is "AdminPAQ" it queries the mgw tables, otherwise the
' adm tables, aliasing columns so both produce the same column names. Controls stay locked until
' the worker completes. The user then picks an order with F3 or Button4, and the client's status
' decides whether TstEmbarque or CmbTipoDoc is enabled.
Partial Public Class FrmTes01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposes the worker when the window handle goes away, and disposes the form unless a dispose
    ''' is already in progress.
    ''' </summary>
    Private Sub FrmTes01_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        If Not Me.Disposing Then Me.Dispose()
    End Sub

    Private Sub Frmtes01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Try
            If sTipoSistema = "AdminPAQ" Then
                decCantidad = IClsDevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim
                decPrecio = IClsDevuelveDts.DevuelveValor("Cdecimal02", "mgw10000", "", "S").Trim
                decTipoCa = IClsDevuelveDts.DevuelveValor("Cdecimal04", "mgw10000", "", "S").Trim
                dt = IClsDevuelveDts.DevuelveDTS("cidconce01,ccodigoc01,cnombrec01", "mgw10006", "WHERE cidconce01=2", 0).Tables(0)
            Else
                decCantidad = IClsDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim
                decPrecio = IClsDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S").Trim
                decTipoCa = IClsDevuelveDts.DevuelveValor("CDECIMALESTIPOSCAMBIO", "admParametros", "", "S").Trim
                dt = IClsDevuelveDts.DevuelveDTS("CIDCONCEPTODOCUMENTO,CCODIGOCONCEPTO,CNOMBRECONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", 0).Tables(0)
            End If
            ' Takes the first row of the concept query; if no row comes back, the exception is
            ' caught below and the worker is never started.
            iIdConcep = dt(0)(0)
            txtCodCon.Text = dt(0)(1)
            txtDesCon.Text = dt(0)(2)
            '' llenacombo de tipo de documento 
            IClsLlenaControl.llenaCombo(CmbTipoDoc, "Ident,Descrip", "tblconceptostk ", "WHERE clave = 'T' AND Ctipodoc = 40")


            LblEdo.Text = ""
            Call IClsConfiguraControl.InicializaForm(Me, "Tesorería")
            Me.BackColor = SystemColors.Control

            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", 0)
            ' The completion handler repeats this same call with the same arguments once loading
            ' ends.
            IClsLlenaControl.BloqueaControl(Me, fDesbloqueaControles)
            ' LlenarTablas reads tipoDocto on the worker thread, so it has to be set before
            ' RunWorkerAsync.
            tipoDocto = iIdConcep

            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread; LlenarTablas fills only dtDocumento and dtProducto and touches
    ''' no controls.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Call LlenarTablas()

    End Sub

    ''' <summary>
    ''' Runs after DoWork returns, whether or not it threw; it clears the message, repeats the lock
    ''' call from Load and focuses the order box.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
        IClsLlenaControl.BloqueaControl(Me, fDesbloqueaControles)
        TxtNoPedido.Focus()
    End Sub

    Private Sub LlenarTablas()
        If sTipoSistema = "AdminPAQ" Then
            campo = "M8.cfolio,M8.Cfecha,M8.cidclien01,M8.crazonso01,M8.crfc,M8.cfechave01,M8.cneto,M8.CIMPUESTO1,M8.CTOTAL,M8.CTEXTOEX01," & _
                    "M8.ccancelado,M8.cunidade01,M10.CIDPRODU01,M10.CUNIDADES,M10.CPRECIO,M10.CNETO,M10.CIMPUESTO1,M10.CRETENCI01,M10.CTOTAL," & _
                    "M10.CIMPORTE01,M10.CFECHAEX01,M10.COBSERVA01,M8.CIDDOCUM01,M8.cseriedo01"
            ' In this schema the movement number is the tracking PARTIDA times 100, so PARTIDA 3
            ' matches cnumerom01 300; the other branch compares them directly.
            tablas = "(Mgw10008 AS M8 LEFT JOIN MGW10010 AS M10 ON M10.CIDDOCUM01=M8.CIDDOCUM01) INNER JOIN Seguimiento ON (M8.cfolio=seguimiento.cfolio " & _
                        "and M8.cseriedo01=seguimiento.serie and M10.cnumerom01=(seguimiento.PARTIDA)*100 )"
            ' Keeps only documents of the loaded concept whose tracking row has Estado 15.
            dtDocumento = IClsDevuelveDts.DevuelveDTS(campo, tablas, " WHERE M8.ciddocum02 = " & tipoDocto & " AND seguimiento.Estado = 15", 0).Tables(0)

            dtProducto = IClsDevuelveDts.DevuelveDTS("CidProdu01,Ccodigop01,Cnombrep01", "mgw10005", "", 0).Tables(0)
        Else
            ' The aliases rename the adm columns to the mgw names, so code reading dtDocumento
            ' works with either schema.
            campo = "M8.cfolio,M8.Cfecha,M8.CIDCLIENTEPROVEEDOR as cidclien01,M8.CRAZONSOCIAL as crazonso01,M8.crfc,M8.CFECHAVENCIMIENTO as cfechave01,M8.cneto," & _
                    "M8.CIMPUESTO1,M8.CTOTAL,M8.CTEXTOEXTRA1 as CTEXTOEX01,M8.ccancelado,M8.CUNIDADESPENDIENTES as cunidade01,M10.CIDPRODUCTO as CIDPRODU01,M10.CUNIDADES," & _
                    "M10.CPRECIO,M10.CNETO,M10.CIMPUESTO1,M10.CRETENCION1 as CRETENCI01,M10.CTOTAL,M10.CIMPORTEEXTRA1 as CIMPORTE01,M10.CFECHAEXTRA as CFECHAEX01," & _
                    "M10.COBSERVAMOV as COBSERVA01,M8.CIDDOCUMENTO as CIDDOCUM01,M8.cseriedocumento as cseriedo01"
            tablas = "(admDocumentos AS M8 LEFT JOIN admMovimientos AS M10 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO) INNER JOIN Seguimiento ON (M8.cfolio=seguimiento.cfolio " & _
                        "and M8.CSERIEDOCUMENTO=seguimiento.serie and M10.CNUMEROMOVIMIENTO=seguimiento.PARTIDA)"
            dtDocumento = IClsDevuelveDts.DevuelveDTS(campo, tablas, " WHERE M8.CIDDOCUMENTODE = " & tipoDocto & " AND seguimiento.Estado = 15", 0).Tables(0)

            dtProducto = IClsDevuelveDts.DevuelveDTS("CIDPRODUCTO as CidProdu01,CCODIGOPRODUCTO as Ccodigop01,CNOMBREPRODUCTO as Cnombrep01", "admProductos", "", 0).Tables(0)
        End If
    End Sub

    Private Sub TxtNoPedido_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNoPedido.KeyPress
        IClsLlenaControl.Letras(e, TxtNoPedido, 18)
    End Sub

    Private Sub TxtNoPedido_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNoPedido.KeyUp
        ' F3 opens the same order search as Button4.
        If e.KeyCode = Keys.F3 Then
            buscaTipo()
        End If
    End Sub

    ''' <summary>
    ''' Assigns the G* query values, calls BuscaF3, then reads the chosen code from
    ''' FrmGen002_Busquedas.GCodigo.
    ''' </summary>
    Private Sub buscaTipo()
        Dim sEstatus As String
        Try
            If sTipoSistema = "AdminPAQ" Then
                ' The search code has the form folio->series, for example "125->A".
                GCampo1 = "alltrim(str(M8.cfolio)+'->'+cseriedo01)"
                GCampo2 = "Crazonso01"
                GCampo3 = "M8.cfolio"
                Gtabla = "Mgw10008 M8 INNER JOIN Seguimiento Sg ON (M8.cfolio=Sg.cfolio and M8.cseriedo01=Sg.serie)"
                GCondicion = "WHERE M8.cidconce01 = " + CStr(iIdConcep) + " AND Sg.Estado = 15 and tipodoc='P' AND "
            Else
                GCampo1 = "ltrim(rtrim(str(M8.cfolio,50)))+'->'+cseriedocumento"
                GCampo2 = "CRAZONSOCIAL"
                GCampo3 = "M8.cfolio"
                Gtabla = "admDocumentos M8 INNER JOIN Seguimiento Sg ON (M8.cfolio=Sg.cfolio and M8.cseriedocumento=Sg.serie)"
                GCondicion = "WHERE M8.CIDCONCEPTODOCUMENTO = " + CStr(iIdConcep) + " AND Sg.Estado = 15 and tipodoc='P' AND "
            End If

            IClsConfiguraControl.BuscaF3(TxtNoPedido, 9, 4, Nothing)

            TxtNoPedido.Text = FrmGen002_Busquedas.GCodigo

            If TxtNoPedido.Text <> "" Then
                Dim pedido As String = TxtNoPedido.Text
                ' Keeps the text before the first "-", so "125->A" gives "125"; a code with no "-"
                ' makes Substring throw, and the Catch shows the message.
                TxtNoPedido.Text = pedido.Substring(0, pedido.IndexOf("-"))
                ' The series is the text after the ">" of the search code.
                Txtserie.Text = pedido.Substring(pedido.IndexOf(">") + 1)

                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
                ' The status lookup below reads TxtCodigo, so it runs after llenar.
                llenar()
                If sTipoSistema = "AdminPAQ" Then
                    ' Single quotes are doubled so the code stays inside the SQL string literal.
                    sEstatus = IClsDevuelveDts.DevuelveValor("CESTATUS", "MGW10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                Else
                    sEstatus = IClsDevuelveDts.DevuelveValor("CESTATUS", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                End If

                ' A status of "0" shows the dropped-client message, disables TstEmbarque and
                ' enables CmbTipoDoc; any other value reverses both.
                If sEstatus = "0" Then
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "El cliente de este pedido ha sido dado de baja", 3)
                    TstEmbarque.Enabled = False
                    CmbTipoDoc.Enabled = True
                Else
                    TstEmbarque.Enabled = True
                    CmbTipoDoc.Enabled = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same search as pressing F3 in TxtNoPedido.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        buscaTipo()
    End Sub

End Class
