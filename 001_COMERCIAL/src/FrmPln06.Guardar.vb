' Saves the current production order in ordered passes. First the header goes into
' transacciodocto: it is inserted in ALTA mode, otherwise updated. Next, each grid row with a
' product becomes a transacciomovi row, and its production date is the order date pushed forward
' by configured days, skipping the chosen turn's non-working days. Each such row then gets a
' seguimiento entry with state 20 plus a Seguimientolog record. Finally the entries in lstFrmDocto
' are inserted or updated in tblFormulaDocto and the list is cleared. Catalog tables, literals and
' date formats differ by sTipoSistema, and statements already run stay applied when a later one
' fails.
Imports System.Runtime.CompilerServices

Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports TreeListView
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form


#Region "Declaraciones"
#End Region
#Region "Metodos"

    Private Sub guardar()
        Try
            Dim dtpfecha As Date = dtpFechaPed.Value
            Dim iddocto As Integer
            Dim dias_cap As Integer
            Dim muestra As Integer
            Dim fechaprod As Date
            ' When bBuscaFolio returns True, the folio is replaced by dSiguienteFolio; otherwise
            ' the typed folio is stored.
            If sOperacion = "ALTA" Then
                Dim mfolio As Integer
                If bBuscaFolio() = False Then
                Else
                    txtFolio.Text = dSiguienteFolio()
                End If
                If chkMuestra.Checked Then
                    muestra = 1
                Else
                    muestra = 0
                End If
                ' Parses "01-<period>-<current year>" only to get the month number, which is
                ' stored in gasto1; the year spinner goes to gasto2.
                Dim mes_seleccionado As Integer = Month(CDate("01-" + cmbPeriodo.Text + "-" + Now.Year.ToString))
                iClsManttoTablas.operacion("INSERT INTO transacciodocto(moneda,tipocambio,importe,descuento,descuento2,sistemorig,concepto,serie,fecha,codcteprov,codagente,referencia,afecta,gasto1,gasto2,gasto3,tipomov,edotrans,concep,folio,observdoc,muestra) VALUES(1,1.0,0,0,0,'10','OP99','" + Txtserie.Text + "','" + dtpfecha.ToString("dd/MM/yyyy") + "','" + TxtCodigo.Text + "','','Alta LorrelinProd','0'," & mes_seleccionado & "," & nudAnio.Value & ",0,'OrdProd',0,'OP'," & txtFolio.Text & ",'" & txtObservOp.Text & "'," & muestra & ")")
                ' Takes the highest iddocto as the id of the header just inserted.
                iddocto = (iClsDevuelveDts.DevuelveValor("TOP 1(iddocto)", "transacciodocto", "ORDER BY iddocto DESC", "S")).Trim
            Else
                If chkMuestra.Checked = True Then
                    muestra = 1
                Else
                    muestra = 0
                End If
                iClsManttoTablas.operacion("UPDATE transacciodocto SET muestra=" + muestra.ToString + ",serie='" + Txtserie.Text + "',observdoc='" + txtObservOp.Text + "' WHERE concep='OP' and folio=" + txtFolio.Text)
                ' Edit mode finds the header by folio and concept OP.
                iddocto = (iClsDevuelveDts.DevuelveValor("iddocto", "transacciodocto", "WHERE concep='OP' and folio=" + txtFolio.Text, "S")).Trim
            End If
            ' Configuration entry 14 gives the base number of days between order and production.
            dias_cap = CInt(iClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident = 14", "S"))

            ' Walks dias_cap+1 days from the order date. Each day the turn does not work adds one
            ' to dias_cap, which also extends the loop. The working days are: turn 0 Tue; turn 1
            ' Mon–Tue; turn 2 Mon–Wed; turn 3 Mon, Wed–Fri; turn 4 Mon–Fri; turn 5 Mon–Sat.
            If tienePlaneacion = True And comboTurnos.Visible = True Then
                Dim posicionTurno As Integer = comboTurnos.SelectedIndex
                ' The turn code is read from the second column of the selected turn row.
                Dim turno As Integer = tablaTurnos.Rows(posicionTurno).Item(1).ToString
                Dim contador As Integer = 0
                Dim fechaPed As Date = dtpfecha
                While contador <= dias_cap
                    Select Case turno
                        Case 0
                            If fechaPed.DayOfWeek = DayOfWeek.Saturday = False And fechaPed.DayOfWeek > DayOfWeek.Monday And fechaPed.DayOfWeek = DayOfWeek.Friday = False And fechaPed.DayOfWeek = DayOfWeek.Thursday = False And fechaPed.DayOfWeek = DayOfWeek.Wednesday = False Then
                            Else
                                dias_cap += 1
                            End If
                        Case 1
                            If fechaPed.DayOfWeek = DayOfWeek.Saturday = False And fechaPed.DayOfWeek > DayOfWeek.Sunday And fechaPed.DayOfWeek = DayOfWeek.Friday = False And fechaPed.DayOfWeek = DayOfWeek.Thursday = False And fechaPed.DayOfWeek = DayOfWeek.Wednesday = False Then
                            Else
                                dias_cap += 1
                            End If
                        Case 2
                            If fechaPed.DayOfWeek = DayOfWeek.Saturday = False And fechaPed.DayOfWeek > DayOfWeek.Sunday And fechaPed.DayOfWeek = DayOfWeek.Friday = False And fechaPed.DayOfWeek = DayOfWeek.Thursday = False Then
                            Else
                                dias_cap += 1
                            End If
                        Case 3
                            If fechaPed.DayOfWeek = DayOfWeek.Tuesday = False And fechaPed.DayOfWeek > DayOfWeek.Sunday And fechaPed.DayOfWeek = DayOfWeek.Saturday = False Then
                            Else
                                dias_cap += 1
                            End If
                        Case 4
                            If fechaPed.DayOfWeek = DayOfWeek.Saturday = False And fechaPed.DayOfWeek > DayOfWeek.Sunday Then
                            Else
                                dias_cap += 1
                            End If
                        Case 5
                            If fechaPed.DayOfWeek > DayOfWeek.Sunday Then
                            Else
                                dias_cap += 1
                            End If
                    End Select
                    fechaPed = fechaPed.AddDays(1)
                    contador += 1
                End While
                ' Turn 4, dias_cap 2, order on Friday: Saturday and Sunday raise it to 4, so
                ' production falls on Tuesday. FormatDateTime drops the time part.
                fechaprod = FormatDateTime(DateAdd(DateInterval.Day, dias_cap, dtpFechaPed.Value), DateFormat.ShortDate)
            Else
                fechaprod = FormatDateTime(DateAdd(DateInterval.Day, dias_cap, dtpFechaPed.Value), DateFormat.ShortDate)
            End If
            For i = 0 To DgvPedidos.RowCount - 1
                If (DgvPedidos.Item(cntProducto, i).Value) <> "" Then
                    Dim idproducto As String
                    Dim idalm As String
                    Dim idUnidad As String
                    ' Product, warehouse and unit ids come from the catalog tables of the
                    ' configured system.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        idproducto = (iClsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & DgvPedidos.Item(cntProducto, i).Value & "'", "S")).Trim
                        idalm = (iClsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & DgvPedidos.Item(cntIdUnidad, i).Value & "'", "S")).Trim
                        idUnidad = (iClsDevuelveDts.DevuelveValor("cidunidad", "mgw10026", "WHERE cnombreu01='" & DgvPedidos.Item(cntUnidad, i).Value & "'", "S")).Trim
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        idproducto = (iClsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "WHERE CCODIGOPRODUCTO='" & DgvPedidos.Item(cntProducto, i).Value & "'", "S")).Trim
                        idalm = (iClsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & DgvPedidos.Item(cntAlmacen, i).Value & "'", "S")).Trim
                        idUnidad = (iClsDevuelveDts.DevuelveValor("CIDUNIDAD", "admUnidadesMedidaPeso", "WHERE CNOMBREUNIDAD='" & DgvPedidos.Item(cntUnidad, i).Value & "'", "S")).Trim
                    Else
                        idproducto = (iClsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & DgvPedidos.Item(cntProducto, i).Value & "'", "S")).Trim
                        idalm = (iClsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID=" & DgvPedidos.Item(cntAlmacen, i).Value, "S")).Trim
                        idUnidad = (iClsDevuelveDts.DevuelveValor("ComboID", "engRefCombo", "WHERE ItemValue='" & DgvPedidos.Item(cntUnidad, i).Value & "' and CboGroupName='ProductUnits'", "S")).Trim
                    End If

                    ' An empty route id means the row was never saved, so it is inserted;
                    ' otherwise the movement with that idmovi is updated.
                    If DgvPedidos.Item(cntProcRutaID, i).Value = "" Then
                        ' consec is the 1-based row times 10000, so the third row gets 30000. The
                        ' quantity uses the invariant culture to keep a dot decimal.
                        iClsManttoTablas.operacion("INSERT INTO transacciomovi(iddocto,consec,unidades,precio,costo,codprod,codalm,referen,codclasif,ordprod,idprod,idalm,idunidad,lote,doctoext,series,fechaprod,observmov)VALUES(" & iddocto & "," & (i + 1) * 10000 & "," & CDbl(DgvPedidos.Item(cntCantidad, i).Value).ToString(Globalization.CultureInfo.InvariantCulture) & ",0,0,'" & DgvPedidos.Item(cntProducto, i).Value & "','" & DgvPedidos.Item(cntIdUnidad, i).Value & "','','',''," & idproducto & "," & idalm & "," & idUnidad & ",'','','1','" & fechaprod.ToString("dd/MM/yyyy") & "','" & DgvPedidos.Item(cntObserMov, i).Value & "')")
                        ' Products whose stock control is 3 get characteristics. The new
                        ' movement's id is taken as the highest idmovi.
                        If iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & idproducto, "I") = 3 Then
                            Dim idMovi As Integer = iClsDevuelveDts.DevuelveValor("max(idmovi)", "transacciomovi", "", "I")
                            If OdbConnection.lstCaracteristicas.Count > 0 Then
                                guardaActualizaCaracteristicas(DgvPedidos.Item(cntProcRutaID, i).Value, idMovi)
                            End If
                        End If
                    Else
                        iClsManttoTablas.operacion("UPDATE transacciomovi SET codprod='" & DgvPedidos.Item(cntProducto, i).Value & "',codalm='" & DgvPedidos.Item(cntIdUnidad, i).Value & "',unidades=" & CDbl(DgvPedidos.Item(cntCantidad, i).Value).ToString(Globalization.CultureInfo.InvariantCulture) & ",observmov='" & DgvPedidos.Item(cntObserMov, i).Value & "' WHERE idmovi=" & DgvPedidos.Item(cntProcRutaID, i).Value)
                        If iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontro01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & idproducto, "I") = 3 Then
                            If OdbConnection.lstCaracteristicas.Count > 0 Then
                                guardaActualizaCaracteristicas(DgvPedidos.Item(cntProducto, i).Value, DgvPedidos.Item(cntCosto, i).Value)
                            End If
                        End If
                    End If
                End If
            Next
            Dim ProcRutaid As Integer
            Dim procDescrip As String
            Dim ProcClave As String
            ' Tracking rows are stamped with the order date, not the production date.
            fechaprod = dtpFechaPed.Value
            Dim clave As String
            For i = 0 To DgvPedidos.RowCount - 1
                If (DgvPedidos.Item(cntProducto, i).Value) <> "" Then
                    ' The same department key, from concept entry 20, is read for each row.
                    clave = iClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=10 and ident=20", "S").Trim
                    Dim cantidad As Integer = 0
                    Dim procesoIniciadoFuera As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' AdminPAQ syntax uses .T. for booleans and {^yyyy/MM/dd HH:mm:ss} date
                        ' literals. A missing entry for this row (partida = row index + 1) is
                        ' inserted. An existing one is refreshed and logged only while its state
                        ' is 20, so later states are left as they are.
                        If iClsDevuelveDts.DevuelveValor("cfolio", "seguimiento", "where cfolio=" & txtFolio.Text & " and tipodoc='OP' and serie='" & Txtserie.Text & "' and partida=" & i + 1, "S").Trim = "NULL" Then
                            iClsManttoTablas.operacion("INSERT INTO seguimiento(Cfolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)VALUES(" & txtFolio.Text & ",20,'" & clave & "',.T.,.T.,0," & (fechaprod.ToString("{^yyyy/MM/dd HH:mm:ss}")) & ",'OP','" & Txtserie.Text & "'," & i + 1 & ",0)")
                            iClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)" & "value(" & txtFolio.Text & ",20,'" & clave & "',.T.,.T.,0," & (fechaprod.ToString("{^yyyy/MM/dd HH:mm:ss}")) & ",'OP','" & Txtserie.Text & "'," & i + 1 & ")")
                        Else
                            If iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "where cfolio=" & txtFolio.Text & " and tipodoc='OP' and serie='" & Txtserie.Text & "' and partida=" & i + 1, "I") = 20 Then
                                iClsManttoTablas.operacion("UPDATE seguimiento set estado=20,depto='" & clave & "',serie='" & Txtserie.Text & "',fecha=" & (fechaprod.ToString("{^yyyy/MM/dd HH:mm:ss}")) & " WHERE cfolio=" & txtFolio.Text & " and tipodoc='OP' and partida=" & i + 1)
                                iClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)value(" & txtFolio.Text & ",20,'" & clave & "',.T.,.T.,0," & (fechaprod.ToString("{^yyyy/MM/dd HH:mm:ss}")) & ",'OP','" & Txtserie.Text & "'," & i + 1 & ")")
                            End If
                        End If
                    Else
                        ' Other systems store booleans as 1 and dates as quoted yyyyMMdd strings;
                        ' the insert-or-refresh rule is the same.
                        If iClsDevuelveDts.DevuelveValor("cfolio", "seguimiento", "where cfolio=" & txtFolio.Text & " and tipodoc='OP' and partida=" & i + 1, "S").Trim = "NULL" Then
                            'Guardar los datos del proceso
                            iClsManttoTablas.operacion("INSERT INTO seguimiento(Cfolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)VALUES(" & txtFolio.Text & ",20,'" & clave & "',1,1,0," & ("'" & fechaprod.ToString("yyyyMMdd HH:mm:ss") & "'") & ",'OP','" & Txtserie.Text & "'," & i + 1 & ",0)")
                            iClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)VALUES(" & txtFolio.Text & ",20,'" & clave & "',1,1,0," & ("'" & fechaprod.ToString("yyyyMMdd HH:mm:ss") & "'") & ",'OP','" & Txtserie.Text & "'," & i + 1 & ")")
                        Else
                            If iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "where cfolio=" & txtFolio.Text & " and tipodoc='OP' and serie='" & Txtserie.Text & "' and partida=" & i + 1, "I") = 20 Then
                                iClsManttoTablas.operacion("UPDATE seguimiento set estado=20,depto='" & clave & "',serie='" & Txtserie.Text & "',fecha='" & fechaprod.ToString("yyyyMMdd HH:mm:ss") & "' WHERE cfolio=" & txtFolio.Text & " and tipodoc='OP' and partida=" & i + 1)
                                iClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)VALUES(" & txtFolio.Text & ",20,'" & clave & "',1,1,0,'" & fechaprod.ToString("yyyyMMdd HH:mm:ss") & "','OP','" & Txtserie.Text & "'," & i + 1 & ")")
                            End If
                        End If
                    End If
                    ' Shows the department key of the last saved row.
                    lblEstado.Text = clave
                End If
            Next
            For Each elemento As String In lstFrmDocto
                Dim datos() = elemento.Split(CChar(""))
                ' A stored cantidad of 0 takes the insert path; any other value updates the
                ' existing formula row.
                If iClsDevuelveDts.DevuelveValor("cantidad", "tblFormulaDocto", "where folio=" + txtFolio.Text + " and partida=" + datos(3) + " and tipo='OP' and serie='" + Txtserie.Text + "' and codigo='" + datos(5) + "'", "I") = 0 Then
                    iClsManttoTablas.operacion("INSERT INTO tblFormulaDocto(folio,partida,tipo,serie,formula,idprodu,cantidad,codigo) values (" + txtFolio.Text + "," + datos(3) + ",'OP','" + Txtserie.Text + "','" + datos(0) + ":" + datos(1) + "'," + datos(6) + "," + datos(4) + ",'" + datos(5) + "')")
                Else
                    iClsManttoTablas.operacion("UPDATE tblFormulaDocto set formula='" + datos(0) + ":" + datos(1) + "',cantidad=" + datos(4) + " WHERE folio=" + txtFolio.Text + " and partida=" + datos(3) + " and tipo='OP' and serie='" + Txtserie.Text + "' and codigo='" + datos(5) + "'")
                End If
            Next
            ' Only reached when every step succeeded. After an error the list keeps its entries
            ' for the next save.
            lstFrmDocto.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
End Class
