' Prepares an entry form whose labels, visible fields and window setup differ by
' OdbConnection.tipoMovimiento ("Entrada" or any other value). Load locks the controls and reads
' the default concept for document concept id 2 from one of two table sets chosen by sTipoSistema.
' It then reads a date-editing flag, calls nuevo and starts bgwMovimientos, which runs
' llenarTablas off the UI thread. Only the worker's completion handler unlocks the controls and
' binds the order combo box, so the form stays locked until that background load finishes.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Newtonsoft.Json.Linq

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        buscaTipo()
    End Sub
    ''' <summary>
    ''' On teardown the worker is disposed and the shared OdbConnection.lstCaracteristicas list is
    ''' emptied, so the next form that uses it starts from an empty list.
    ''' </summary>
    Private Sub FrmApt01_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Me.bgwMovimientos.Dispose()
        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
        End If
        OdbConnection.lstCaracteristicas.Clear()
        ' Disposing is already True while Dispose is running, so this check avoids calling Dispose
        ' again from within disposal.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmApt01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.B + Keys.Control Then

        End If
    End Sub

    Private Sub FrmApt01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim CampoReq As New System.Data.DataColumn
            Dim CampoReq1 As New System.Data.DataColumn
            Dim CampoReq2 As New System.Data.DataColumn

            dtF3.Columns.Add("Código", Type.GetType("System.String"))
            dtF3.Columns.Add("Descripción", Type.GetType("System.String"))
            dtF3.Columns.Add("Identificador", Type.GetType("System.String"))

            ' k keeps the server date, not the local clock, as dd/MM/yyyy text, the same date
            ' shown in TxtFecha.
            k = Format(iclsLlenaControl.FechaServer, "dd/MM/yyyy")
            If OdbConnection.tipoMovimiento = "Entrada" Then
                iclsConfiguraControl.InicializaForm(Me, "Entradas")
            Else
                iclsConfiguraControl.InicializaForm(Me, "Devoluciones")
            End If

            BackColor = SystemColors.Control
            TxtFecha.Text = iclsLlenaControl.FechaServer.ToString("dd/MM/yyyy")
            titulo = Me.Text
            Me.tsbAgregar.Enabled = True
            Me.tsbEliminar.Enabled = True
            Me.tsbGuardar.Enabled = True
            Me.btnConcepto.Enabled = True
            Me.btnProd.Enabled = False
            Me.txtExis.Enabled = False

            iclsLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "Espere un momento… proceso activo")
            ' The lock set here is released in bgwMovimientos_RunWorkerCompleted. If an exception
            ' reaches the Catch before the worker starts, nothing releases it.
            iclsLlenaControl.BloqueaControl(Me, 1)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Each value is a separate DevuelveValor call for the same concept row, so code,
                ' name and id come from three lookups rather than one record.
                txtCodConcep.Text = iclsDevuelveDts.DevuelveValor("ccodigoc01", "mgw10006", "WHERE cidconce01=2", "S").Trim
                txtDesConcep.Text = iclsDevuelveDts.DevuelveValor("cnombrec01", "mgw10006", "WHERE cidconce01=2", "S").Trim
                sIdConcep = iclsDevuelveDts.DevuelveValor("cidconce01", "mgw10006", "WHERE cidconce01=2", "S").Trim

            Else
                txtCodConcep.Text = iclsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim
                txtDesConcep.Text = iclsDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim
                sIdConcep = iclsDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim

            End If
            If OdbConnection.tipoMovimiento = "Entrada" Then
                Label19.Text = "Cantidad a producir"
                Label20.Visible = True
                txtCantRes.Visible = True
                cCosto.Visible = True
                lblUnid2.Visible = True
                Panel18.Visible = False
            Else
                Label19.Text = "Cantidad entregada"
                Label20.Visible = False
                txtCantRes.Visible = False
                cCosto.Visible = False
                lblUnid2.Visible = False
                Panel18.Visible = True
            End If

            ' The returned text is converted to Boolean; empty text and "NULL" (no row or no
            ' value) count as False. Other text that is neither True/False nor numeric throws,
            ' and the Catch below ends the load before nuevo and the worker run, so the form
            ' stays locked.
            Dim sValidar As String = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=46 and ctipodoc=101", "S").Trim
            If sValidar <> "" AndAlso sValidar <> "NULL" AndAlso CBool(sValidar) Then
                TxtFecha.Visible = True
                dtpfechaMov.Visible = True
                dtpfechaMov.Enabled = True
            Else
                TxtFecha.Visible = False
                ' The date picker is visible in both branches, but it is enabled only in the
                ' branch above, where the flag is True.
                dtpfechaMov.Visible = True
            End If
            Call nuevo()
            ' The worker starts after nuevo has reset the form. RunWorkerAsync throws if the
            ' worker is still busy, so this call is made once per load.
            bgwMovimientos.RunWorkerAsync()
            lblNombre.Text = My.Forms.FrmPrincipal.SNomusuario
            TxtTipo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub bgwMovimientos_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwMovimientos.DoWork
        llenarTablas()
    End Sub

    Private Sub bgwMovimientos_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwMovimientos.RunWorkerCompleted
        ' This handler runs on the UI thread after llenarTablas returns, so controls can be
        ' unlocked and rebound here directly.
        iclsLlenaControl.BloqueaControl(Me, 0)
        iclsLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")
        CmbOrdPro.DataSource = dtOrdProd
        ' Setting a DataSource selects the first row. Clearing the text leaves no production order
        ' chosen until the user picks one.
        CmbOrdPro.Text = ""
    End Sub
End Class
