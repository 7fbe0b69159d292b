' Lets the user pick an order concept and then an order folio from search dialogs, switching table
' and column names between the AdminPAQ schema and the other schema according to
' OdbConnection.sTipoSistema. Each lookup fills the shared OdbConnection fields GCampo1–3, Gtabla
' and GCondicion, calls ICLSConfiguraControl.BuscaF3, then reads the pick back from
' FrmGen002_Busquedas. ConsultaPedido stores the chosen concept's identifier in idDocPed, which
' folios builds its condition from, so the concept must be chosen first.
Partial Public Class FrmGen05
    Inherits System.Windows.Forms.Form

    Private Sub txtFFolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFFolio.KeyPress
        Me.ICLSLlenaControl.numeros(e, Me.txtFFolio, 19, 0)
    End Sub
    Private Sub folios()
        Dim sWhere As String

        ' An empty concept code means no concept was picked, so the folio search stops here with a
        ' warning.
        If Me.txtCodPed.Text = "" Then
            MsgBox("Debes de elegir el concepto del pedido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        sWhere = Nothing
        ' Leaves the condition ending in AND, the same trailing form as the concept conditions in
        ' ConsultaPedido.
        sWhere = " AND "

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' str(...,50) turns the folio into text for the code column; with idDocPed = 5 the
            ' condition reads "WHERE cidconce01=5 AND ".
            Catalogo("str(mgw10008.Cfolio,50)", "Crazonso01", "Ciddocum01", "Mgw10008 LEFT JOIN seguimiento ON mgw10008.cfolio = seguimiento.cfolio", "WHERE cidconce01=" & idDocPed & sWhere, Me.txtFFolio, 1)
        Else

            Catalogo("str(admDocumentos.Cfolio,50)", "CRAZONSOCIAL", "CIDDOCUMENTO", "admDocumentos LEFT JOIN seguimiento ON admDocumentos.cfolio = seguimiento.cfolio", "WHERE CIDCONCEPTODOCUMENTO=" & idDocPed & sWhere, Me.txtFFolio, 1)
        End If

        ' Catalogo has already copied GCodigo into the box; only a non-empty pick runs buscar.
        If FrmGen002_Busquedas.GCodigo.Trim <> "" Then
            Me.txtFFolio.Text = FrmGen002_Busquedas.GCodigo.Trim
            buscar()
        End If

    End Sub

    Private Sub dgvRepFolio_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRepFolio.CellContentClick
    End Sub


    Private Sub rdoFEmbarques_CheckedChanged(sender As Object, e As EventArgs) Handles rdoFEmbarques.CheckedChanged
    End Sub

    Private Sub dgvReporte_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReporte.CellContentClick
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
        ConsultaPedido()

    End Sub
    Private Sub ConsultaPedido()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
        Try

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "ccodigoc01"
                OdbConnection.GCampo2 = "cnombrec01"
                OdbConnection.GCampo3 = "cidconce01"
                OdbConnection.Gtabla = "mgw10006"
                ' Restricts concepts to document type 2 in either schema.
                OdbConnection.GCondicion = "WHERE ciddocum01=2 AND"
            Else
                OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
                OdbConnection.Gtabla = "admConceptos"
                OdbConnection.GCondicion = "where CIDDOCUMENTODE=2 AND"
            End If
            ICLSConfiguraControl.BuscaF3(Me.txtCodPed, 1, 1, Nothing)
            ' An empty GCodigo leaves the code, name and idDocPed unchanged.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                Me.txtCodPed.Text = Trim(FrmGen002_Busquedas.GCodigo)
                Me.txtNomPed.Text = Trim(FrmGen002_Busquedas.GDescripcion)
                ' A non-numeric identifier makes CInt throw, which the handler below shows as a
                ' message.
                Me.idDocPed = CInt(FrmGen002_Busquedas.Gidentificador)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub rdoFVentas_CheckedChanged(sender As Object, e As EventArgs) Handles rdoFVentas.CheckedChanged
    End Sub

    Private Sub txtCodPed_TextChanged(sender As Object, e As EventArgs) Handles txtCodPed.TextChanged
    End Sub
    ''' <summary>
    ''' pos goes through CByte, so values outside 0–255 raise an exception that is shown as a
    ''' message. The box always receives GCodigo, so an empty pick clears it.
    ''' </summary>
    Private Sub Catalogo(cmp1 As String, cmp2 As String, cmp3 As String, tabla As String, cond As String, ByRef txtControl As TextBox, Optional pos As Integer = 0)
        Try
            OdbConnection.GCampo1 = cmp1
            OdbConnection.GCampo2 = cmp2
            OdbConnection.GCampo3 = cmp3
            OdbConnection.Gtabla = tabla
            OdbConnection.GCondicion = cond
            ICLSConfiguraControl.BuscaF3(txtControl, CByte(pos), 1, Nothing)
            txtControl.Text = FrmGen002_Busquedas.GCodigo.Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtCodPed_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodPed.KeyUp
    End Sub
End Class
