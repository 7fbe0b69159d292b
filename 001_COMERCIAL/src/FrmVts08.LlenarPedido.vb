' Loads an already-saved order into the form. It reads the header from the first row of dtPedido
' and the line items from dtPedido2, then fills the customer, billing and delivery addresses,
' dates, amounts and the item grid. The order's status is taken from its amounts and from the
' Seguimiento tracking table, and it decides which toolbar buttons and groups are enabled through
' botones. OdbConnection.sTipoSistema chooses the table and column names for each lookup, with one
' branch for AdminPAQ, one for the Comercial schema and a third for any other system. Under Option
' Compare Text, every string equality test here ignores case, including the system-type checks and
' the "NULL" tracking marker.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Net.Mail


Partial Public Class FrmVts08
    Inherits Form

    Private Sub llenar()
        Me.Cursor = Cursors.WaitCursor
        ' limpiar runs before any value is loaded, so whatever it resets cannot overwrite the data
        ' filled in below.
        limpiar()


        ' Everything below depends on a header row. With an empty dtPedido the form stays as
        ' limpiar left it and no button states are changed.
        If dtPedido.Rows.Count > 0 Then
            TxtCodigo.Text = dtPedido.Rows(0).Item("Ccodigoc01").ToString.Trim
            TxtNombre.Text = dtPedido.Rows(0).Item("Crazonso01").ToString.Trim
            TxtRfc.Text = dtPedido.Rows(0).Item("Crfc").ToString.Trim
            txtCodAgente.Text = dtPedido.Rows(0).Item("Ccodigoa01").ToString.Trim
            txtAgente.Text = dtPedido.Rows(0).Item("Cnombrea01").ToString.Trim
            txtTipo.Text = FormatNumber(dtPedido.Rows(0).Item("Ctextoex01").ToString.Trim, )
            Txtserie.Text = dtPedido.Rows(0).Item("Cseriedocumento").ToString

            ' The combo gets Cnombremoneda as its only new item but displays Cnombremoneda1, and
            ' both currency ids are kept in idMoned1 and idMoned2 for later use.
            CmbMoneda.Items.Add(dtPedido.Rows(0).Item("Cnombremoneda").ToString.Trim)
            CmbMoneda.Text = dtPedido.Rows(0).Item("Cnombremoneda1").ToString.Trim
            idMoned1 = dtPedido.Rows(0).Item("idMoneda").ToString.Trim
            idMoned2 = dtPedido.Rows(0).Item("IDMONEDA1").ToString.Trim
            TxtDirCli.Text = ""
            ' "<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< Obtiene la Direccion 1 del cliente  >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

            If dtPedido.Rows(0).Item("Cnombredi01").ToString.Trim <> "" Then
                ' Each non-empty part adds itself plus a separator and empty parts are skipped.
                ' For example, street "Main", number "12" and colonia "Centro" with everything
                ' else blank gives "Main 12, Centro ".
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Cnombredi01").ToString.Trim & " "
            End If

            If dtPedido.Rows(0).Item("Cnumeroe01").ToString.Trim <> "" Then
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Cnumeroe01").ToString.Trim & ", "
            End If

            If dtPedido.Rows(0).Item("Ccolonia").ToString.Trim <> "" Then
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Ccolonia").ToString.Trim & " "
            End If

            If dtPedido.Rows(0).Item("Cmunicipio").ToString.Trim <> "" Then
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Cmunicipio").ToString.Trim & " "
            End If

            If dtPedido.Rows(0).Item("Cestado").ToString.Trim <> "" Then
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Cestado").ToString.Trim & " "
            End If

            If dtPedido.Rows(0).Item("Cpais").ToString.Trim <> "" Then
                TxtDirCli.Text = TxtDirCli.Text & dtPedido.Rows(0).Item("Cpais").ToString.Trim
            End If

            ' The same billing columns seed both the fiscal set and the "c" set of variables. The
            ' "c" set is later overwritten if a separate delivery address is found.
            Dim calle As String = dtPedido.Rows(0).Item("cnombredi01").ToString.Trim

            Dim noE As String = dtPedido.Rows(0).Item("cnumeroe01").ToString.Trim

            Dim noI As String = dtPedido.Rows(0).Item("cnumeroi01").ToString.Trim

            Dim col As String = dtPedido.Rows(0).Item("ccolonia").ToString.Trim

            Dim cp As String = dtPedido.Rows(0).Item("ccodigop01").ToString.Trim

            Dim callec As String = dtPedido.Rows(0).Item("cnombredi01").ToString.Trim

            Dim noEc As String = dtPedido.Rows(0).Item("cnumeroe01").ToString.Trim

            Dim noIc As String = dtPedido.Rows(0).Item("cnumeroi01").ToString.Trim

            Dim colc As String = dtPedido.Rows(0).Item("ccolonia").ToString.Trim

            Dim cpc As String = dtPedido.Rows(0).Item("ccodigop01").ToString.Trim

            Dim munc As String = dtPedido.Rows(0).Item("cmunicipio").ToString.Trim

            Dim paisc As String = dtPedido.Rows(0).Item("cciudad").ToString.Trim

            Dim ciudc As String = dtPedido.Rows(0).Item("cpais").ToString.Trim

            Dim edoc As String = dtPedido.Rows(0).Item("cestado").ToString.Trim

            Dim teldc As String = dtPedido.Rows(0).Item("ctelefono1").ToString.Trim


            ' llenarcamposDir receives the billing address twice: once as the fiscal address and
            ' once as the contact copy in the "c" parameters.
            llenarcamposDir(calle, noE, noI, col, cp, callec, noEc, noIc, colc, cpc, munc, paisc, ciudc, edoc, teldc)

            '--LLENADO DE REPARTIDO O DIRECCION DE ENVIO

            Dim dtReparto As DataTable = Nothing

            ' The delivery address (address type 1, catalog type 3) comes from the domicile table
            ' of the active system. It is keyed by the customer code column that dtPedido carries
            ' for that system.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtReparto = IClsDevuelveDts.DevuelveDTS("Cnombrec01,Cnumeroe01,Cnumeroi01,Ccolonia,ccodigop01,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1", "mgw10011",
                                                       "WHERE Ctipodir01=1 AND Ctipocat01=3 AND Cidcatal01 =" & dtPedido.Rows(0).Item("Ccodigoc01").ToString.Trim,
                                                      1).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtReparto = IClsDevuelveDts.DevuelveDTS("CNOMBRECALLE,CNUMEROEXTERIOR,CNUMEROINTERIOR,Ccolonia,CCODIGOPOSTAL,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1", "admDomicilios",
                                                        "WHERE CTIPODIRECCION=1 AND CTIPOCATALOGO=3 AND CIDCATALOGO =" & dtPedido.Rows(0).Item("CCODIGOCLIENTE").ToString.Trim, 2).Tables(0)

            Else
                ' Any other system gets an empty table, so it always takes the fallback branch and
                ' reads the delivery fields from dtPedido.
                dtReparto = New DataTable
            End If

            If dtReparto.Rows.Count > 0 Then

                ' The two queries name different columns in positions 0, 1, 2 and 4, so those are
                ' read by position. Columns with the same name in both queries are read by name.
                callec = dtReparto.Rows(0).Item(0).ToString.Trim
                noEc = dtReparto.Rows(0).Item(1).ToString.Trim
                noIc = dtReparto.Rows(0).Item(2).ToString.Trim
                colc = dtReparto.Rows(0).Item("Ccolonia").ToString.Trim
                cpc = dtReparto.Rows(0).Item(4).ToString.Trim
                munc = dtReparto.Rows(0).Item("Cmunicipio").ToString.Trim
                paisc = dtReparto.Rows(0).Item("Cpais").ToString.Trim
                ciudc = dtReparto.Rows(0).Item("Cciudad").ToString.Trim
                edoc = dtReparto.Rows(0).Item("Cestado").ToString.Trim
                teldc = dtReparto.Rows(0).Item("Ctelefono1").ToString.Trim
                'llenar la direccion de envio
                llenarDirEnv(callec, noEc, noIc, colc, cpc, munc, paisc, ciudc, edoc, teldc)
            Else
                ' With no delivery record, the delivery fields come from the Comercial-style
                ' column names on the order row itself. That row must therefore contain those
                ' columns.
                Dim CalleE, numeroE, NumeroI, coloniaE, MunicipioE, CiudadE, EstadoE, paisE, CPE, Telefono As String

                CalleE = dtPedido.Rows(0).Item("CNOMBRECALLE").ToString.Trim
                numeroE = dtPedido.Rows(0).Item("CNUMEROEXTERIOR").ToString.Trim
                NumeroI = dtPedido.Rows(0).Item("CNUMEROINTERIOR").ToString.Trim
                coloniaE = dtPedido.Rows(0).Item("Ccolonia").ToString.Trim
                CPE = dtPedido.Rows(0).Item("CODIGOPOSTAL").ToString.Trim
                MunicipioE = dtPedido.Rows(0).Item("Cmunicipio").ToString.Trim
                paisE = dtPedido.Rows(0).Item("Cpais").ToString.Trim
                CiudadE = dtPedido.Rows(0).Item("Cciudad").ToString.Trim
                EstadoE = dtPedido.Rows(0).Item("Cestado").ToString.Trim
                Telefono = dtPedido.Rows(0).Item("ctelefono1").ToString.Trim

                llenarDirEnv(CalleE, numeroE, NumeroI, coloniaE, CPE, MunicipioE, paisE, CiudadE, EstadoE, Telefono)
            End If

            ' A CBANDERA of "1" checks chkMovadmon and hides PicCred. Any other value, including
            ' an empty one, does the opposite.
            If dtPedido.Rows(0).Item("CBANDERA").ToString.Trim = "1" Then
                chkMovadmon.Checked = True
                PicCred.Visible = False
            Else
                chkMovadmon.Checked = False
                PicCred.Visible = True
            End If

            picDir.Visible = False
            ' The date text is converted back with the current culture's date format, so it must
            ' be in a format that culture can parse.
            dtpFechaPed.Value = CType(dtPedido.Rows(0).Item("CFECHA").ToString.Trim, DateTime)

            dtpfechaVen.Value = CType(dtPedido.Rows(0).Item("CFECHAVENCIMIENTO").ToString.Trim, DateTime)

            dtpFechaEnt.Value = CType(dtPedido.Rows(0).Item("CFECHAENTREGA").ToString.Trim, DateTime)
            txtobserv.Text = dtPedido.Rows(0).Item("COBSERVACIONES").ToString.Trim
            txtRef.Text = dtPedido.Rows(0).Item("CREFERENCIA").ToString.Trim
            txtExt1.Text = dtPedido.Rows(0).Item("CTEXTOEX01").ToString.Trim
            txtExt2.Text = dtPedido.Rows(0).Item("CTEXTOEX02").ToString.Trim
            txtExt3.Text = dtPedido.Rows(0).Item("CTEXTOEX03").ToString.Trim
            txtImp1.Text = dtPedido.Rows(0).Item("CIMPORTE01").ToString.Trim
            txtImp2.Text = dtPedido.Rows(0).Item("CIMPORTE02").ToString.Trim
            txtImp3.Text = dtPedido.Rows(0).Item("CIMPORTE03").ToString.Trim
            Txtserie.Text = dtPedido.Rows(0).Item("Cseriedocumento").ToString
            idPedido = dtPedido.Rows(0).Item("CIDDOCUMENTO").ToString.Trim
            ' All four totals are formatted to decPrecio decimals, the same precision used for the
            ' prices in the item grid.
            txtSub.Text = FormatNumber(dtPedido.Rows(0).Item("CIMPORTE").ToString.Trim, decPrecio)
            txtIva.Text = FormatNumber(dtPedido.Rows(0).Item("CPENDIENTE").ToString.Trim, decPrecio)
            txtTotal.Text = FormatNumber(dtPedido.Rows(0).Item("CTOTAL").ToString.Trim, decPrecio)
            txtDesc.Text = FormatNumber(dtPedido.Rows(0).Item("CDESCUENTOMOV").ToString.Trim, decPrecio)

            ' The reason list holds only concepts with clave 'V' and Ctipodoc 40. The Ctipodoc 40
            ' filter is the same one used for the cancellation description further down.
            CmbMotivo.DataSource = IClsDevuelveDts.DevuelveDTS("Ident,Descrip", "tblconceptostk", "WHERE clave = 'V' AND Ctipodoc = 40", 0).Tables(0)

            ' GrpMotivo is hidden again further down, so only the Enabled state set in the
            ' branches carries forward.
            GrpMotivo.Visible = True

            'Verifica si el pedido está impreso
            If dtPedido.Rows(0).Item("CULTIMOIMPORTE").ToString.Trim = "1" Then
                ' The "Impreso/" prefix stays in lblEstado and the fulfilment status below is
                ' appended to it, giving for example "Impreso/Surtido".
                lblEstado.Text = "Impreso/"
            Else
                lblEstado.Text = ""
            End If

            Dim campoLibre2 As String = CStr(dtPedido.Rows(0).Item("Ccampolibre2"))
            Dim sistemaPago As String = CStr(dtPedido.Rows(0).Item("CSISEMAPAGO"))

            ' Verifica si el pedido se encuentra cancelado

            '--------------------------------VERIFICA EL ESTADO DE LA VENTA---------------------------------------

            Dim total1 As Double
            ' Both amounts are rounded to 2 decimals before subtracting. For example, Impuesto2 =
            ' 10.004 and Impuesto1 = 10.001 both round to 10.00, so total1 is 0 and the order
            ' counts as not yet fulfilled.
            total1 = FormatNumber(CDbl(dtPedido.Rows(0).Item("Impuesto2")), 2) - FormatNumber(CDbl(dtPedido.Rows(0).Item("Impuesto1")), 2)

            ' A cancelled document overrides lblEstado completely, including any "Impreso/"
            ' prefix. Of the eight botones flags, only new and the two print flags stay on.
            If CDbl(dtPedido.Rows(0).Item("CCANCELADO")) = 1 Then
                lblEstado.Text = "Documento Cancelado"
                Dim band, impr, actNew, actSave, activar, destl, printP, print As Boolean
                band = False
                impr = False
                actNew = True
                actSave = False
                activar = False
                destl = False
                printP = True
                print = True
                botones(band, impr, actNew, actSave, activar, destl, printP, print)
                GrpMotivo.Enabled = False
            Else
                ' A zero difference means "Sin Surtir", and every button flag is turned on so the
                ' order can still be edited, saved and deleted.
                If total1 = 0 Then
                    lblEstado.Text = lblEstado.Text & "Sin Surtir"
                    Dim band, impr, actNew, actSave, activar, destl, printP, print As Boolean
                    band = True
                    impr = True
                    actNew = True
                    actSave = True
                    activar = True
                    destl = True
                    printP = True
                    print = True

                    botones(band, impr, actNew, actSave, activar, destl, printP, print)
                Else

                    Dim band, impr, actNew, actSave, activar, destl, printP, print As Boolean

                    ' With a non-zero difference, a CIMPORTE of 0 is treated as fully fulfilled
                    ' and editing is blocked. Any other amount is treated as partially fulfilled,
                    ' which keeps saving allowed but not deleting.
                    If CDbl(dtPedido.Rows(0).Item("CIMPORTE")) = 0 Then
                        lblEstado.Text = lblEstado.Text & "Surtido"
                        band = False
                        impr = True
                        actNew = True
                        actSave = False
                        activar = False
                        destl = False
                        printP = True
                        print = True
                        botones(band, impr, actNew, actSave, activar, destl, printP, print)

                        GrpMotivo.Enabled = False
                        Grpetiqueta.Enabled = True

                    Else ' ••••••••••Parcialmente Surtido o con recibos •••••••••••••••••••••
                        lblEstado.Text = lblEstado.Text & "Parcialmente Surtido"
                        band = False
                        impr = True
                        actNew = True
                        actSave = True
                        activar = True
                        destl = False
                        printP = True
                        print = True
                        botones(band, impr, actNew, actSave, activar, destl, printP, print)
                        GrpMotivo.Enabled = False
                        Grpetiqueta.Enabled = True
                    End If

                End If
            End If

            btnCliente.Enabled = True
            ' The units total uses the unit decimal setting, not decPrecio, matching the quantity
            ' column of the grid.
            txtTotalProd.Text = FormatNumber(dtPedido.Rows(0).Item("CTOTALUNIDADES"), OdbConnection.iDecimalesUnidades)
            idCliente = dtPedido.Rows(0).Item("Ccodigoc01").ToString.Trim
            ' The delivery address id starts out equal to the customer code.
            idDir = idCliente

            DgvPedidos.Rows.Clear()

            If dtPedido2.Rows.Count > 0 Then
                ' All rows are added empty in one call, and the loop fills them by index. The
                ' index of each row in dtPedido2 is therefore its grid row.
                DgvPedidos.Rows.Add(dtPedido2.Rows.Count)

                For fila As Integer = 0 To dtPedido2.Rows.Count - 1
                    DgvPedidos.Item(Ccodigo.Index, fila).Value = dtPedido2(fila).Item("Cproducto").ToString.Trim
                    DgvPedidos.Item(Cnombre.Index, fila).Value = dtPedido2(fila).Item("cnombrep01").ToString.Trim
                    DgvPedidos.Item(Ccantidad.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("ccantidad").ToString.Trim, OdbConnection.iDecimalesUnidades)
                    DgvPedidos.Item(Cprecio.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("Cprecio").ToString.Trim, decPrecio)
                    DgvPedidos.Item(Calmacen.Index, fila).Value = dtPedido2(fila).Item("cnombrea01").ToString.Trim

                    ' Stock is only looked up when the stock column is visible, because each row
                    ' costs one or more extra queries.
                    If Cexistencias.Visible Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            Dim filAlm, filProd As String
                            ' The warehouse id is wrapped as "(cidalmacen=N)" so it can be passed
                            ' to ExistenciasAdmin as a filter. Single quotes in codes are doubled
                            ' so they stay inside the SQL literal.
                            filAlm = "(cidalmacen=" & IClsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & dtPedido2(fila).Item("C_Almacen").ToString().Trim.Replace("'", "''") & "'", "S").Trim & ")"
                            filProd = IClsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & dtPedido2(fila).Item("Cproducto").ToString.Trim.Replace("'", "''") & "'", "S").Trim
                            DgvPedidos.Item("Cexistencias", fila).Value = FormatNumber(iClsFuncionesTK.ExistenciasAdmin(filProd, filAlm), OdbConnection.iDecimalesUnidades)
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            Dim filAlm, filProd As String
                            ' The Comercial branch reads the warehouse code from Cnombrea01. The
                            ' AdminPAQ branch uses C_Almacen.
                            filAlm = "(cidalmacen=" & IClsDevuelveDts.DevuelveValor("CIDALMACEN", "admalmacenes", "WHERE CCODIGOALMACEN='" & dtPedido2(fila).Item("Cnombrea01").ToString.Trim.Replace("'", "''") & "'", "S").Trim & ")"
                            filProd = IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & dtPedido2(fila).Item("Cproducto").ToString.Trim.Replace("'", "''") & "'", "S").Trim
                            DgvPedidos.Item("Cexistencias", fila).Value = FormatNumber(iClsFuncionesTK.ExistenciasAdmin(filProd, filAlm), OdbConnection.iDecimalesUnidades)
                        Else

                            ' Other systems add up QtyPresent for the product, the current company
                            ' and the depot. The result is placed in the cell without unit
                            ' formatting.
                            DgvPedidos.Item("Cexistencias", fila).Value = IClsDevuelveDts.DevuelveValor("sum(QtyPresent)", "vwLBSProductQuantityList", "where OwnedBusinessEntityID = " + CStr(OdbConnection.iIdEmpresa) + " and ProductKey = '" & dtPedido2(fila).Item("Cproducto").ToString.Trim.Replace("'", "''") & "' and DepotID = '" & dtPedido2(fila).Item("Cnombrea01").ToString.Trim.Replace("'", "''") & "'", "S")
                        End If
                    End If

                    DgvPedidos.Item(Cunidad.Index, fila).Value = dtPedido2(fila).Item("cnombreu01").ToString.Trim
                    DgvPedidos.Item(Cneto.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("CPRECION").ToString.Trim, decPrecio)
                    DgvPedidos.Item(CIva.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("CIVA").ToString.Trim, decPrecio)
                    DgvPedidos.Item(Ctotal.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("CIMPORTE").ToString.Trim, decPrecio)
                    DgvPedidos.Item(CidMov.Index, fila).Value = dtPedido2(fila).Item("CIDPRODUCTO").ToString.Trim
                    ' The extra date is shortened to a date string so it can be compared as text
                    ' with the default date. The comparison only matches when the culture's short
                    ' date is written day/month/year.
                    Dim fecha As String = FormatDateTime(CDate(dtPedido2(fila).Item("cfechaextra").ToString.Trim), DateFormat.ShortDate)
                    If fecha = "30/12/1899" Then
                        ' A row holding that default date shows the order date instead.
                        fecha = FormatDateTime(dtpFechaPed.Value.ToString.Trim, DateFormat.GeneralDate)
                        DgvPedidos.Item(Cfechaext.Index, fila).Value = fecha
                    Else
                        DgvPedidos.Item(Cfechaext.Index, fila).Value = FormatDateTime(CDate(dtPedido2(fila).Item("cfechaextra").ToString.Trim), DateFormat.GeneralDate)
                    End If

                    Dim obs As String = dtPedido2(fila).Item("cauxiliar04").ToString.Trim

                    If obs.Contains(vbCr) Then
                        ' Bare carriage returns become CR+LF so a multi-line observation shows its
                        ' line breaks inside the grid cell.
                        obs = obs.Replace(vbCr, vbCrLf)
                    End If

                    DgvPedidos.Item(Cobserv.Index, fila).Value = obs
                    DgvPedidos.Item(Cdescuento2.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("IMPUESTO3").ToString.Trim, decPrecio)
                    ' The discount percentage is shown with decPrecio decimals and a "%" suffix.
                    ' For example, 5 becomes "5.00%" when decPrecio is 2.
                    DgvPedidos.Item(Cdescuento1.Index, fila).Value = FormatNumber(dtPedido2(fila).Item("CPORCENTAJEDESCUENTO").ToString.Trim, decPrecio) & "%"

                    DgvPedidos.Item(CReferencia.Index, fila).Value = dtPedido2(fila).Item("cauxiliar02").ToString.Trim

                    ' The text is converted to Double implicitly and always shown with 2 decimals.
                    ' For example, 16 shows as "16.00%".
                    Dim iva As Double = dtPedido2(fila).Item("civa1").ToString.Trim
                    DgvPedidos.Item(CporcenIva.Index, fila).Value = FormatNumber(iva, 2) & "%"
                Next


            Else

                ' btnGrid is only hidden in this branch, and it is hidden again unconditionally
                ' after the tracking check.
                btnGrid.Visible = False
            End If

            dtpfechaVen.Enabled = True
            dtpFechaEnt.Enabled = True
            '----------Verifica si hay detalle-----------
            If DgvPedidos.Rows.Count = 0 Then

                ' An order with no items gets the "NULL" marker and one blank row, so the grid
                ' always has a row to work on.
                estado = "NULL"
                DgvPedidos.Rows.Add()
            Else
                ' The item number searched in Seguimiento is the current grid row's index plus
                ' one. For example, row 0 looks up partida 1 of this folio and series, as an order
                ' ('P').
                estado = IClsDevuelveDts.DevuelveValor("Estado", "Seguimiento", "WHERE Cfolio=" & CStr(Val(txtFolio.Text)) & " And tipodoc='P' and serie='" & Txtserie.Text.Replace("'", "''") & "' and partida=" & DgvPedidos.CurrentRow.Index + 1, "S")
            End If
            txtEdoCancelado.Visible = False
            '----------Verifica si tiene estado-----------
            If estado = "NULL" Then
                LblEdo.Text = "Sin Liberar"
                ' Untracked orders become status 0 at this point, so the numeric tests below treat
                ' them as the lowest status.
                estado = 0
                DgvPedidos.Focus()
                GrpMotivo.Enabled = True
                BtnCanPedido.Enabled = False
                BtnSolicitud.Enabled = True
            Else
                ' Statuses 7 to 9 match none of these branches and leave the buttons as botones
                ' set them.
                If estado < 5 Then
                    GrpMotivo.Enabled = False
                    BtnCanPedido.Enabled = True
                    BtnSolicitud.Enabled = False
                ElseIf estado = 5 Or estado = 6 Then
                    txtEdoCancelado.Visible = True
                    ' For status 5 or 6, the cancellation reason text is found by joining the
                    ' tracking record's observation id to the sales concepts of type 40.
                    txtEdoCancelado.Text = IClsDevuelveDts.DevuelveValor("descrip", "seguimiento SG inner join tblconceptostk CT on SG.observacio=ident", "where cfolio=" & CStr(Val(txtFolio.Text)) & " and tipodoc='P' and ctipodoc=40 and CT.depto='Ventas' and serie='" & Txtserie.Text.Replace("'", "''") & "'", "S")
                    GrpMotivo.Enabled = True
                ElseIf estado > 9 Then
                    GrpMotivo.Enabled = False
                    BtnCanPedido.Enabled = True
                    BtnSolicitud.Enabled = False
                End If
                '----------------
                LblEdo.Text = IClsDevuelveDts.DevuelveValor("Clave", "tblconceptostk", "WHERE Ident=" & estado & " AND ctipodoc=10", "S").Trim
            End If

            ' Splitting products stays available for any status below 21, including 0 for
            ' untracked orders.
            If estado < 21 Then
                btnDivProd.Enabled = True
            Else
                btnDivProd.Enabled = False
            End If

            '-----------------

            btnGrid.Visible = False
            ' The detail group is enabled here and then disabled again just below only for status
            ' 6.
            grbDetalle.Enabled = True
            tsbEmbarque.Visible = False
            tsbProd.Visible = False
            tsbverif.Visible = False
            GrpMotivo.Visible = False
            btnDocto.Enabled = True

            TxtCodigo.Focus()
            ' Status 6 locks the item detail, although GrpMotivo was enabled for that status
            ' above.
            If estado = 6 Then
                grbDetalle.Enabled = False
            End If
            Dim estatus As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The customer's Cestatus is read from the client table of the active system. For
                ' other systems, blacklist status 3 is mapped to 0 and everything else to 1.
                estatus = IClsDevuelveDts.DevuelveValor("Cestatus", "mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                estatus = IClsDevuelveDts.DevuelveValor("Cestatus", "admClientes", "WHERE Ccodigocliente='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            Else
                estatus = IClsDevuelveDts.DevuelveValor("case when isnull(c.BlackListStatusID, 0) = 3 then 0 else 1 end as Cestatus", "orgCustomer c inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID", "where be.BusinessEntityKey = '" + TxtCodigo.Text.Replace("'", "''") + "'", "S").Trim
            End If
            ' An inactive customer overrides the button states set for the order status with the
            ' same restricted set used for cancelled documents, leaving only new and print. It
            ' also shows the warning in the message area.
            If estatus = 0 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El cliente esta dado de baja... favor de consultar al administrador de sistemas", 1)
                Dim band, impr, actNew, actSave, activar, destl, printP, print As Boolean
                band = False
                impr = False
                actNew = True
                actSave = False
                activar = False
                destl = False
                printP = True
                print = True
                botones(band, impr, actNew, actSave, activar, destl, printP, print)
                GrpMotivo.Enabled = True
            End If
            ' This focus call comes after the one on TxtCodigo, so the form finishes with the
            ' cursor in the password box.
            txtPwd.Focus()

        End If
    End Sub
End Class
