' When a product code is typed in the current row of the order grid, this code looks the code up
' in the product catalog of the back-end system named by OdbConnection.sTipoSistema and requires
' the product to have a root structure record. It then fills the row's name, unit, a quantity of 1
' and a warehouse. For products whose existence control value is 3, it adds the product's
' characteristic combinations to OdbConnection.lstCaracteristicas, unless buscarLista already
' finds the code there, and then asks Frmvts09 for a quantity through catalogoF3.
' lstCaracteristicas is shared state: llenarLista appends comma-joined entries whose first field
' is the product code, and buscarLista depends on that layout.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the product code from column 0 of the current grid row. On the structure failure, the
    ''' not-found and exception paths, the code cell is cleared.
    ''' </summary>
    Private Sub obtenerPrd()
        Try
            'verificamos que el código introducido exista
            Dim rowActual As Integer = DgvPedidos.CurrentRow.Index
            Dim dts As Data.DataTable
            Dim sSoloPad As String
            ' Each of the three system branches selects code, name, unit, price and product id in
            ' the same order. Later reads of dts(0)(1), dts(0)(2) and dts(0)(4) depend on that
            ' order. Quotes in the typed code are doubled before it goes into the WHERE text.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dts = iClsDevuelveDts.DevuelveDTS("M5.Ccodigop01,M5.Cnombrep01,M26.Cnombreu01,M5.Cprecio1,M5.Cidprodu01", "mgw10005 as M5 INNER JOIN Mgw10026 as M26 ON M5.Cidunida01=M26.Cidunidad", "WHERE Ccodigop01='" & Convert.ToString(DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dts = iClsDevuelveDts.DevuelveDTS("M5.Ccodigoproducto,M5.Cnombreproducto,M26.CNOMBREUNIDAD,M5.Cprecio1,M5.Cidproducto", "admProductos as M5 INNER JOIN admUnidadesMedidaPeso as M26 ON M5.CIDUNIDADBASE=M26.CIDUNIDAD", "WHERE Ccodigoproducto='" & Convert.ToString(DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", 0).Tables(0)
            Else
                dts = iClsDevuelveDts.DevuelveDTS("ProductKey,ProductName,Unit,PriceList,ProductID", "orgProduct", "WHERE ProductTypeID<>4 and ProductKey='" & Convert.ToString(DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", 0).Tables(0)
            End If

            ' A product qualifies only if estruc_producto has a row with padre='0' for its id. The
            ' text "NULL" is treated as the absence of that row.
            sSoloPad = iClsDevuelveDts.DevuelveValor("codigo", "estruc_producto", "WHERE idprodu01=" & dts(0)(4).ToString.Trim & " AND padre='0'", "S")
            If sSoloPad = "NULL" Then
                MsgBox("El producto no cuenta con estructura... Favor de avisar a ingenieria")
                DgvPedidos.Item("Ccodigo", rowActual).Value = ""
                Exit Sub
            End If


            If dts.Rows.Count > 0 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 1)
                If Cnombre.Visible = True Then DgvPedidos.Item(Cnombre.Index, rowActual).Value = dts(0)(1).ToString.Trim
                ' The quantity starts at 1, formatted with decCantidad decimals, before totalProd
                ' runs and before the optional quantity prompt below.
                DgvPedidos.Item("Ccantidad", rowActual).Value = FormatNumber(1, decCantidad)
                DgvPedidos.Item(Cunidad.Index, rowActual).Value = dts(0)(2).ToString.Trim
                totalProd()
                ' The default warehouse comes from concept code '2' joined to its warehouse
                ' through cidalmasum. The third system takes DepotID from orgDepot with no filter.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    DgvPedidos.Item(Calmacen.Index, rowActual).Value = iClsDevuelveDts.DevuelveValor("Ccodigoa01", "mgw10006 INNER JOIN mgw10003 ON mgw10006.cidalmasum = mgw10003.cidalmacen", "WHERE ccodigoc01='2'", "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    DgvPedidos.Item(Calmacen.Index, rowActual).Value = iClsDevuelveDts.DevuelveValor("Ccodigoalmacen", "admconceptos INNER JOIN admalmacenes ON admconceptos.cidalmasum = admalmacenes.cidalmacen", "WHERE CCODIGOCONCEPTO='2'", "S").Trim
                Else
                    DgvPedidos.Item(Calmacen.Index, rowActual).Value = iClsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "", "S").Trim
                End If
                ' When configuration ident 73 for document type 102 is set, the product's own
                ' root-structure warehouse replaces the default. The IIf only tells AdminPAQ
                ' apart, so every other system uses the adm tables here.
                If iClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "I") Then
                    DgvPedidos.Item(Calmacen.Index, rowActual).Value = iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "Ccodigoa01", "Ccodigoalmacen"), "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes") & " M3 on EP.IDALMACEN=M3.CIDALMACEN", "where idprodu01=" & dts(0)(4).ToString.Trim & " AND padre='0'", "S")
                End If
                If iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), "WHERE " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01='", "ccodigoproducto='") & Convert.ToString(DgvPedidos.Item("Ccodigo", DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "I") = 3 Then
                    'Cantidad decimal
                    Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index
                    ' banderaG is 1 when the edited row is not the last grid row and 0 when it is.
                    If DgvPedidos.CurrentRow.Index < DgvPedidos.RowCount - 1 Then
                        Frmvts09.banderaG = 1
                    Else
                        Frmvts09.banderaG = 0
                    End If
                    Frmvts09.Label1.Text = DgvPedidos.Item("Cnombre", DgvPedidos.CurrentRow.Index).Value
                    ' buscarLista returns a Boolean, and False equals 0, so the list is filled
                    ' only when the code is not listed yet. An empty warehouse uses "0" as the
                    ' parent code, and otherwise the warehouse code is used.
                    If DgvPedidos.Item("calmacen", DgvPedidos.CurrentRow.Index).Value = "" Then
                        If buscarLista(CStr(DgvPedidos.Item("Ccodigo", DgvPedidos.CurrentRow.Index).Value)) = 0 Then
                            llenarLista(iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Convert.ToString(DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "I"), "0")
                        End If
                    ElseIf buscarLista(CStr(DgvPedidos.Item("Ccodigo", DgvPedidos.CurrentRow.Index).Value)) = 0 Then
                        llenarLista(iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & Convert.ToString(DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "I"), DgvPedidos.Item("calmacen", DgvPedidos.CurrentRow.Index).Value)
                    End If
                    Frmvts09.lblElimina.Visible = False
                    ' Only a positive value returned by catalogoF3 replaces the quantity, so 0
                    ' leaves the default of 1.
                    Dim dec As Double = catalogoF3("", "", "", "", "", Frmvts09)
                    If dec > 0 Then
                        DgvPedidos.Item("Ccantidad", DgvPedidos.CurrentRow.Index).Value = FormatNumber(dec, OdbConnection.iDecimalesUnidades, 2)
                    End If
                End If
            Else
                ' The message type 3 is shown and the code cell is emptied.
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de producto no existe", 3)
                DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value = ""
            End If
        Catch ex As Exception
            ' Any exception in the lookup, including one raised inside a query call, ends here and
            ' blanks the code cell.
            MsgBox("No se encontró el código", vbYesNo)
            DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = ""
        End Try
    End Sub

    Private Sub desplegaProd()

    End Sub

    ''' <summary>
    ''' Builds one list entry for each tblEstrucCaracteristicas row of type 'OP' that matches the
    ''' product id and the parent code. The select gives three characteristic values through
    ''' subqueries, with cantidad as the last column.
    ''' </summary>
    Private Sub llenarLista(ByVal iIdProdu As String, ByVal sCodPad As String)
        Try
            Dim dts As DataTable = iClsDevuelveDts.DevuelveDTS("(select CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA1 where ECP.idcaract01=CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),(select CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA2 where ECP.idcaract02=CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),(select CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") & " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") & " CA3 where ECP.idcaract03=CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),ECP.cantidad", "tblEstrucCaracteristicas ECP", "where ECP.idprodu01=" & iIdProdu & " and idcodpad='" & Convert.ToString(sCodPad).Replace("'", "''") & "' and tipo='OP'", 0).Tables(0)
            ' Despite its name, fFecha holds the product code. It leads every entry so that
            ' buscarLista can match on it.
            Dim fFecha As String = iClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & iIdProdu, "S")
            For i As Integer = 0 To dts.Rows.Count - 1
                Dim sCaracteristicas As String = fFecha + ","
                ' The loop stops before the last column, so cantidad never enters the entry.
                ' Values equal to "(Ninguno)" are skipped. For example, code A1 with Rojo,
                ' (Ninguno), Grande builds "A1,Rojo,Grande,".
                For j As Integer = 0 To dts.Columns.Count - 2
                    If dts(i)(j).ToString.Trim <> "(Ninguno)" Then sCaracteristicas = sCaracteristicas & dts(i)(j) & ","
                Next
                ' The string always ends with a comma at this point, so dropping the last
                ' character gives "A1,Rojo,Grande".
                sCaracteristicas = sCaracteristicas.Substring(0, sCaracteristicas.Length - 1)
                OdbConnection.lstCaracteristicas.Add(sCaracteristicas)
            Next
        Catch ex As Exception
            ' After an error, the entries already added stay in the shared list.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A linear scan that compares the text before the first comma of each entry with the code
    ''' exactly. An empty list returns False.
    ''' </summary>
    Public Function buscarLista(ByVal sCodProd As String) As Boolean
        Dim fPres As Boolean = False
        For iW As Integer = 0 To OdbConnection.lstCaracteristicas.Count - 1
            Dim str As String() = OdbConnection.lstCaracteristicas(iW).Split(",")
            If str(0) = sCodProd Then
                fPres = True
                Exit For
            End If
        Next

        Return fPres
    End Function

End Class
