' Loads, composes, restores and clears the address fields of the order form FrmVts08, resets the
' order header, and handles folio entry by either loading an existing order or preparing a new
' one. Every query branches on OdbConnection.sTipoSistema, because each system uses its own table
' and column names. In the non-AdminPAQ queries, columns are aliased to the AdminPAQ names, so one
' block of row-reading code fills the fields through llenarcamposDir. The code shares form-level
' state: idDir, idCliente and idPedido, and the saved address fields that reestablecerDirFis
' copies back into the text boxes.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Microsoft.Reporting.WinForms
Imports COMERCIAL.FrmGen002_Busquedas

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the address catalog for the catalog id in idDir. It then reads
    ''' FrmGen002_Busquedas.Gidentificador as the chosen address id and loads that address row into
    ''' the fields.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim condicion, campos, tabla As String

        Try

            ' The first catalog column shows a readable label: address type 0 is shown as
            ' 'Dir.Fiscal' and any other type as 'Dir. Envio'.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Catalogo("IIF(Ctipodir01 = 0,'Dir.Fiscal','Dir. Envio')", "Cnombrec01", "Ciddirec01", "Mgw10011", "WHERE cidcatal01 =" & idDir & " AND ", Me.txtCalle)
            Else
                Catalogo("case when CTIPODIRECCION = 0 then 'Dir.Fiscal' else 'Dir. Envio' end", "CNOMBRECALLE", "CIDDIRECCION", "admDomicilios", "WHERE CIDCATALOGO =" & idDir & " AND ", Me.txtCalle)
            End If


            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                campos = "Cnombrec01,Cnumeroe01,Ccolonia,Cmunicipio,Cestado,Cciudad,Cpais,Ccodigop01,Ctelefono1,Ctelefono2,Ctelefono3,Ctelefono4,Cemail,Cdirecci01,Cnumeroi01,Ciddirec01"
            Else
                ' Each aliased column takes the AdminPAQ name, so the row reads below work for
                ' both systems. Columns such as Cciudad and Ctelefono1 are listed without an
                ' alias.
                campos = "CNOMBRECALLE as Cnombrec01,CNUMEROEXTERIOR as Cnumeroe01,CCOLONIA as Ccolonia,CMUNICIPIO as Cmunicipio,CESTADO as Cestado,Cciudad,Cpais,CCODIGOPOSTAL as Ccodigop01,Ctelefono1,Ctelefono2,Ctelefono3,Ctelefono4,Cemail,CDIRECCIONWEB as Cdirecci01,CNUMEROINTERIOR as Cnumeroi01,CIDDIRECCION as Ciddirec01"
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                tabla = "Mgw10011"
                ' The condition is built even when Gidentificador is empty, but it is only run
                ' after the empty check below.
                condicion = "WHERE Ciddirec01 = " & FrmGen002_Busquedas.Gidentificador
            Else
                tabla = "admDomicilios"
                condicion = "WHERE CIDDIRECCION = " & FrmGen002_Busquedas.Gidentificador
            End If


            ' With an empty identifier no query runs, and the address fields keep whatever they
            ' already held.
            If FrmGen002_Busquedas.Gidentificador <> "" Then
                Dim dtDir As DataTable = IClsDevuelveDts.DevuelveDTS(campos, tabla, condicion, 0).Tables(0)

                ' Only the first row is used. With zero rows, the fields are left unchanged and no
                ' message is shown.
                If dtDir.Rows.Count > 0 Then
                    Dim calle As String = dtDir(0)("Cnombrec01").ToString.Trim
                    Dim numExt As String = dtDir(0)("Cnumeroe01").ToString.Trim
                    Dim colonia As String = dtDir(0)("Ccolonia").ToString.Trim
                    Dim muni As String = dtDir(0)("Cmunicipio").ToString.Trim
                    Dim estado As String = dtDir(0)("Cestado").ToString.Trim
                    Dim ciudad As String = dtDir(0)("Cciudad").ToString.Trim
                    Dim cp As String = dtDir(0)("Ccodigop01").ToString.Trim
                    Dim tel1 As String = dtDir(0)("Ctelefono1").ToString.Trim
                    Dim tel2 As String = dtDir(0)("Ctelefono2").ToString.Trim
                    Dim tel3 As String = dtDir(0)("Ctelefono3").ToString.Trim
                    Dim tel4 As String = dtDir(0)("Ctelefono4").ToString.Trim
                    Dim correo As String = dtDir(0)("Cemail").ToString.Trim
                    Dim paginaWeb As String = dtDir(0)("Cdirecci01").ToString.Trim
                    Dim numInt As String = dtDir(0)("Cnumeroi01").ToString.Trim
                    Dim id As String = dtDir(0)("Ciddirec01").ToString.Trim
                    ' The argument order must match the parameter order of llenarcamposDir:
                    ' street, exterior number, colonia, municipality, state, city, postal code,
                    ' four phones, email, web page, interior number and address id.
                    llenarcamposDir(calle, numExt, colonia, muni, estado, ciudad, cp, tel1, tel2, tel3, tel4, correo, paginaWeb, numInt, id)
                End If
            End If



        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds TxtDirCli from the address boxes, skipping empty ones. Interior number and postal
    ''' code are not included. Example: street "Juarez", number "10", colonia "Centro", country
    ''' "Mexico", rest empty, gives "Juarez " + "10, " + "Centro, " + "Mexico" = "Juarez 10, Centro,
    ''' Mexico". If the country is empty, the text ends with ", ".
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click


        ' Clearing the text first keeps the concatenations below from appending to an earlier
        ' address.
        TxtDirCli.Text = ""

        If txtCalle.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtCalle.Text & " "
        End If

        If txtNumExt.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtNumExt.Text & ", "
        End If

        If txtColonia.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtColonia.Text & ", "
        End If


        If txtMunip.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtMunip.Text & ", "
        End If


        If txtCiudad.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtCiudad.Text & ", "
        End If

        If txtedo.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtedo.Text & ", "
        End If


        If txtpais.Text <> "" Then
            TxtDirCli.Text = TxtDirCli.Text & txtpais.Text
        End If

        ' After the text is composed, the fiscal panel is shown and EstadoGrp is called with True.
        pnlFiscal.Visible = True
        EstadoGrp(True)

    End Sub





    ''' <summary>
    ''' Loads the client's fiscal address directly, without opening the catalog. It filters by
    ''' idCliente with address type 0 and catalog type 1.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        Try

            Dim campos As String
            Dim tabla As String
            Dim condicion As String

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                campos = "Cnombrec01,Cnumeroe01,Ccolonia,Cmunicipio,Cestado,Cciudad,Cpais,Ccodigop01,Ctelefono1,Ctelefono2,Ctelefono3,Ctelefono4,Cemail,Cdirecci01,Cnumeroi01,Ciddirec01"
                tabla = "Mgw10011"
                ' Ctipodir01=0 is the same type value that Button3 labels 'Dir.Fiscal'. If several
                ' rows match, only the first fills the fields.
                condicion = "WHERE cidcatal01 = " & idCliente & " AND Ctipodir01=0 AND Ctipocat01=1"
            Else
                campos = "CNOMBRECALLE as Cnombrec01,CNUMEROEXTERIOR as Cnumeroe01,CCOLONIA as Ccolonia,CMUNICIPIO as Cmunicipio,CESTADO as Cestado,Cciudad,Cpais,CCODIGOPOSTAL as Ccodigop01,Ctelefono1,Ctelefono2,Ctelefono3,Ctelefono4,Cemail,CDIRECCIONWEB as Cdirecci01,CNUMEROINTERIOR as Cnumeroi01,CIDDIRECCION as Ciddirec01"
                tabla = "admDomicilios"
                condicion = "WHERE CIDCATALOGO = " & idCliente & " AND CTIPODIRECCION=0 AND CTIPOCATALOGO=1"
            End If
            ' The fourth argument is 0 here, as in Button3, and Tables(0) is taken as the result.
            Dim dtDir As DataTable = IClsDevuelveDts.DevuelveDTS(campos, tabla, condicion, 0).Tables(0)

            If dtDir.Rows.Count > 0 Then
                Dim calle As String = dtDir(0)("Cnombrec01").ToString.Trim
                Dim numExt As String = dtDir(0)("Cnumeroe01").ToString.Trim
                Dim colonia As String = dtDir(0)("Ccolonia").ToString.Trim
                Dim muni As String = dtDir(0)("Cmunicipio").ToString.Trim
                Dim estado As String = dtDir(0)("Cestado").ToString.Trim
                Dim ciudad As String = dtDir(0)("Cciudad").ToString.Trim
                Dim cp As String = dtDir(0)("Ccodigop01").ToString.Trim
                Dim tel1 As String = dtDir(0)("Ctelefono1").ToString.Trim
                Dim tel2 As String = dtDir(0)("Ctelefono2").ToString.Trim
                Dim tel3 As String = dtDir(0)("Ctelefono3").ToString.Trim
                Dim tel4 As String = dtDir(0)("Ctelefono4").ToString.Trim
                Dim correo As String = dtDir(0)("Cemail").ToString.Trim
                Dim paginaWeb As String = dtDir(0)("Cdirecci01").ToString.Trim
                Dim numInt As String = dtDir(0)("Cnumeroi01").ToString.Trim
                Dim id As String = dtDir(0)("Ciddirec01").ToString.Trim
                llenarcamposDir(calle, numExt, colonia, muni, estado, ciudad, cp, tel1, tel2, tel3, tel4, correo, paginaWeb, numInt, id)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the form-level fields (calle, numInt, cp, estadoD, paginaInt, email and the rest)
    ''' back into the address boxes. The boxes only return to the client's data if those fields were
    ''' filled beforehand.
    ''' </summary>
    Private Sub reestablecerDirFis()

        'reestablecer los datos originales del cliente
        txtCalle.Text = calle
        txtNumInt.Text = numInt
        txtNumExt.Text = numExt
        txtColonia.Text = colonia
        txtCp.Text = cp
        txtMunip.Text = municipio
        txtCiudad.Text = ciudad
        txtedo.Text = estadoD
        txtpais.Text = pais
        txtTel1.Text = tel1
        txtTel2.Text = tel2
        txtTel3.Text = tel3
        txtTel4.Text = tel4
        txtPag.Text = paginaInt
        txtCorreo.Text = email


    End Sub

    ''' <summary>
    ''' Empties every address text box but leaves the saved form-level address fields untouched, so
    ''' reestablecerDirFis can still restore them afterwards.
    ''' </summary>
    Private Sub limpiarDir()

        txtCalle.Text = ""
        txtNumInt.Text = ""
        txtNumExt.Text = ""
        txtColonia.Text = ""
        txtCp.Text = ""
        txtMunip.Text = ""
        txtCiudad.Text = ""
        txtedo.Text = ""
        txtpais.Text = ""
        txtNumInt.Text = ""
        txtTel1.Text = ""
        txtTel2.Text = ""
        txtTel3.Text = ""
        txtTel4.Text = ""
        txtPag.Text = ""
        txtCorreo.Text = ""


    End Sub


    ''' <summary>
    ''' Resets the order header, the grid and the totals for a new order and sets idPedido to 0. The
    ''' address boxes other than TxtDirCli, and idDir, are not touched here.
    ''' </summary>
    Private Sub limpiar()

        idPedido = 0

        TxtCodigo.Text = ""
        TxtNombre.Text = ""
        TxtRfc.Text = ""
        TxtDirCli.Text = ""
        txtTipo.Text = ""
        txtCodAgente.Text = ""
        txtAgente.Text = ""
        ' The currency list is emptied, not just deselected, so it has to be filled again before a
        ' currency can be chosen.
        CmbMoneda.Items.Clear()
        DgvPedidos.Rows.Clear()

        grbDetalle.Enabled = False
        btnCliente.Enabled = True
        btnDocto.Enabled = False

        txtRef.Text = ""
        txtobserv.Text = ""
        txtExt1.Text = ""
        txtExt2.Text = ""
        txtExt3.Text = ""
        ' Tax boxes reset to "0" and money totals to "0.00", matching the values set for a new
        ' folio further below.
        txtImp1.Text = "0"
        txtImp2.Text = "0"
        txtImp3.Text = "0"

        txtTotal.Text = "0.00"
        txtSub.Text = "0.00"
        txtIva.Text = "0.00"
        txtDesc.Text = "0.00"
        txtTotalProd.Text = "0.00"
        GrpMotivo.Visible = False

        LblEdo.Text = ""
        lblEstado.Text = ""

        tsbEmbarque.Visible = False

        tsbProd.Visible = False
        tsbverif.Visible = False
        GrpMotivo.Visible = False
        Dim param As String = ""
    End Sub

    Private Sub txtFolio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolio.GotFocus

    End Sub


    Private Sub txtFolio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        ' Keystrokes in the folio box are passed to IClsLlenaControl.numeros, together with the
        ' box and 0 as the last argument.
        IClsLlenaControl.numeros(e, txtFolio, , 0)
    End Sub

    Private Sub txtFolio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFolio.KeyUp

        ' Enter runs folios(). Leaving the box runs the separate existence check in
        ' txtFolio_LostFocus, so both paths can fire for one entry.
        If e.KeyCode = Keys.Enter Then
            folios()

        End If

    End Sub

    ''' <summary>
    ''' Decides whether the typed folio is an existing order or a new one. A non-numeric folio makes
    ''' CLng throw, and the handler below shows that message.
    ''' </summary>
    Private Sub txtFolio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolio.LostFocus
        Try
            ' An empty folio does nothing, so leaving a blank box keeps the current form state.
            If txtFolio.Text = "" Then
                Exit Sub
            End If

            Dim existe As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The lookup uses the series currently in Txtserie, with single quotes doubled for
                ' the SQL literal.
                existe = IClsDevuelveDts.DevuelveValor("Cfolio", "Mgw10008", "WHERE cidconce01=2 and Cfolio=" & CLng(txtFolio.Text) & " and cseriedo01='" & Txtserie.Text.Replace("'", "''") & "'", "S")

            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    existe = IClsDevuelveDts.DevuelveValor("Cfolio", "admDocumentos", "WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" & CLng(txtFolio.Text) & " and CSERIEDOCUMENTO='" & Txtserie.Text.Replace("'", "''") & "'", "S")
                Else
                    ' In the third system, the match uses the folio and the company id in
                    ' OdbConnection.iIdEmpresa, not the series.
                    existe = IClsDevuelveDts.DevuelveValor("Folio", "docDocument", "WHERE DocumentTypeID = 40 and Folio = " & CLng(txtFolio.Text) & " and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, "S").Trim
                End If

            End If

            ' The code treats the text "NULL" from DevuelveValor as no match. Any other value
            ' loads the existing order through llenarPedido.
            If existe <> "NULL" Then
                llenarPedido()

            Else
                ' Both ids are cleared before limpiar, because limpiar resets idPedido but not
                ' idDir.
                idDir = 0
                idPedido = 0
                limpiar()
                Dim serie As Double = 0

                Dim txtserieaux As String = Txtserie.Text

                Dim ban1 As Boolean = True
                Dim ban2 As Boolean = True
                Dim ban3 As Boolean = True
                Dim ban4 As Boolean = True
                Dim ban5 As Boolean = True
                Dim ban6 As Boolean = True

                Dim ban7 As Boolean = True

                ' All button flags are True except the seventh argument, which is passed as False.
                botones(ban1, ban2, ban3, ban4, ban5, ban6, False, ban7)


                picRef.Visible = True
                picRef.Visible = True
                PicCred.Visible = True

                txtImp1.Text = "0"
                txtImp2.Text = "0"
                txtImp3.Text = "0"

                ' Adds one empty grid row to start the new order's first line.
                DgvPedidos.Rows.Add()

                btnGrid.Visible = True
                chkMovadmon.Checked = False

                ' For a new folio, the series is replaced by the concept's default series.
                ' Example: a lookup returning "NULL" or "" leaves Txtserie blank, while "A " is
                ' trimmed and becomes "A".
                Dim serieDoc As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    serieDoc = IClsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE ccodigoc01='" & txtConcepto.Text.Replace("'", "''") & "'", "S").Trim

                    If (serieDoc = "" Or serieDoc = "NULL") Then
                        Txtserie.Text = ""
                    Else
                        Txtserie.Text = serieDoc
                    End If
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        serieDoc = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & txtConcepto.Text.Replace("'", "''") & "'", "S").Trim
                        If (serieDoc = "" Or serieDoc = "NULL") Then
                            Txtserie.Text = ""
                        Else
                            Txtserie.Text = serieDoc
                        End If
                    Else
                        ' The third system takes the series from engDocumentFolio for ModuleID 967
                        ' and the current company.
                        Dim serie2 As String = IClsDevuelveDts.DevuelveValor("Serie", "engDocumentFolio", "Where ModuleID = 967 and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, "S").Trim
                        Txtserie.Text = IIf(serie2 = "NULL", "", serie2)
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any failure, including a non-numeric folio or a query error, is only shown in a
            ' message box, and the form keeps the state reached so far.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
