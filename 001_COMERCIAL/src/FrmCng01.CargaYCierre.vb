Imports Librerias.ProyectoInventarios

Partial Public Class FrmCng01
    Inherits System.Windows.Forms.Form

    Private Sub FRMCNG01_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        Dim RutaEmp As String = FrmPrincipal.PRutaEmpresa
        Dim BD As String
        Dim Dif As Integer

        Dim autoproces As Integer
        Dim valor As Integer
        Dim modn As Integer

        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                'Establecemos la ruta completa con el nombre de la emp. CompacW
                BD = "CompacWAdmin"
            Else
                BD = OdbConnection.sBaseDatos
            End If
        Else
            'Establecemos la ruta completa con el nombre de la empresa AdminPAQ
            BD = Mid(RutaEmp, 1, RutaEmp.LastIndexOf("\"))
        End If
        '' ''Se reconstituye el parámetro de conexión
        OdbConnection.CreaConnection(BD, OdbConnection.sTipoSistema)

        ' This read runs against the database chosen above. The connection is switched back to the
        ' company path right after, before the next read.
        autoproces = ICLSDevuelveDts.DevuelveValor("autoproces", "tbl00001tk", "WHERE iduser=" & FrmPrincipal.Usuario, "I")

        ' Restores the company connection, because tblconfiguraciontk is read from the company
        ' database and not from BD.
        OdbConnection.CreaConnection(RutaEmp, OdbConnection.sTipoSistema)

        valor = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=110 and ident=24", "I")
        ' Mod by zero throws DivideByZeroException, so the stored value must not be 0. The bit
        ' valor is set in autoproces when autoproces Mod (valor * 2) is at least valor, as the
        ' grid reads it: autoproces = 6 and valor = 2 give Dif = 2, and the option is enabled.
        modn = valor * 2
        Dif = autoproces Mod modn

        If Dif >= valor Then
            FrmPrincipal.M41003.Enabled = True
        Else
            FrmPrincipal.M41003.Enabled = False
        End If

        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()

        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FRMCNG01_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        rutactual = FrmPrincipal.PRutaEmpresa

        'eliminamos el tabpage de Almacenes
        Dim pagina As TabPage = TabControl1.TabPages("tbpControlMails")
        Dim pagina1 As TabPage = TabControl1.TabPages("tbpAlmacenes")

        TabControl1.TabPages.Remove(TabControl1.TabPages("tbpControlMails"))
        TabControl1.TabPages.Remove(TabControl1.TabPages("tbpAlmacenes"))

        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                'Id la ruta de la empresa Compac
                rutatemp = "CompacWAdmin"
            Else
                'De ser cualquiera de las versiones independientes
                rutatemp = rutactual
            End If
        Else
            ' Same parent-folder rule as when the form closes: a path without a backslash throws
            ' here.
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        End If
        ' The connection uses the full company path, not rutatemp.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)

        ICLSConfiguraControl.InicializaForm(Me, "Control de Procesos")
        proceso = 10
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 1)
        ' Controls stay locked while the worker loads data.
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' RunWorkerAsync throws if the worker is already busy.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Set before any loader runs.
        datCargados = 10

        CargarMensajesEdoPedidos()
        CargarMensajes()
        CargarUsuarios()
        CargarProcesos()
    End Sub

End Class
