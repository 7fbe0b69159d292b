' Saves per-product characteristic quantities for a movement and drives the reference, address and
' optional-field panels of this form. guardaActualizaCaracteristicas reads pipe-separated entries
' from OdbConnection.lstCaracteristicas and resolves product and characteristic-value ids through
' IClsDevuelveDts, with table and column names chosen by OdbConnection.sTipoSistema. It then
' inserts or updates rows in tblEstrucCaracteristicas. campoMemo rewrites a string in place into
' quoted pieces of 50 characters joined by '+'. Each check box handler pairs an optional field
' with its box, and the toolbar and client buttons show or hide panels, calling EstadoGrp with 1
' when a panel closes and 0 when the fiscal panel opens.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub guardaActualizaCaracteristicas(ByVal scodigoProd As String, ByVal iIdUltimoMov As Integer)

        Dim iPosicionCadena As Integer

        ' Every entry in the shared list is scanned, but only entries whose first field equals
        ' scodigoProd are written, so a product with no entries produces no rows.
        For iPosicionCadena = 0 To OdbConnection.lstCaracteristicas.Count - 1
            Dim stringArray() As String
            stringArray = OdbConnection.lstCaracteristicas(iPosicionCadena).Split(New Char() {"|"c})

            ' The product id comes from MGW10005 when the system is "AdminPAQ" and from
            ' admproductos otherwise; single quotes in the code are doubled so they stay inside
            ' the SQL literal.
            Dim iProducto As Integer = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", " where ccodigoproducto='") & Replace(scodigoProd, "'", "''") & "'", "I")
            If stringArray(0) = scodigoProd Then
                Dim iCaract1 As Integer
                Dim iCaract2 As Integer
                Dim iCaract3 As Integer
                Dim iCantidad As Double = 0
                ' The field count decides how many characteristic values come before the quantity,
                ' which is always the last field. For example "ABC|Rojo|Grande|2.5" splits into
                ' four parts, so two value ids are looked up, the third stays 0 and the quantity
                ' is 2.5. Counts other than 3, 4 or 5 leave all three ids and the quantity at 0.
                If stringArray.Length = 5 Then
                    '3 caracteristicas
                    iCaract1 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(1), "'", "''") & "'", "I")
                    iCaract2 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(2), "'", "''") & "'", "I")
                    iCaract3 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(3), "'", "''") & "'", "I")
                    ' CDbl parses with the current culture, while the SQL below writes the number
                    ' with the invariant culture, so the decimal separator there is a dot.
                    iCantidad = CDbl(stringArray(4))
                ElseIf stringArray.Length = 4 Then
                    '2 caracteristicas
                    iCaract1 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(1), "'", "''") & "'", "I")
                    iCaract2 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(2), "'", "''") & "'", "I")
                    iCaract3 = 0
                    iCantidad = CDbl(stringArray(3))
                ElseIf stringArray.Length = 3 Then
                    '1 caracteristica
                    iCaract1 = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(stringArray(1), "'", "''") & "'", "I")
                    iCaract2 = 0
                    iCaract3 = 0
                    iCantidad = CDbl(stringArray(2))
                End If

                ' An existing row is matched on the movement, the product and all three value ids,
                ' with unused slots compared as 0; a result of 0 means no row was found.
                Dim iIdUltNumeroMovto As Integer = IClsDevuelveDts.DevuelveValor("idvalor", "tblEstrucCaracteristicas", "where idcodpad='" & iIdUltimoMov & "' and idprodu01=" & iProducto & " and idcaract01=" & iCaract1 & " and idcaract02=" & iCaract2 & " and idcaract03=" & iCaract3, "I")

                If iIdUltNumeroMovto = 0 Then
                    ' New rows are tagged with tipo 'PED', and the movement id is written as a
                    ' quoted string.
                    IClsManttoTablas.operacion("insert into tblEstrucCaracteristicas(idcodpad,idprodu01,idcaract01,idcaract02,idcaract03,cantidad,tipo) values('" & iIdUltimoMov & "'," & iProducto & "," & iCaract1 & "," & iCaract2 & "," & iCaract3 & "," & iCantidad.ToString(Globalization.CultureInfo.InvariantCulture) & ",'PED')")
                Else
                    ' The update rewrites the same ids it matched on, plus the quantity, so in
                    ' effect only cantidad changes for the matched row.
                    IClsManttoTablas.operacion("update tblEstrucCaracteristicas set idcaract01=" & iCaract1 & ",idcaract02=" & iCaract2 & ",idcaract03=" & iCaract3 & ",cantidad=" & iCantidad.ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE idvalor=" & iIdUltNumeroMovto)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rewrites sCadena in place, so the caller's variable receives the result; the method is
    ''' Shared and uses no form state. An empty string skips both loops and stays empty.
    ''' </summary>
    Friend Shared Sub campoMemo(ByRef sCadena As String)
        If sCadena.Contains(vbCr) Then
            Dim stringArray() As String

            ' Each line is trimmed, wrapped in Chr(39) quotes and followed by " + chr(13) + ".
            stringArray = sCadena.Split(New Char() {vbCr})
            sCadena = ""
            Dim i As Integer

            For i = 0 To stringArray.Length - 1
                sCadena = sCadena + String.Format("{0}" & stringArray(i).Trim & "{0}", Chr(39)) + " + chr(13) + "
            Next
            ' Mid from position 2 with a length of Length minus 5 removes the first character and
            ' the last four characters of the built string.
            sCadena = Mid(sCadena, 2, sCadena.Length - 5)
        End If
        Dim sCod1 As String = Nothing, sCod As String = ""

        ' Cuts the text into 50-character chunks and appends "'+'" after each one, including the
        ' last; a 120-character string gives chunks starting at 1, 51 and 101, so it gets three
        ' separators.
        For i As Integer = 1 To sCadena.Length Step 50
            sCod1 = Mid(sCadena, i, 50)
            sCod = sCod & sCod1 & "'+'"
        Next
        sCadena = sCod
        If sCadena.Length = 0 Then
            sCadena = ""

        End If
    End Sub

    ''' <summary>
    ''' Affects the document identified by LlaveDocto through the SDK. A non-zero code is reported
    ''' through MensajeError, and the print call runs only when affecting returned 0.
    ''' </summary>
    Private Sub Afecta(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto)
        Dim Res As Integer
        Res = SDK_ADMW.fAfectaDocto(LlaveDocto, 1)
        If Res <> 0 Then
            MensajeError(Res)
        Else
            Res = SDK_ADMW.fDocumentoImpreso(0)
        End If
    End Sub

    Private Sub chkOrdComp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrdComp.CheckedChanged
        ' Clears the message area before toggling, which the other check box handlers do not do.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
        If chkOrdComp.Checked = True Then
            txtExt1.Enabled = True
        Else
            ' Unchecking both disables and empties the text box, so its old value is dropped; the
            ' same pattern repeats in the handlers below.
            txtExt1.Enabled = False
            txtExt1.Text = ""
        End If
    End Sub

    Private Sub chkTxtExt2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTxtExt2.CheckedChanged
        If chkTxtExt2.Checked = True Then
            txtExt2.Enabled = True
        Else
            txtExt2.Enabled = False
            txtExt2.Text = ""
        End If
    End Sub

    Private Sub chktxtext3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chktxtext3.CheckedChanged
        If chktxtext3.Checked = True Then
            txtExt3.Enabled = True
        Else
            txtExt3.Enabled = False
            txtExt3.Text = ""
        End If
    End Sub

    Private Sub chkImp1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImp1.CheckedChanged
        If chkImp1.Checked = True Then
            txtImp1.Enabled = True
        Else
            txtImp1.Enabled = False
            txtImp1.Text = ""
        End If
    End Sub

    Private Sub chkImp2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImp2.CheckedChanged
        If chkImp2.Checked = True Then
            txtImp2.Enabled = True
        Else
            txtImp2.Enabled = False
            txtImp2.Text = ""
        End If
    End Sub

    Private Sub chkImp3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImp3.CheckedChanged
        If chkImp3.Checked = True Then
            txtImp3.Enabled = True
        Else
            txtImp3.Enabled = False
            txtImp3.Text = ""
        End If
    End Sub

    Private Sub chkFecha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFecha.CheckedChanged
        If chkFecha.Checked = True Then
            dtpFech1.Enabled = True
        Else
            ' Unlike the text fields, the date picker is only disabled and keeps its value.
            dtpFech1.Enabled = False
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' The reset happens only when idPedido is -10; any other value keeps what was entered.
        If idPedido = -10 Then
            txtExt1.Enabled = False
            txtExt1.Text = ""
            txtExt2.Enabled = False
            txtExt2.Text = ""
            txtExt3.Enabled = False
            txtExt3.Text = ""
            txtImp1.Enabled = False
            txtImp1.Text = ""
            txtImp2.Enabled = False
            txtImp2.Text = ""
            txtImp3.Enabled = False
            txtImp3.Text = ""
            dtpFech1.Enabled = False

            txtRef.Text = ""
            txtobserv.Text = ""

            ' Unchecking raises each box's CheckedChanged handler, which disables and clears its
            ' field again; boxes that are already unchecked raise nothing.
            chkTxtExt2.Checked = False
            chkOrdComp.Checked = False
            chktxtext3.Checked = False
            chkImp1.Checked = False
            chkImp2.Checked = False
            chkImp3.Checked = False
            chkFecha.Checked = False
        End If

        ' The panel closes whatever the value of idPedido.
        picRef.Visible = True
        pnlRef.Visible = False
        EstadoGrp(1)
    End Sub

    Private Sub tsbAceptarRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptarRef.Click
        ' picRef is shown again only when idCliente is 0; the panel closes either way.
        If idCliente = 0 Then picRef.Visible = True
        pnlRef.Visible = False
        EstadoGrp(1)
    End Sub

    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        ubicaPanel(pnlFiscal)
        pnlFiscal.Visible = True
        ' Copies the current address and contact text into form-level fields before the fiscal
        ' panel is edited; llenarcamposDir takes values in the same shape and writes them back to
        ' the text boxes.
        calle = txtCalle.Text
        numInt = txtNumInt.Text
        numExt = txtNumExt.Text
        colonia = txtColonia.Text
        cp = txtCp.Text
        municipio = txtMunip.Text
        ciudad = txtCiudad.Text
        estadoD = txtedo.Text
        pais = txtpais.Text
        tel1 = txtTel1.Text
        tel2 = txtTel2.Text
        tel3 = txtTel3.Text
        tel4 = txtTel4.Text
        paginaInt = txtPag.Text
        email = txtCorreo.Text

        Panel22.Visible = True

        EstadoGrp(0)
    End Sub

    ''' <summary>
    ''' The parameters share names with the form-level fields and hide them here, so only the passed
    ''' values are used. estado maps to txtedo, while btnCliente_Click reads txtedo into estadoD.
    ''' Nothing is written back to the ByRef arguments.
    ''' </summary>
    Private Sub llenarcamposDir(ByRef calle As String, ByRef numExt As String, ByRef colonia As String, ByRef municipio As String, ByRef ciudad As String, ByRef estado As String, ByRef pais As String, ByRef cp As String, ByRef tel1 As String, ByRef tel2 As String, ByRef tel3 As String, ByRef tel4 As String, ByRef email As String, ByRef paginaInt As String, ByRef numInt As String)
        txtCalle.Text = calle
        txtNumInt.Text = numInt
        txtNumExt.Text = numExt
        txtColonia.Text = colonia
        txtCp.Text = cp
        txtMunip.Text = municipio
        txtCiudad.Text = ciudad
        txtedo.Text = estado
        txtpais.Text = pais
        ' txtNumInt is set a second time with the same value.
        txtNumInt.Text = numInt
        txtTel1.Text = tel1
        txtTel2.Text = tel2
        txtTel3.Text = tel3
        txtTel4.Text = tel4
        txtPag.Text = paginaInt
        txtCorreo.Text = email
    End Sub

End Class
