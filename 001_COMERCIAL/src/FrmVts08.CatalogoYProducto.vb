' Handles the product steps of an order line in the DgvPedidos grid, for three back-ends chosen by
' sTipoSistema. catalogoF3 places a modal picker next to the grid cell and returns its result for
' the current column. llenarPre and tipoCambio fill the local listaprecio table with the product's
' ten list prices, converted to the order's currency where needed. obtenerPrd may first open
' Frmvts09 through catalogoF3 to capture characteristics, then loads the product row at the
' customer's price list and hands it to obtenDatosRestantes.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns "" unless the current column is the key/code, description or quantity column.
    ''' </summary>
    Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        With (ICLSLlenaControl)
            .Mensaje(LblInfo, picMensajes, "")
        End With
        Const ALTURA_INI = 400

        ' Anchors the dialog to the grid's screen position, so it opens beside the cell being
        ' edited.
        Dim LOCP = DgvPedidos.PointToScreen(New Point(r.X, r.Y))
        catalogoF3 = ""

        f.StartPosition = FormStartPosition.Manual

        ' The search form reads its fields, table and filter from these shared globals, so they
        ' must be set before ShowDialog.
        If f.Name = "FrmGen002_Busquedas" Then
            GCampo1 = cmp1
            GCampo2 = cmp2
            GCampo3 = cmp3
            Gtabla = tbl
            GCondicion = cond
            f.Left = LOCP.X
            ' Keeps the picker on screen near the bottom edge: a cell at Y=450 puts the dialog at
            ' 750, while a cell at Y=200 puts it at 230.
            If LOCP.Y > ALTURA_INI Then
                f.Top = LOCP.Y + 500 - 200
            Else
                f.Top = LOCP.Y + 30
            End If
        Else
            f.Left = LOCP.X + 50
            f.Top = LOCP.Y + 60
            ' Any other dialog receives the current row's product code through GCampo1.
            GCampo1 = DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value.ToString.Trim
        End If
        f.ShowDialog()

        Me.btnGrid.Visible = False
        ' The result is chosen by the column being edited. For the quantity column, the value is
        ' whatever GCampo1 holds after the dialog closes.
        If columna = Clave.Index Or columna = Codigo.Index Then
            catalogoF3 = FrmGen002_Busquedas.GCodigo
        ElseIf columna = Descripcion.Index Then
            catalogoF3 = FrmGen002_Busquedas.GDescripcion
        ElseIf columna = Ccantidad.Index Then
            catalogoF3 = GCampo1
        End If

    End Function

    Private Sub llenarPre()
        ' Seeds ids 1 to 10 with blank rows only when the table is empty, so the UPDATEs below
        ' always have rows to hit.
        Dim total As Integer = IClsDevuelveDts.DevuelveValor("count(id)", "listaprecio", "", "S")
        If total = 0 Then
            For i = 1 To 10
                IClsManttoTablas.operacion("INSERT INTO listaprecio(id,Nombre,Precio)values(" & i & ",'','')")
            Next
        End If

        Dim dtN As DataTable
        Dim dtP As DataTable
        Dim moneda As String
        If sTipoSistema = "AdminPAQ" Then
            ' dtN row 0 alternates list name and list currency id. dtP row 0 holds the product's
            ' ten prices in the same order.
            dtN = IClsDevuelveDts.DevuelveDTS("Cnombrel01,Cidmoned02,Cnombrel02,Cidmoned03,Cnombrel03,Cidmoned04,Cnombrel04,Cidmoned05,Cnombrel05,Cidmoned06,Cnombrel06,Cidmoned07,Cnombrel07,Cidmoned08,Cnombrel08,Cidmoned09,Cnombrel09,Cidmoned10,Cnombrel10,Cidmoned11", "Mgw10000", "").Tables(0)
            dtP = IClsDevuelveDts.DevuelveDTS("Cprecio1,Cprecio2,Cprecio3,Cprecio4,Cprecio5,Cprecio6,Cprecio7,Cprecio8,Cprecio9,Cprecio10", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentCell.RowIndex).Value) & "'").Tables(0)
            moneda = IClsDevuelveDts.DevuelveValor("Cidmoneda", "Mgw10034", "WHERE Cnombrem01='" & CmbMoneda.SelectedItem.ToString.Trim & "'", "S")
        ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
            dtN = IClsDevuelveDts.DevuelveDTS("CNOMBRELISTA1,CIDMONEDALISTA1,CNOMBRELISTA2,CIDMONEDALISTA2,CNOMBRELISTA3,CIDMONEDALISTA3,CNOMBRELISTA4,CIDMONEDALISTA4,CNOMBRELISTA5,CIDMONEDALISTA5,CNOMBRELISTA6,CIDMONEDALISTA6,CNOMBRELISTA7,CIDMONEDALISTA7,CNOMBRELISTA8,CIDMONEDALISTA8,CNOMBRELISTA9,CIDMONEDALISTA9,CNOMBRELISTA10,CIDMONEDALISTA10", "admParametros", "").Tables(0)
            dtP = IClsDevuelveDts.DevuelveDTS("CPRECIO1,CPRECIO2,CPRECIO3,CPRECIO4,CPRECIO5,CPRECIO6,CPRECIO7,CPRECIO8,CPRECIO9,CPRECIO10", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSql(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentCell.RowIndex).Value) & "'").Tables(0)
            moneda = IClsDevuelveDts.DevuelveValor("CIDMONEDA", "admMonedas", "WHERE CNOMBREMONEDA='" & CmbMoneda.SelectedItem.ToString.Trim & "'", "S")
        Else
            dtN = IClsDevuelveDts.DevuelveDTS("*", "orgPriceList", "").Tables(0)
            dtP = IClsDevuelveDts.DevuelveDTS("ppl.Price", "orgProductPriceList ppl inner join orgProduct p on ppl.ProductID = p.ProductID", "WHERE p.ProductKey='" & TextoSql(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentCell.RowIndex).Value) & "'").Tables(0)
            moneda = IClsDevuelveDts.DevuelveValor("CurrencyID", "engRefCurrency", "WHERE Currency='" & CmbMoneda.SelectedItem.ToString.Trim & "'", "S")
        End If


        ' The third back-end loads its data but never updates listaprecio. If the product has no
        ' price row, the table keeps its previous contents.
        If sTipoSistema = "AdminPAQ" Or sTipoSistema = "LORLEREL I COMERCIAL" Then
            If dtP.Rows.Count > 0 Then
                Dim x As Integer = 0
                ' x walks the name columns (0, 2, 4 and so on) and y walks the currency columns
                ' (1, 3, 5 and so on), both in step with price i.
                Dim y As Integer = 1
                Dim precio As Double
                For i = 1 To 10

                    ' A price in another currency is converted with the order date's rate. For
                    ' example, a price of 100 with rate 20 becomes 2000 when the order currency id
                    ' is 1, or 5 otherwise. A zero rate gives 0 instead of dividing.
                    If moneda <> CStr(dtN(0)(y)) Then
                        Dim tc As Double = tipoCambio()
                        If moneda = 1 Then
                            precio = FormatNumber(CDbl(dtP(0)(i - 1)) * tc, decPrecio, )
                        ElseIf tc <> 0 Then
                            precio = FormatNumber(CDbl(dtP(0)(i - 1)) / tc, decPrecio, )
                        Else
                            precio = 0
                        End If
                    Else
                        precio = FormatNumber(dtP(0)(i - 1), decPrecio, )
                    End If


                    IClsManttoTablas.operacion("UPDATE listaprecio set Nombre='" & dtN(0)(x) & "',precio='" & precio & "' WHERE id=" & i)
                    x += 2
                    y += 2
                Next
            End If

        End If

    End Sub

    Public Function tipoCambio() As Double
        tipoCambio = Nothing
        ' The order date's day is used as the rate date, written in each back-end's own literal
        ' syntax below.
        Dim fechaCambio As DateTime = FormatDateTime(dtpFechaPed.Value, DateFormat.ShortDate)
        Dim tc As String
        If sTipoSistema = "AdminPAQ" Then
            tc = IClsDevuelveDts.DevuelveValor("Cimporte", "mgw10035", "WHERE Cidmoneda=" & idMoned1 & " AND Cfecha = " & fechaCambio.ToString("{^yyyy/MM/dd}"), "S")
        ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
            tc = IClsDevuelveDts.DevuelveValor("Cimporte", "admTiposCambio", "WHERE CIDMONEDA=" & idMoned1 & " AND Cfecha = '" & fechaCambio.ToString("yyyy-dd-MM") & "'", "S")
        Else
            tc = IClsDevuelveDts.DevuelveValor("Rate", "engRefCurrency", "WHERE CurrencyID=" & idMoned1 & " AND Cfecha = " & fechaCambio, "S")
        End If

        ' DevuelveValor reports a missing row as the text "NULL". In that case the function
        ' returns Nothing, which is 0 as a Double, and llenarPre then prices converted lists at 0.
        If tc <> "NULL" Then tipoCambio = tc.Trim

    End Function

    Private Sub obtenerPrd()

        Try
            Dim dt As DataTable
            ' The row is captured before any dialog opens and is passed to obtenDatosRestantes.
            Dim renglon As Integer = DgvPedidos.CurrentRow.Index
            Dim cbarras As String = "0"
            Dim idProd As Integer

            If sTipoSistema = "AdminPAQ" Then
                cbarras = IClsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value) & "'", "S")
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                cbarras = IClsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSql(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value) & "'", "S").Trim
            Else
                ' Assigned to a String, this becomes "0", so the characteristics block below is
                ' skipped on this back-end.
                cbarras = 0
            End If

            If cbarras <> "0" And cbarras <> "NULL" Then
                Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index

                ' banderaG tells Frmvts09 whether the row is the grid's last one (0) or has rows
                ' after it (1).
                If DgvPedidos.CurrentRow.Index < DgvPedidos.RowCount - 1 Then
                    Frmvts09.banderaG = 1
                Else
                    Frmvts09.banderaG = 0
                End If

                Frmvts09.Label1.Text = DgvPedidos(Ci, DgvPedidos.CurrentRow.Index).Value

                ' The characteristics list is loaded only when buscarLista finds none for this
                ' code. The product id comes from the AdminPAQ or admProductos table.
                If buscarLista(DgvPedidos(Clave.Index, DgvPedidos.CurrentRow.Index).Value) > 0 <> True Then
                    llenarLista(IClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='" & TextoSql(DgvPedidos(Codigo.Index, DgvPedidos.CurrentRow.Index).Value) & "'", "where ccodigoproducto='" & TextoSql(DgvPedidos(Codigo.Index, DgvPedidos.CurrentRow.Index).Value) & "'"), "I"), DgvPedidos(Cdesc.Index, DgvPedidos.CurrentRow.Index).Value)
                End If
                Frmvts09.lblElimina.Visible = False

                ' Frmvts09 is not the search form, so catalogoF3 sends it the product code. The
                ' returned value goes into the quantity cell.
                DgvPedidos(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("", "", "", "", "", Frmvts09)

                If lstCaracteristicas.Count > 0 Then
                    totalProd()
                End If

                ' The form is disposed after each use, so the next call starts from a fresh
                ' instance.
                Frmvts09.Dispose()
                DgvPedidos.Focus()
            End If
            ' The customer's price list number picks the price column. For example, list 3 selects
            ' M5.cprecio3 below. The third back-end reads PriceList instead.
            idProd = IClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "clistapr01", "CLISTAPRECIOCLIENTE"), IIf(sTipoSistema = "AdminPAQ", "mgw10002", "admClientes"), "where " & IIf(sTipoSistema = "AdminPAQ", "ccodigoc01='", "CCODIGOCLIENTE='") & TxtCodigo.Text.Replace("'", "''") & "'", "I")

            If sTipoSistema = "AdminPAQ" Then
                dt = IClsDevuelveDts.DevuelveDTS("M5.Ccodigop01,M5.Cnombrep01,M26.Cnombreu01,M5.cprecio" & idProd & ",M5.Cidprodu01", "mgw10005 as M5 INNER JOIN Mgw10026 as M26 ON M5.Cidunida01=M26.Cidunidad", "WHERE Ccodigop01='" & TextoSql(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value) & "'").Tables(0)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                dt = IClsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M26.CNOMBREUNIDAD,M5.cprecio" & idProd & ",M5.CIDPRODUCTO", "admProductos as M5 INNER JOIN admUnidadesMedidaPeso as M26 ON M5.CIDUNIDADBASE=M26.CIDUNIDAD", "WHERE CCODIGOPRODUCTO='" & TextoSql(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value) & "'").Tables(0)
            Else
                dt = IClsDevuelveDts.DevuelveDTS("ProductKey,ProductName,Unit,PriceList,ProductID ", "orgProduct", "WHERE ProductKey='" & TextoSql(DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value) & "'").Tables(0)
            End If

            obtenDatosRestantes(dt, renglon, cbarras)


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
