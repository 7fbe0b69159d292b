' Handles the concept and supplier fields of a purchase capture form, querying one of two table
' layouts depending on whether OdbConnection.sTipoSistema is "AdminPAQ". Choosing a concept fills
' its default series and next folio, then calls limpiar. A supplier comes either from the F3
' search (ponProveedor) or from a typed code that is checked when the box loses focus. Both paths
' end in obtenMoneda, which loads the supplier's currency and today's exchange rate and enables
' the detail group only when a rate is available. A lookup that returns the text "NULL" is treated
' as no match.
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    Private Sub cmbConceptoCom_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbConceptoCom.SelectedValueChanged
        Dim dFolio As Double
        Try
            Dim lError As Long

            ' The body is skipped while the combo has no items.
            If cmbConceptoCom.Items.Count > 0 Then
                dFolio = 0
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Txtserie.Text = ICLSdevuelveDts.DevuelveValor("Cseriepo01", "Mgw10006", "WHERE Ccodigoc01='" & cmbConceptoCom.SelectedValue & "'", "S").Trim
                Else
                    Txtserie.Text = ICLSdevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & cmbConceptoCom.SelectedValue & "'", "S").Trim
                End If

                ' sCodConcepto is assigned before obtenFolio runs, so it holds the newly chosen
                ' concept.
                sCodConcepto = cmbConceptoCom.SelectedValue.ToString.Trim
                dFolio = iClsFuncionesSDK.obtenFolio(sCodConcepto)

                If lError > 0 Then MensajeError(lError)

                ' The Double folio is implicitly converted to text, so a folio of 15 shows as
                ' "15".
                txtFolio.Text = dFolio

                ' limpiar runs after the series and folio are set.
                limpiar()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub bttnCodigo_Click(sender As System.Object, e As System.EventArgs) Handles bttnCodigo.Click
        ponProveedor()
    End Sub
    Private Sub ponProveedor()
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The field, table and condition settings are filled before BuscaF3 is called, so
                ' the search uses the supplier columns of the active system. The condition keeps
                ' customer types of 2 or more with status 1 and ends in "AND".
                OdbConnection.GCampo1 = "Ccodigoc01"
                OdbConnection.GCampo2 = "Crazonso01"
                OdbConnection.GCampo3 = "Cidclien01"
                OdbConnection.Gtabla = "mgw10002"
                OdbConnection.GCondicion = "WHERE Ctipocli01>=2 AND Cestatus=1 AND "
            Else
                OdbConnection.GCampo1 = "CCODIGOCLIENTE"
                OdbConnection.GCampo2 = "CRAZONSOCIAL"
                OdbConnection.GCampo3 = "CIDCLIENTEPROVEEDOR"
                OdbConnection.Gtabla = "admClientes"
                OdbConnection.GCondicion = "WHERE CTIPOCLIENTE>=2 AND CESTATUS=1 AND "

            End If


            IClsConfiguraControl.BuscaF3(TxtCodigo, 2, 116, Nothing)

            ' The selection is read back from FrmGen002_Busquedas after the search. If the code is
            ' empty, obtenMoneda is not called.
            TxtCodigo.Text = Trim(FrmGen002_Busquedas.GCodigo)
            TxtNombre.Text = Trim(FrmGen002_Busquedas.GDescripcion)

            If TxtCodigo.Text <> "" Then
                obtenMoneda()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TxtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodigo.GotFocus
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
    End Sub

    Private Sub TxtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ponProveedor()

        End If
    End Sub
    Private Sub TxtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCodigo.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter is turned into Tab, so leaving the box triggers the LostFocus check below.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodigo.LostFocus
        Try
            If TxtCodigo.Text <> "" Then
                Dim iCliente As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Single quotes are doubled so a code such as O'B becomes O''B inside the SQL
                    ' literal.
                    iCliente = ICLSdevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10002", "WHERE Ccodigoc01='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S").Trim
                Else
                    iCliente = ICLSdevuelveDts.DevuelveValor("CCODIGOCLIENTE", "admClientes", "WHERE CCODIGOCLIENTE='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S").Trim

                End If
                ' For an unknown code, a message is shown and focus moves to the message picture.
                ' The name and currency are left unchanged.
                If iCliente = "NULL" Then


                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de proveedor no existe", 3)
                    picMensajes.Focus()
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The name is written without Trim, unlike the code lookup above.
                        TxtNombre.Text = ICLSdevuelveDts.DevuelveValor("Crazonso01", "Mgw10002", "WHERE Ccodigoc01='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")
                    Else
                        TxtNombre.Text = ICLSdevuelveDts.DevuelveValor("CRAZONSOCIAL", "admClientes", "WHERE CCODIGOCLIENTE='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")

                    End If
                    obtenMoneda()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub obtenMoneda()
        Try
            Dim iMoneda As Integer
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The supplier's CIDMONEDA2 is stored in an Integer and decides whether an
                ' exchange rate is needed.
                iMoneda = ICLSdevuelveDts.DevuelveValor("CIDMONEDA2", "mgw10002", "WHERE Ccodigoc01='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")
            Else
                iMoneda = ICLSdevuelveDts.DevuelveValor("CIDMONEDA2", "admClientes", "WHERE CCODIGOCLIENTE='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")
            End If

            ' Only currency ids above 1 need today's rate. An id of 1 or less gets a fixed rate of
            ' "1.00" and enables the detail group directly.
            If iMoneda > 1 Then
                Dim cImporte As String
                Dim fecha As Date = Now
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Each system uses its own date format. AdminPAQ compares cfecha to a
                    ' {^year/month/day} date literal, and the other system compares CFECHA to an
                    ' eight-digit yyyyMMdd string.
                    cImporte = ICLSdevuelveDts.DevuelveValor("Cimporte", "mgw10035", "WHERE cidmoneda=" & iMoneda & " AND cfecha={^" & fecha.ToString("yyyy/MM/dd") & "}", "S").Trim
                Else
                    cImporte = ICLSdevuelveDts.DevuelveValor("CIMPORTE", "admTiposCambio", "WHERE CIDMONEDA=" & iMoneda & " AND CFECHA='" & fecha.ToString("yyyyMMdd") & "'", "S").Trim

                End If
                If cImporte <> "NULL" Then
                    txtTipo.Text = cImporte
                    ' The detail group is enabled only once a rate is known. When the rate is
                    ' missing, the rate box is cleared and the group is disabled.
                    grbDetalle.Enabled = True
                Else
                    ' With no rate for today, the rate box is cleared and the detail group is
                    ' disabled until a rate exists.
                    txtTipo.Text = ""
                    grbDetalle.Enabled = False
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha cargado el tipo de Cambio... favor de cargar el tipo de cambio en el sistema Administrativo", 3)
                    picMensajes.Focus()
                End If

            Else
                txtTipo.Text = "1.00"
                grbDetalle.Enabled = True

            End If

            ' The currency name comes from joining the supplier's CIDMONEDA2 to the currency
            ' table, so it follows the same id used for the rate.
            If TxtCodigo.Text <> "" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    txtMoneda.Text = ICLSdevuelveDts.DevuelveValor("Cnombrem01", "mgw10002 INNER JOIN mgw10034 ON mgw10002.cidmoneda2=mgw10034.cidmoneda", "WHERE Ccodigoc01='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S").Trim
                Else
                    txtMoneda.Text = ICLSdevuelveDts.DevuelveValor("CNOMBREMONEDA", "admClientes INNER JOIN admMonedas ON admClientes.CIDMONEDA2=admMonedas.CIDMONEDA", "WHERE CCODIGOCLIENTE='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S").Trim
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
