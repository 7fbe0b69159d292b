' Turns the customer code typed on the order form into customer, address, currency and
' exchange-rate state. vaciarCliente picks one of three table layouts by
' OdbConnection.sTipoSistema and builds the SQL text for it. It reads every result by column
' position and writes both form controls and the form-level fields varClienteStock, idDir,
' idMoned1, idMoned2 and idCliente. The fiscal address goes to llenarcamposDir before the delivery
' fields are filled. fechaProd runs only after the due and delivery date pickers have been set and
' enabled, on both the found and the not-found path.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json.Linq


Imports System.Data.Common
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.ReportingServices
Partial Public Class FrmVts08
    Inherits Form
#Region "   vaciarCliente"
    ''' <summary>
    ''' Loads the customer typed in TxtCodigo from the back end named by OdbConnection.sTipoSistema.
    ''' It fills the fiscal and delivery addresses, due date, currency list and exchange rate, and
    ''' enables detail entry only once a rate is known. Any value other than "AdminPAQ" or "LORLEREL
    ''' I COMERCIAL" uses the org* tables.
    ''' </summary>
    Private Sub vaciarCliente()
        ' Any failure in a lookup or conversion jumps to the Catch, which only shows the message.
        ' Controls and fields assigned before the failure keep their new values.
        Try
            ' Read by position: 0 name, 1 tax id, 2 street, 3 ext. number, 4 colonia or city, 5
            ' currency name, 8 first currency id, 9 customer id, 10 second currency id, 11-14
            ' municipality, city, state, country, 15 zip, 16-21 phones, mail, web, 22 int. number,
            ' 23 customer id again, 24 credit days. All three queries must keep this order.
            Dim dtsCliente As DataTable
            Dim clienteStock As String
            ' The comparison is an exact string match, so "LORLEREL I COMERCIAL PRO" equals
            ' neither name and takes the org* branch here and in every later back-end choice.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Single quotes in the code are doubled before being placed inside the literal.
                ' The LEFT JOINs keep a customer that has no address, currency or agent row, and
                ' those columns then come back empty. Only row 0 is read, so if several address
                ' rows join, the first one returned wins.
                dtsCliente = IClsDevuelveDts.DevuelveDTS("M2.Crazonso01,M2.CRFC,M11.Cnombrec01,M11.Cnumeroe01,M11.Ccolonia,M34.Cnombrem01,M1.Ccodigoa01,M1.Cnombrea01,M2.Cidmoneda,M2.Cidclien01,M2.Cidmoneda2,M11.Cmunicipio,M11.Cciudad,M11.Cestado,M11.Cpais,M11.ccodigop01,M11.Ctelefono1,M11.Ctelefono2,M11.Ctelefono3,M11.Ctelefono4,M11.Cemail,M11.Cdirecci01,M11.Cnumeroi01,M2.Cidclien01,M2.Cdiascre01", "Mgw10002 as M2 LEFT JOIN Mgw10011 as M11 ON M2.Cidclien01=M11.Cidcatal01 LEFT JOIN Mgw10034 as M34 ON M2.Cidmoneda2=M34.Cidmoneda LEFT JOIN Mgw10001 as M1 ON M2.Cidagent01=M1.Cidagente", "WHERE M2.Ccodigoc01 ='" & TxtCodigo.Text.Trim.Replace("'", "''") & "' AND CTIPOCLI01 <= 2 AND Ctipocat01 = 1", 0).Tables(0)
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Same 25 columns and filters as the AdminPAQ query, using the adm* table and
                    ' column names.
                    dtsCliente = IClsDevuelveDts.DevuelveDTS("M2.Crazonsocial,M2.CRFC,M11.CNOMBRECALLE,M11.CNUMEROEXTERIOR,M11.Ccolonia,M34.CNOMBREMONEDA,M1.CCODIGOAGENTE,M1.CNOMBREAGENTE,M2.Cidmoneda,M2.CIDCLIENTEPROVEEDOR,M2.Cidmoneda2,M11.Cmunicipio,M11.Cciudad,M11.Cestado,M11.Cpais,M11.CCODIGOPOSTAL,M11.Ctelefono1,M11.Ctelefono2,M11.Ctelefono3,M11.Ctelefono4,M11.Cemail,M11.CDIRECCIONWEB,M11.CNUMEROINTERIOR,M2.CIDCLIENTEPROVEEDOR,M2.CDIASCREDITOCLIENTE", "admClientes as M2 LEFT JOIN admDomicilios as M11 ON M2.CIDCLIENTEPROVEEDOR=M11.CIDCATALOGO LEFT JOIN admMonedas as M34 ON M2.Cidmoneda2=M34.Cidmoneda LEFT JOIN admAgentes as M1 ON M2.CIDAGENTEVENTA=M1.CIDAGENTE", "WHERE M2.CCODIGOCLIENTE ='" & TxtCodigo.Text.Trim.Replace("'", "''") & "' AND CTIPOCLIENTE <= 2 AND CTIPOCATALOGO = 1", 0).Tables(0)
                Else
                    ' Columns 16-21 are empty literals here, so phones, email and web come back
                    ' blank. Column 10 repeats CurrencyID, so columns 8 and 10 are always equal
                    ' and the second-currency step below never adds an entry. Customers with
                    ' BlackListStatusID 3 and customers of other companies are excluded. Column
                    ' 24, the day count, is an empty literal too, so the due date is the order date.
                    dtsCliente = IClsDevuelveDts.DevuelveDTS("be.OfficialName, ik.IdentificationValue, ad.Street, ad.ExtNumber, ad.City, rc.Currency, cn.ContactID, cn.FirstName + ' ' + cn.LastNameFather, rc.CurrencyID, c.CustomerID, rc.CurrencyID, ad.Municipality, ad.Municipality, ad.StateProvince, rco.CountryName, ad.ZipCode, '' as tel1, '' as tel2, '' as tel3, '' as tel4, '' as mail, '' as web, ad.IntNumber, c.CustomerID, '' as dias", " orgCustomer c left Join engRefCurrency rc on c.CurrencyID = rc.CurrencyID left Join orgContact cn on c.SalesRepContactID = cn.ContactID left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID left join orgAddress a on ik.BusinessEntityID = a.BusinessEntityID left join orgAddressDetail ad on a.AddressDetailID = ad.AddressDetailID left join engRefCountry rco on ad.CountryID = rco.CountryID", " where be.BusinessEntityKey = '" + TxtCodigo.Text.Trim.Replace("'", "''") + "' and isnull(c.BlackListStatusID, 0) <> 3 and c.OwnedBusinessEntityID = " + CStr(OdbConnection.iIdEmpresa), 0).Tables(0)
                End If
            End If


            ' Looks for configuration entry ident 25, whose valor holds a customer id, and checks
            ' whether that customer has the typed code.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                clienteStock = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "tblconfiguraciontk INNER JOIN Mgw10002 ON tblconfiguraciontk.valor = mgw10002.cidclien01", "WHERE ident=25 AND Ccodigoc01='" + TxtCodigo.Text.Replace("'", "''") + "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                clienteStock = IClsDevuelveDts.DevuelveValor("CcodigoCliente", "tblconfiguraciontk INNER JOIN admClientes ON tblconfiguraciontk.valor = admclientes.CIDCLIENTEPROVEEDOR", "WHERE ident=25 AND CCODIGOCLIENTE='" + TxtCodigo.Text.Replace("'", "''") + "'", "S").Trim
            Else
                clienteStock = IClsDevuelveDts.DevuelveValor("be.BusinessEntityKey", "tblconfiguraciontk tc inner join orgCustomer oc ON tc.valor = oc.CustomerID inner join orgBusinessEntity be ON oc.BusinessEntityID = be.BusinessEntityID", "WHERE tc.ident=25 AND be.BusinessEntityKey='" + TxtCodigo.Text.Replace("'", "''") + "'", "S").Trim
            End If


            ' The text "NULL" is treated as no match. The flag is set before knowing whether the
            ' customer exists, so an unknown code also resets it to 0.
            If clienteStock <> "NULL" Then
                varClienteStock = 1
            Else
                varClienteStock = 0
            End If

            ' With no row, either the code does not exist or the customer fails the type, catalog,
            ' black-list or company filters. The Else path then looks the code up again without
            ' those filters.
            If dtsCliente.Rows.Count > 0 Then
                ' Code 12 with empty text is the same call made once a rate is found. Code 10 is
                ' used for the missing-rate warning.
                Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 12)

                ' The one-line address is rebuilt from scratch and skips each empty part with its
                ' separator. Example: street "Juarez", no ext. number, colonia "Centro", country
                ' "MX" gives "Juarez Centro, MX".
                TxtDirCli.Text = ""
                If dtsCliente(0)(2).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(2).ToString.Trim & " "
                End If

                If dtsCliente(0)(3).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(3).ToString.Trim & ", "
                End If

                If dtsCliente(0)(4).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(4).ToString.Trim & ", "
                End If
                If dtsCliente(0)(11).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(11).ToString.Trim & ", "
                End If
                If dtsCliente(0)(12).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(12).ToString.Trim & ", "
                End If
                If dtsCliente(0)(13).ToString.Trim <> "" Then
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(13).ToString.Trim & ", "
                End If
                If dtsCliente(0)(14).ToString.Trim <> "" Then
                    ' The country is appended without a separator. It is meant to be the last
                    ' part.
                    TxtDirCli.Text = TxtDirCli.Text & dtsCliente(0)(14).ToString.Trim
                End If

                ' The same fiscal parts go to llenarcamposDir. Its idDireccionCliente argument is
                ' column 23, which every query fills with the customer id, not an address id.
                Dim calle As String = dtsCliente(0)(2).ToString.Trim
                Dim colonia As String = dtsCliente(0)(4).ToString.Trim
                Dim estado As String = dtsCliente(0)(13).ToString.Trim
                Dim ciudad As String = dtsCliente(0)(12).ToString.Trim
                Dim pais As String = dtsCliente(0)(14).ToString.Trim
                Dim localidad As String = dtsCliente(0)(11).ToString.Trim
                Dim codigoPostal As String = dtsCliente(0)(15).ToString.Trim
                Dim RFC As String = dtsCliente(0)(1).ToString.Trim
                Dim telefono As String = dtsCliente(0)(16).ToString.Trim
                Dim idDireccionCliente As String = dtsCliente(0)(23).ToString.Trim
                Dim numExt As String = dtsCliente(0)(3).ToString.Trim
                Dim numInt As String = dtsCliente(0)(22).ToString.Trim
                Dim telefono2 As String = dtsCliente(0)(17).ToString.Trim
                Dim email As String = dtsCliente(0)(20).ToString.Trim
                Dim web As String = dtsCliente(0)(21).ToString.Trim
                llenarcamposDir(calle, colonia, estado, ciudad, pais, localidad, codigoPostal, RFC, telefono, idDireccionCliente, numExt, numInt, telefono2, email, web)
                ' idDir also receives the customer id from column 23.
                idDir = dtsCliente(0)(23).ToString.Trim


                ' dtsDir has its own column order: street, ext., int., colonia, zip, municipality,
                ' city, state, country, phone. It differs from dtsCliente.
                Dim dtsDir As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Ctipodir01=1 limits the result to one address type of the customer.
                    dtsDir = IClsDevuelveDts.DevuelveDTS("Cnombrec01,Cnumeroe01,Cnumeroi01,Ccolonia,ccodigop01,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1", "mgw10002 INNER JOIN mgw10011 ON mgw10002.cidclien01 = mgw10011.Cidcatal01", "WHERE Ctipodir01=1 AND Ctipocat01=1 AND Ccodigoc01 ='" & TxtCodigo.Text.Trim.Replace("'", "''") & "'", 0).Tables(0)
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        dtsDir = IClsDevuelveDts.DevuelveDTS("CNOMBRECALLE,CNUMEROEXTERIOR,CNUMEROINTERIOR,Ccolonia,CCODIGOPOSTAL,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1", "admClientes INNER JOIN admDomicilios ON admClientes.CIDCLIENTEPROVEEDOR = admDomicilios.CIDCATALOGO", "WHERE CTIPODIRECCION=1 AND CTIPOCATALOGO=1 AND CCODIGOCLIENTE ='" & TxtCodigo.Text.Trim.Replace("'", "''") & "'", 0).Tables(0)
                    Else
                        ' This query has no address-type filter, so it reads the same address rows
                        ' as the customer query. It adds the phone from communication channel type
                        ' 2, and column 6 repeats Municipality as the city.
                        dtsDir = IClsDevuelveDts.DevuelveDTS("ad.Street, ad.ExtNumber, ad.IntNumber, ad.City, ad.ZipCode, ad.Municipality, ad.Municipality as ciudad, ad.StateProvince, rco.CountryName, cc.ChannelValue as tel1", " orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgCommunicationChannel cc on c.BusinessEntityID = cc.BusinessEntityID And cc.ChannelTypeID = 2 left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID left join orgAddress a on ik.BusinessEntityID = a.BusinessEntityID left join orgAddressDetail ad on a.AddressDetailID = ad.AddressDetailID left join engRefCountry rco on ad.CountryID = rco.CountryID", " where be.BusinessEntityKey = '" + TxtCodigo.Text.Trim.Replace("'", "''") + "' and isnull(c.BlackListStatusID, 0) <> 3 and c.OwnedBusinessEntityID =" + CStr(OdbConnection.iIdEmpresa), 0).Tables(0)
                    End If
                End If

                ' Delivery fields come from dtsDir when it has a row. Otherwise they fall back to
                ' the fiscal columns of dtsCliente.
                If dtsDir.Rows.Count > 0 Then
                    TxtCalleE.Text = dtsDir(0)(0).ToString.Trim
                    txtNumExtE.Text = dtsDir(0)(1).ToString.Trim
                    txtNumIntE.Text = dtsDir(0)(2).ToString.Trim
                    txtColoniaE.Text = dtsDir(0)(3).ToString.Trim
                    txtCodPosE.Text = dtsDir(0)(4).ToString.Trim
                    txtMunicipioE.Text = dtsDir(0)(5).ToString.Trim
                    txtCiudadE.Text = dtsDir(0)(6).ToString.Trim
                    txtEstadoE.Text = dtsDir(0)(7).ToString.Trim
                    txtPaisE.Text = dtsDir(0)(8).ToString.Trim
                    txtTelefono1E.Text = dtsDir(0)(9).ToString.Trim
                Else
                    ' The fallback maps dtsCliente positions onto the dtsDir order, for example
                    ' int. number from column 22 and zip from column 15.
                    TxtCalleE.Text = dtsCliente(0)(2).ToString.Trim
                    txtNumExtE.Text = dtsCliente(0)(3).ToString.Trim
                    txtNumIntE.Text = dtsCliente(0)(22).ToString.Trim
                    txtColoniaE.Text = dtsCliente(0)(4).ToString.Trim
                    txtCodPosE.Text = dtsCliente(0)(15).ToString.Trim
                    txtMunicipioE.Text = dtsCliente(0)(11).ToString.Trim
                    txtCiudadE.Text = dtsCliente(0)(12).ToString.Trim
                    txtEstadoE.Text = dtsCliente(0)(13).ToString.Trim
                    txtPaisE.Text = dtsCliente(0)(14).ToString.Trim
                    txtTelefono1E.Text = dtsCliente(0)(16).ToString.Trim
                End If
                ' The address panel is hidden when the customer was found and shown on the
                ' not-found path.
                picDir.Visible = False


                ' Column 24 is the credit-day count. Empty means 0 days, and any non-numeric text
                ' makes CInt throw into the Catch.
                Dim tipo As Integer
                If dtsCliente(0)(24).ToString.Trim = "" Then
                    tipo = 0
                Else
                    tipo = CInt(dtsCliente(0)(24).ToString.Trim)
                End If
                ' Example: 30 credit days put the due date 30 days after the order date. An order
                ' with a nonzero idPedido keeps its current due date.
                If idPedido = 0 Then dtpfechaVen.Value = dtpFechaPed.Value.AddDays(tipo)

                ' In AdminPAQ and adm*, column 5 is the name of the second currency (joined on
                ' Cidmoneda2). In org* it is the name for CurrencyID.
                CmbMoneda.Items.Clear()
                CmbMoneda.Items.Add(dtsCliente(0)(5).ToString.Trim)
                ' ValueMember receives idMoned2 as it stood before this load, because idMoned2 is
                ' reassigned two lines later.
                CmbMoneda.ValueMember = idMoned2
                idMoned1 = dtsCliente(0)(8).ToString.Trim
                idMoned2 = dtsCliente(0)(10).ToString.Trim
                CmbMoneda.Text = dtsCliente(0)(5).ToString.Trim


                ' When the customer's two currency ids differ, the first currency's name is added
                ' as a second choice. Only the AdminPAQ and adm* back ends add it.
                If dtsCliente(0)(8).ToString.Trim <> dtsCliente(0)(10).ToString.Trim Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        CmbMoneda.Items.Add(IClsDevuelveDts.DevuelveValor("Cnombrem01", "Mgw10034", "WHERE Cidmoneda=" + dtsCliente(0)(8).ToString().Trim, "S").Trim)
                    Else
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            CmbMoneda.Items.Add(IClsDevuelveDts.DevuelveValor("CNOMBREMONEDA", "admMonedas", "WHERE CIDMONEDA=" + dtsCliente(0)(8).ToString().Trim, "S").Trim)
                        End If
                    End If

                    CmbMoneda.ValueMember = idMoned1
                End If

                ' Column 9 is the customer id that later steps of the form use as idCliente.
                idCliente = dtsCliente(0)(9).ToString.Trim

                ' Currency id 1, or id 3 on "LORLEREL I COMERCIAL PRO", gets a fixed rate of 1 and
                ' needs no lookup.
                If idMoned1 = 1 Or (idMoned1 = 3 And OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL PRO") Then
                    txtTipo.Text = FormatNumber("1", decTipoCa, TriState.UseDefault, TriState.False, TriState.False)
                    grbDetalle.Enabled = True
                Else
                    ' The rate is looked up for the first currency id. Lookups in the first two
                    ' back ends depend on the order date.
                    Dim fecha As Date = dtpFechaPed.Value
                    Dim tc As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The date is sent as MM/dd/yyyy text and converted by CTOD in the query.
                        tc = IClsDevuelveDts.DevuelveValor("Cimporte", "mgw10035", "WHERE Cidmoneda=" + idMoned1 + " AND Cfecha = CTOD('" + fecha.ToString("MM/dd/yyyy") + "')", "S").Trim
                    Else
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            Dim fechac As String = fecha.ToString("yyyy/MM/dd")
                            ' CFECHA is formatted to dd/MM/yyyy text on the server and compared
                            ' with the order date in the same format, so only the day is matched,
                            ' not the time.
                            tc = IClsDevuelveDts.DevuelveValor("Cimporte", "admTiposCambio", "WHERE CIDMONEDA=" + idMoned1 + " AND FORMAT(CFECHA,'dd/MM/yyyy') ='" + fecha.ToString("dd/MM/yyyy") + "'", "S").Trim
                        Else
                            ' Here the rate is one stored value per currency and does not depend
                            ' on the order date.
                            tc = IClsDevuelveDts.DevuelveValor("rate", "engRefCurrency", "WHERE CurrencyID=" + idMoned1, "S").Trim

                        End If
                    End If

                    ' Without a rate, grbDetalle is not enabled by this call, so detail lines
                    ' cannot be entered until a rate is set elsewhere.
                    If tc = "NULL" Then
                        Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe tipo de cambio para esta fecha, asi como también no existe el tipo de Moneda", 10)
                    Else
                        Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 12)
                        ' The rate is shown with decTipoCa decimals, no parentheses for negatives
                        ' and no digit grouping. With decTipoCa 4, "17.5" is shown as "17.5000".
                        txtTipo.Text = FormatNumber(tc, decTipoCa, TriState.UseDefault, TriState.False, TriState.False)
                        grbDetalle.Enabled = True
                    End If
                End If

                ' Disabling btnCliente fixes the loaded customer, while the document button and
                ' both date pickers open for editing.
                btnCliente.Enabled = False
                btnDocto.Enabled = True
                dtpfechaVen.Enabled = True
                dtpFechaEnt.Enabled = True
                fechaProd()
                dtpfechaVen.Focus()
            Else
                ' The lookups below skip the type and black-list filters of the main query. For
                ' any back end other than AdminPAQ they read admClientes, including org* systems.
                picDir.Visible = True
                ' DevuelveValor is asked for an integer ("I"). The credit days read here feed no
                ' due-date change in this path.
                Dim tipo As Integer = CInt(IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Cdiascre01", "CDIASCREDITOCLIENTE"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10002", "admClientes"), "WHERE " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "I"))

                CmbMoneda.Items.Clear()
                ' This currency name joins on the first currency id (CIDMONEDA), whereas column 5
                ' in the found path joins on the second.
                CmbMoneda.Items.Add(IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CNOMBREM01", "CNOMBREMONEDA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10002", "admClientes") & " M2 inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10034", "admMonedas") & " M34 on M2.CIDMONEDA=M34.CIDMONEDA", "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "S"))
                CmbMoneda.ValueMember = idMoned2
                ' Both currency ids are read as integers, one query each, from the customer row
                ' matched by code.
                idMoned1 = IClsDevuelveDts.DevuelveValor("Cidmoneda", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10002", "admclientes"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "I")
                idMoned2 = IClsDevuelveDts.DevuelveValor("Cidmoneda2", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10002", "admclientes"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "I")

                CmbMoneda.Text = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CNOMBREM01", "CNOMBREMONEDA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10002", "admClientes") & " M2 inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10034", "admMonedas") & " M34 on M2.CIDMONEDA=M34.CIDMONEDA", "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                ' The same second-choice rule as the found path: only AdminPAQ and adm* add the
                ' first currency's name.
                If idMoned1 <> idMoned2 Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        CmbMoneda.Items.Add(IClsDevuelveDts.DevuelveValor("Cnombrem01", "Mgw10034", "WHERE Cidmoneda=" + idMoned1, "S"))
                    Else
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            CmbMoneda.Items.Add(IClsDevuelveDts.DevuelveValor("CNOMBREMONEDA", "admMonedas", "WHERE CIDMONEDA=" + idMoned1, "S"))
                        End If
                    End If

                    CmbMoneda.ValueMember = idMoned1
                End If

                ' idCliente is set even though the customer did not pass the main query's filters.
                idCliente = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidclien01", "CIDCLIENTEPROVEEDOR"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10002", "admclientes"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoc01", "CCODIGOCLIENTE") & "='" & TxtCodigo.Text.Replace("'", "''") & "'", "I")

                ' The same rate rules as the found path: a fixed 1 for currency 1 (or 3 on the PRO
                ' system), otherwise a per-back-end lookup.
                If idMoned1 = 1 Or (idMoned1 = 3 And OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL PRO") Then
                    txtTipo.Text = FormatNumber("1", decTipoCa, TriState.UseDefault, TriState.False, TriState.False)
                    grbDetalle.Enabled = True
                Else
                    Dim fecha As Date = dtpFechaPed.Value
                    Dim tc As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        tc = IClsDevuelveDts.DevuelveValor("Cimporte", "mgw10035", "WHERE Cidmoneda=" + idMoned1 + " AND Cfecha = CTOD('" + fecha.ToString("MM/dd/yyyy") + "')", "S").Trim
                    Else
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            Dim fechac As String = fecha.ToString("yyyy/MM/dd")
                            tc = IClsDevuelveDts.DevuelveValor("Cimporte", "admTiposCambio", "WHERE CIDMONEDA=" + idMoned1 + " AND FORMAT(CFECHA,'dd/MM/yyyy') ='" + fecha.ToString("dd/MM/yyyy") + "'", "S").Trim
                        Else
                            tc = IClsDevuelveDts.DevuelveValor("rate", "engRefCurrency", "WHERE CurrencyID=" + idMoned1, "S").Trim
                        End If
                    End If
                    If tc = "NULL" Then
                        Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe tipo de cambio para esta fecha, asi como también no existe el tipo de Moneda", 10)
                    Else
                        Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 12)
                        txtTipo.Text = FormatNumber(tc, decTipoCa, TriState.UseDefault, TriState.False, TriState.False)
                        grbDetalle.Enabled = True
                    End If
                End If



                ' Unlike the found path, btnCliente stays enabled so another customer can still be
                ' chosen.
                btnCliente.Enabled = True
                btnDocto.Enabled = True
                dtpfechaVen.Enabled = True
                dtpFechaEnt.Enabled = True
                fechaProd()
                dtpfechaVen.Focus()
            End If

        Catch ex As Exception
            ' Only the exception text is shown. The user gets no hint of which lookup failed.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
