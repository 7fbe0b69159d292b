' Prepares the planning form: the Load handler sets up the form, shows a wait message, fills both
' reason combos, locks controls when write permission is "0", reads concept id 2 into the concept
' fields and sIdConcep, and then starts bgwPedidos, whose DoWork runs cargarDatos. On teardown,
' HandleDestroyed disposes the worker and the form, and Disposed closes FrmGen09 if it is showing.
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    Private Sub FrmPln02_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If FrmGen09.Visible Then
            FrmGen09.Close()
        End If

    End Sub

    Private Sub FRMPLN02_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        bgwPedidos.Dispose()
        ' The Disposing check keeps Dispose from being called again when the handle is destroyed
        ' during disposal itself.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FRMPLN02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try

            ICLSConfiguraControl.InicializaForm(Me, "Planeación")

            With ICLSLlenaControl
                .Mensaje(Mensajes, Mensaje, "Espere un momento... Proceso activo", 1)

            End With

            ICLSLlenaControl.llenaCombo(cboMotivoHE, "DESCRIP, ident", "tblconceptostk", " where ctipodoc=71 and clave='PNOP' order by Descrip asc")
            ICLSLlenaControl.llenaCombo(CboMotivoS, "DESCRIP, ident", "tblconceptostk", " where ctipodoc=40 and clave='V' order by Descrip asc")
            ICLSLlenaControl.BloqueaControl(Me, (Permisos.iEscritura = "0"))

            ' Both branches read the same code, name and id of concept 2, differing only in table
            ' and column names per system type.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                txtCodConcep.Text = ICLSDevuelveDts.DevuelveValor("ccodigoc01", "mgw10006", "WHERE cidconce01=2", "S").Trim()
                txtDesConcep.Text = ICLSDevuelveDts.DevuelveValor("cnombrec01", "mgw10006", "WHERE cidconce01=2", "S").Trim()
                sIdConcep = ICLSDevuelveDts.DevuelveValor("cidconce01", "mgw10006", "WHERE cidconce01=2", "S").Trim()
            Else
                txtCodConcep.Text = ICLSDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
                txtDesConcep.Text = ICLSDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
                sIdConcep = ICLSDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
            End If



            ' Started last, so the combos and concept fields are already filled when cargarDatos
            ' runs; an earlier exception skips it.
            bgwPedidos.RunWorkerAsync()
        Catch eX As Exception
            MessageBox.Show(eX.Message)
        End Try

    End Sub

    Private Sub bgwPedidos_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPedidos.DoWork
        cargarDatos()
    End Sub

End Class
