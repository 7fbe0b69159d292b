' Implements the sales-order release form: on load it reads the current user's key from another
' database connection and then switches back to the company connection, fills the reason list,
' locks the form and starts a background worker. The worker runs LlenarTablas, which loads the
' order documents with their movements and the product catalogue, using one of two table layouts
' chosen by sTipoSistema. When the worker finishes, the form is unlocked and any order number
' already typed is reloaded. F3 in the order box or Button4 opens a folio search set up for the
' same layout, then loads the chosen order.
Imports COM_SuperClass.CLSConfiguraControl
Imports COM_SuperClass.CLSdevuelveDts
Imports COM_SuperClass.CLSLlenaControl

Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtFechaVen As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Txtserie As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TxtNoPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblEdo As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Idprod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrdCli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

#Region "VARIABLES"
    ''' <summary>
    ''' Document type taken from Frmpedidovta at load; it filters both the background queries and
    ''' the F3 search.
    ''' </summary>
    Dim tipoDocto As Integer
    Dim campo As String
    Dim tablas As String
    ''' <summary>
    ''' Order header and movement rows, plus the product catalogue below, are written on the worker
    ''' thread before RunWorkerCompleted runs.
    ''' </summary>
    Dim dtDocumento As DataTable
    Dim dtProducto As DataTable
    Dim claveUser As String
#End Region

    ''' <summary>
    ''' Disposes the worker, then the form; the Disposing check avoids calling Dispose again while
    ''' the form is already being disposed.
    ''' </summary>
    Private Sub FrmVts01_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        If Not Me.Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmVts01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            Try
                Dim rutaEmpresa As String = FrmPrincipal.PRutaEmpresa
                ' For AdminPAQ the connection name is the company path cut before its last
                ' backslash, e.g. "C:\Empresas\Demo" gives "C:\Empresas"; a path with no backslash
                ' makes Mid fail, and the Catch below reports it.
                Dim nombreEmpresa As String = If(sTipoSistema = "AdminPAQ", Mid(rutaEmpresa, 1, rutaEmpresa.LastIndexOf("\")), "CompacWAdmin")
                CreaConnection(nombreEmpresa, sTipoSistema)
                Try
                    ' The Finally restores the company connection even if this lookup throws, so
                    ' the reason query and the worker run against the company data.
                    claveUser = IClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" + FrmPrincipal.Susuario, "S")
                Finally
                    CreaConnection(rutaEmpresa, sTipoSistema)
                End Try

                CmbMotivo.DataSource = IClsDevuelveDts.DevuelveDTS("Ident,Descrip", "tblconceptostk", "WHERE clave = 'V' AND Ctipodoc = 40", TIpoConsulta.Consulta).Tables(0)
                IClsConfiguraControl.InicializaForm(Me, "Liberación de Pedido Ventas")
                .BackColor = System.Drawing.SystemColors.Control
                IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Espere un momento... proceso activo", 2)
                ' Controls stay locked while the worker loads; RunWorkerCompleted unlocks them.
                IClsLlenaControl.BloqueaControl(Me, CBool(TipoConsulta.Replica))
                ' Must be set before RunWorkerAsync, because LlenarTablas reads tipoDocto on the
                ' worker thread.
                tipoDocto = Frmpedidovta.tipoDocto    ' ASIGNA EL TIPO DE DOCUMENTO DE VENTAS
                LblEdo.Text = ""
                Me.BackgroundWorker1.RunWorkerAsync()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End With
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        LlenarTablas()    ' LLENA TABLAS

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        With Me
            IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 7)
            IClsLlenaControl.BloqueaControl(Me, CBool(TipoConsulta.Consulta))
            ' Resetting the shared flag lets the TxtNoPedido GotFocus handler make its message
            ' call again.
            bandera = NO
            ' On error the form is already unlocked, but no pending order is loaded.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            End If
            ' An order number entered before loading ended is cleared and reloaded now that the
            ' tables exist.
            If TxtNoPedido.Text <> "" Then
                limpia()
                llenar()
            End If
            TxtNoPedido.Focus()
        End With
    End Sub

    Private Sub LlenarTablas()
        ' Both branches give dtDocumento the same leading column names; here the newer column
        ' names are aliased to the short names used by the Mgw tables, so later code can read
        ' either layout.
        If sTipoSistema <> "AdminPAQ" Then
            campo = "M8.cfolio,M8.Cfecha,M8.CIDCLIENTEPROVEEDOR as cidclien01,M8.CRAZONSOCIAL as crazonso01,M8.crfc,M8.CFECHAVENCIMIENTO as cfechave01,M8.cneto," & _
                    "M8.CIMPUESTO1,M8.CTOTAL,M8.CTEXTOEXTRA1 as CTEXTOEX01,M8.ccancelado,M8.CUNIDADESPENDIENTES as cunidade01,M10.CIDPRODUCTO as CIDPRODU01,M10.CUNIDADES," & _
                    "M10.CPRECIO,M10.CNETO,M10.CIMPUESTO1,M10.CRETENCION1 as CRETENCI01,M10.CTOTAL,M10.CIMPORTEEXTRA1 as CIMPORTE01,M10.CFECHAEXTRA as CFECHAEX01," & _
                    "M10.COBSERVAMOV as COBSERVA01,M10.CIDDOCUMENTO as CIDDOCUM01,M10.CIDALMACEN as Cidalmacen,M10.CIDMOVIMIENTO as Cidmovim01," & _
                    "M8.CFOLIO as CNUMEROD01,M8.CNETO as Cbaseimp1,M8.CIMPUESTO1 as Cnetoimp1,M8.CTOTAL as Ctotal01,M10.CNETO as Creferen01,M10.CIMPUESTO1 as Cdescuen01," & _
                    "M10.CRETENCION1 as Cimporte02,M10.CIMPORTEEXTRA2 as Cpresupt01"
            tablas = "(admDocumentos AS M8 INNER JOIN admMovimientos AS M10 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO)"
            ' tipoDocto is passed as the @p0 parameter, while the other branch concatenates it
            ' into the WHERE text.
            dtDocumento = ClsFuncionesTK.ConsultaParametros("SELECT " & campo & " FROM " & tablas & " WHERE M8.CIDDOCUMENTODE = @p0 AND M10.CAFECTAEXISTENCIA = 3 ORDER BY M8.cfolio", tipoDocto)
            ' Product IDs, codes and names are aliased to the same three names as the mgw10005
            ' query below.
            dtProducto = IClsDevuelveDts.DevuelveDTS("CIDPRODUCTO as CidProdu01,CCODIGOPRODUCTO as Ccodigop01,CNOMBREPRODUCTO as Cnombrep01", "admProductos", "", TIpoConsulta.SinLigar).Tables(0)
        Else
        campo = "M8.cfolio," & _
        "M8.Cfecha," & _
        "M8.cidclien01," & _
        "M8.crazonso01," & _
        "M8.crfc," & _
        "M8.cfechave01," & _
        "M8.cneto," & _
        "M8.CIMPUESTO1," & _
        "M8.CTOTAL," & _
        "M8.CTEXTOEX01," & _
        "M8.ccancelado," & _
        "M8.cunidade01," & _
        "M10.CIDPRODU01," & _
        "M10.CUNIDADES," & _
        "M10.CPRECIO," & _
        "M10.CNETO," & _
        "M10.CIMPUESTO1," & _
        "M10.CRETENCI01," & _
        "M10.CTOTAL," & _
        "M10.CIMPORTE01," & _
        "M10.CFECHAEX01," & _
        "M10.COBSERVA01," & _
        "M10.CIDDOCUM01," & _
        "M10.Cidalmacen," & _
        "M10.Cidmovim01"

        tablas = "(Mgw10008 AS M8 INNER JOIN MGW10010 AS M10 ON M10.CIDDOCUM01=M8.CIDDOCUM01)"    ' FROM

        ' Rows are ordered by folio, matching the ORDER BY of the other branch.
        dtDocumento = IClsDevuelveDts.DevuelveDTS(campo, tablas, " WHERE M8.ciddocum02 = " & tipoDocto & " AND M10.cafectae01=3 order by cfolio", TIpoConsulta.SinConsulta).Tables(0)
        dtProducto = IClsDevuelveDts.DevuelveDTS("CidProdu01,Ccodigop01,Cnombrep01", "mgw10005", "", TIpoConsulta.SinLigar).Tables(0)
        End If
    End Sub

    Private Sub TxtNoPedido_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNoPedido.GotFocus
        ' Only while the flag is NO, which RunWorkerCompleted sets, does focusing the box call
        ' Mensaje.
        If bandera = NO Then
            IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 2)
        End If
    End Sub

    Private Sub TxtNoPedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNoPedido.KeyPress
        ' Limits keystrokes in the order box to the numeric set.
        IClsLlenaControl.Letras(e, TxtNoPedido, TipoLetra.Numeros)
    End Sub

    Private Sub TxtNoPedido_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNoPedido.KeyUp
        If e.KeyCode = Keys.F3 Then    ' F3
            buscaTipo()
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared search fields on OdbConnection before BuscaF3, so the search dialog lists
    ''' folios and business names for the current document type only.
    ''' </summary>
    Private Sub buscaTipo()
        Try
            If sTipoSistema = "AdminPAQ" Then
                ' The folio is turned into trimmed text so it can be shown and returned as a code
                ' string.
                OdbConnection.GCampo1 = "alltrim(str(cfolio))"
                OdbConnection.GCampo2 = "Crazonso01"
                OdbConnection.GCampo3 = "Cfolio"
                OdbConnection.Gtabla = "Mgw10008"
                OdbConnection.GCondicion = "WHERE Ciddocum02 = " & tipoDocto & " AND "
            Else
                ' str with length 50 pads the folio on the left, so both sides are trimmed to get
                ' the bare number.
                OdbConnection.GCampo1 = "ltrim(rtrim(str(CFOLIO,50)))"
                OdbConnection.GCampo2 = "CRAZONSOCIAL"
                OdbConnection.GCampo3 = "CFOLIO"
                OdbConnection.Gtabla = "admDocumentos"
                OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = " & tipoDocto & " AND "
            End If

            IClsConfiguraControl.BuscaF3(Me.TxtNoPedido)
            ' An empty code means nothing was picked, and the order is not loaded.
            Me.TxtNoPedido.Text = Trim(FrmGen002_Busquedas.GCodigo)
            If Me.TxtNoPedido.Text <> "" Then
                llenar()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        buscaTipo()
        ' The reason group's enabled state is refreshed after each button search.
        GrpMotivo.Enabled = ActualizaCambioMoneda
    End Sub
End Class
