' On load, the form sets a default production date range from the server date, prepares its
' controls and process list, and then starts BackgroundWorker1 while a wait message is shown; when
' its handle is destroyed, the three background workers are disposed.
Imports System.Data.SqlClient
Imports Librerias.ModGlobales
Imports Microsoft.Reporting.WinForms


Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form


    Private Sub FRMGEN09_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        Me.BackgroundWorker1.Dispose()
        Me.BackgroundWorker2.Dispose()
        Me.BackgroundWorker3.Dispose()
        ' The base form is disposed only when a dispose is not already in progress.
        If Not Disposing Then MyBase.Dispose()

    End Sub

    Private Sub FRMGEN09_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        datCargados = CryptoAES.DecryptStringOPRA(1, "10,07,04,33,10,11,41,30,02")
        dtpFechaIniProd.Text = ICLSLlenaControl.FechaServer().Date
        ' The end date is one month after the server date, for example 15 January gives 15
        ' February.
        dtpFechaFinProd.Text = DateAdd("M", 1, ICLSLlenaControl.FechaServer().Date)

        ICLSConfiguraControl.InicializaForm(Me, "Reportes")
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", cPEspera)

        ' True is passed only when the CapFechaLG setting differs from cCorrecto.
        ICLSLlenaControl.BloqueaControl(Me, ICLSGenericas.Configuracion(XmlConf, "CapFechaLG") <> cCorrecto)

        ICLSLlenaControl.llenaCombo(cmbProcesos, "clave, nombre", "procesos", "ORDER BY nombre")


        ' Started last, after the combo is filled and the wait message is shown.
        Me.BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub tstSalir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir1.Click
        Close()
    End Sub
End Class
