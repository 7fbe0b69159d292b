' Checks order lines before saving and manages the shipping-address panel of the order form. It
' filters keystrokes in the order grid and edits the shipping address. fechacli and clienteStock
' read the DgvPedidos rows and configuration or price-list tables, and show message boxes listing
' the lines that fail. Valid is attached to the grid's editing control by
' DgvPedidos_EditingControlShowing and keeps the form-level textGrid buffer in step with what the
' user types. The shipping-address buttons fill the PnlEnvio text boxes from saved form fields or
' from the client's address row, and toggle the panel and EstadoGrp together.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports COMERCIAL.Conexion


Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 when every line passes, 1 when a coded line lacks a client date, and 2 when a
    ''' dated line falls short of the configured production days. Both checks run in one pass, and 2
    ''' overwrites 1 when both lists are non-empty. Nothing is checked unless varClienteStock is 1
    ''' and configuration row 14 has Validar set.
    ''' </summary>
    Private Function fechacli() As Byte
        'fechacli = 1 Hay partidas que no tienen fecha
        '2 Hay partidas que no tienen los días requeridos para la producción
        fechacli = 0
        Dim String1 As String = ""
        Dim String2 As String = ""
        If varClienteStock = 1 Then
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 14 ", "S")) Then

                ' The required day count comes from the same configuration row; the text "NULL" or
                ' a zero value turns off the day check but still lets the missing-date check run.
                Dim diasrequeridos As String = IClsDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "WHERE ident = 14", "S")
                For i As Integer = 0 To DgvPedidos.RowCount - 1
                    ' Rows with an empty code are skipped, so blank trailing grid rows are never
                    ' reported.
                    If DgvPedidos(Ccodigo.Index, i).Value <> "" Then
                        If DgvPedidos(Cfechaext.Index, i).Value = "" Then
                            String1 &= DgvPedidos.Rows(i).Cells(Ccodigop01.Index).Value & " --> " & DgvPedidos.Rows(i).Cells(Cproducto.Index).Value & ControlChars.Cr
                        ElseIf diasrequeridos <> "NULL" AndAlso CDbl(diasrequeridos) <> 0.0 Then
                            ' Both dates are cut to the short date, so only whole days are
                            ' compared. For example, a client date three days after the server
                            ' date gives DiferenciaDias = 3, which is listed when five days are
                            ' required.
                            Dim Fecha As Date = FormatDateTime(CDate(DgvPedidos(Cfechaext.Index, i).Value), DateFormat.ShortDate)
                            Dim fecha1 As Date = FormatDateTime(ICLSLlenaControl.FechaServer, DateFormat.ShortDate)
                            Dim DiferenciaDias As Integer = DateDiff(DateInterval.Day, fecha1, Fecha, FirstDayOfWeek.Sunday)
                            If DiferenciaDias < CDbl(diasrequeridos) Then
                                String2 &= DgvPedidos.Item(Ccodigo.Index, i).Value & " --> " & DgvPedidos.Item(Cnombre.Index, i).Value & ControlChars.Cr
                                ' Each short line also writes a row to Tiempos_de_liberacion for
                                ' this folio, storing the day difference as T_faltante. AdminPAQ
                                ' takes a brace-delimited date literal, and the other system takes
                                ' a quoted yyyyMMdd string.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (" & Val(txtFolio.Text) & ",'Ventas'," & DiferenciaDias & ",{^" & Format(ICLSLlenaControl.FechaServer(), "yyyy/MM/dd") & "})")
                                Else
                                    IClsManttoTablas.operacion("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (" & Val(txtFolio.Text) & ",'Ventas'," & DiferenciaDias & ",'" & Format(ICLSLlenaControl.FechaServer(), "yyyyMMdd") & "')")


                                End If

                            End If
                        End If
                    End If
                Next
                If String1 <> "" Then
                    MsgBox("Las siguientes partidas no tienen fecha de cliente" & ControlChars.Cr & String1)
                    fechacli = 1
                End If
                If String2 <> "" Then
                    ' CInt here assumes diasrequeridos is numeric. String2 can only be filled when
                    ' the value was not "NULL" and parsed as a number above.
                    MsgBox("Las siguientes partidas no tienen los " & CInt(diasrequeridos) & " días para la producción:" & ControlChars.Cr & String2)
                    fechacli = 2
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' For each line whose validated check box is ticked, asks whether to continue, then checks the
    ''' client's price list. Answering No leaves the function at once. Lines whose list price
    ''' differs from the line's cost are gathered into one critical message.
    ''' </summary>
    Private Function clienteStock() As Byte
        Dim Csp2 As Integer = 0
        Dim cs As Integer = 0
        If cs <> 10 Then
            Dim propPrecio As String = ""
            Dim bandPrecio As Byte = 0
            Dim decPrecioP As Double
            For i As Integer = 0 To DgvPedidos.RowCount - 1
                If CInt(DgvPedidos.Rows(i).Cells(Cvalidado.Index).Value) = CheckState.Checked Then
                    If MsgBox("El precio del producto: " & DgvPedidos.Rows(i).Cells(Cproducto.Index).Value & " " & DgvPedidos.Rows(i).Cells(Ccodigop01.Index).Value & " tiene valor 0 ¿Deseas continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbNo Then
                        clienteStock = clienteStock = 0
                        Exit Function
                    End If
                    ' The tolerance band is the line price plus and minus 2. A price of 100
                    ' accepts a list price between 98 and 102.
                    Dim precioMax As Double = CDbl(DgvPedidos.Rows(i).Cells(Cprecio.Index).Value) + 2
                    Dim precioMin As Double = CDbl(DgvPedidos.Rows(i).Cells(Cprecio.Index).Value) - 2
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The product id is looked up by the Ccodigop01 cell on AdminPAQ but by
                        ' the Cproducto cell on the other system. Single quotes are doubled so the
                        ' value stays inside the SQL literal.
                        Csp2 = IClsDevuelveDts.DevuelveValor("cidprodu01", "Mgw10005", "WHERE ccodigop01 = '" & Replace(DgvPedidos.Rows(i).Cells(Ccodigop01.Index).Value & "", "'", "''") & "'", "S")

                    Else
                        Csp2 = IClsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "WHERE ccodigoproducto = '" & Replace(DgvPedidos.Rows(i).Cells(Cproducto.Index).Value & "", "'", "''") & "'", "S")

                    End If
                    If IClsDevuelveDts.DevuelveBand("precio_m", "lista", "WHERE cidclien01 =" & Val(TxtCodigo.Text) & "AND cidprodu01 =" & Csp2 & " AND precio_m BETWEEN " & precioMin & " AND " & precioMax) = 0 Then

                        ' Reached only when no list price falls in the band. The list price is
                        ' then compared with the Ccosto cell, not with the Cprecio cell used for
                        ' the band.
                        decPrecioP = CDbl(IClsDevuelveDts.DevuelveValor("precio_m", "lista", "WHERE cidclien01 =" & Val(TxtCodigo.Text) & "AND cidprodu01 =" & Csp2, "S"))
                        If decPrecioP <> CDbl(DgvPedidos.Rows(i).Cells(Ccosto.Index).Value) Then

                            bandPrecio = 2
                            propPrecio &= DgvPedidos.Rows(i).Cells(Ccodigop01.Index).Value & " " & DgvPedidos.Rows(i).Cells(Cproducto.Index).Value & " Está diferente al precio Permitido " & " El precio para esté cliente: " & decPrecioP & ControlChars.Cr

                        End If
                    End If

                End If
            Next
            If bandPrecio = 2 Then
                MsgBox("El precio del producto " & propPrecio, MsgBoxStyle.Critical)
                clienteStock = clienteStock = 0
            End If

        End If
    End Function

    ''' <summary>
    ''' Sends the current row's code and its quantity, formatted to decCantidad decimals, to
    ''' FrmGen11 and opens it modally. With an empty grid it shows a status message instead.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If DgvPedidos.RowCount > 0 Then
            FrmGen11.TxtProd.Text = DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value
            FrmGen11.txtCant.Text = FormatNumber(DgvPedidos(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value, decCantidad)
            FrmGen11.ShowDialog()
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay pedido cargado", 1)
        End If
    End Sub

    Private Sub DgvPedidos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvPedidos.EditingControlShowing

        ' The grid reuses its editing control, so the handler is removed before it is added again.
        ' Without this, each edit would attach one more copy and run Valid several times per key.
        RemoveHandler e.Control.KeyPress, (New System.Windows.Forms.KeyPressEventHandler(AddressOf Valid))
        AddHandler e.Control.KeyPress, (New System.Windows.Forms.KeyPressEventHandler(AddressOf Valid))
    End Sub

    ''' <summary>
    ''' For numeric columns, it accepts digits, one dot and backspace, and mirrors accepted keys
    ''' into textGrid so that length limits can be checked. For the other columns, the typed key
    ''' seeds a lookup window through OdbConnection.sTextoF3, and the chosen value is written into
    ''' the cell.
    ''' </summary>
    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim caracter As Char = e.KeyChar
            ' P is the integer-part allowance. Length is the decimal count for the column, and it
            ' stays 0 for the IVA and second-discount columns.
            Dim P As Int32 = 11
            Dim Length As Integer
            If Ccantidad.Index = columna Then
                Length = decCantidad
            ElseIf columna = Cprecio.Index Or columna = Cdescuento1.Index Then
                Length = decPrecio
            End If

            If columna = Ccantidad.Index Or columna = Cprecio.Index Or columna = Cdescuento1.Index _
            Or columna = CporcenIva.Index Or columna = CIva.Index Or columna = Cdescuento2.Index Then
                If Char.IsDigit(caracter) Or caracter = ChrW(Keys.Back) Or CStr(caracter) = "." Then
                    If caracter <> ChrW(Keys.Back) Then
                        If textGrid.Contains(".") Then
                            Dim partes As Array = textGrid.Split("."c)
                            ' With a dot already typed, a key is accepted only if it is not a
                            ' second dot, the fraction is shorter than Length, and the buffer has
                            ' at most P+Length+4 characters. When Length is 0, no digit after the
                            ' dot is accepted.
                            If CStr(caracter) <> "." And partes(1).ToString.Length < Length And textGrid.Length <= ((P + Length) + 5 - 1) Then
                                textGrid &= CStr(caracter)
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        Else
                            ' Without a dot, the limit is P+Length-1. With decCantidad = 2, a
                            ' quantity accepts keys while the buffer holds 12 or fewer characters.
                            If textGrid.Length <= ((P + Length) + 4 - 5) Then
                                textGrid &= CStr(caracter)
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        End If
                    Else
                        ' Backspace drops the last buffered character. e.Handled stays False, so
                        ' the control also deletes it.
                        If textGrid.Length > 0 Then
                            textGrid = textGrid.Substring(0, (textGrid.Length - 1))
                        End If
                    End If

                Else
                    e.Handled = True
                End If
            Else
                ' This branch tests CurrentCell.ColumnIndex, while the numeric branch above tests
                ' the form field columna.
                If DgvPedidos.CurrentCell.ColumnIndex = 0 Then
                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim BandeoF2 As String = Nothing
                    ' desplegarVentana fills BandeoF2 by reference. EndEdit runs before the
                    ' assignment so that the value picked in the lookup replaces the edit in
                    ' progress.
                    desplegarVentana(BandeoF2)

                    DgvPedidos.EndEdit()
                    DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value = BandeoF2
                    ' sTextoF3 is cleared after each lookup, so the next lookup window does not
                    ' start from a stale key.
                    OdbConnection.sTextoF3 = ""
                ElseIf DgvPedidos.CurrentCell.ColumnIndex = Calmacen.Index Then
                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim BandeoF2 As String = Nothing
                    desplegarVentana(BandeoF2)

                    DgvPedidos.EndEdit()
                    DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = BandeoF2
                    OdbConnection.sTextoF3 = ""
                ElseIf DgvPedidos.CurrentCell.ColumnIndex = Cprecio.Index Then

                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim BandeoF2 As String = Nothing
                    desplegarVentana(BandeoF2)

                    DgvPedidos.EndEdit()
                    DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value = BandeoF2
                    OdbConnection.sTextoF3 = ""
                ElseIf DgvPedidos.CurrentCell.ColumnIndex = Ccantidad.Index Then


                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim BandeoF2 As String = Nothing
                    desplegarVentana(BandeoF2)

                    DgvPedidos.EndEdit()
                    DgvPedidos(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = BandeoF2
                    OdbConnection.sTextoF3 = ""
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' The text boxes are refilled from the saved address fields before the panel is shown, so
        ' earlier unsaved edits in the panel are discarded.
        reestablecerDirEnv()
        Me.PnlEnvio.Visible = True
        EstadoGrp(True)
    End Sub
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Me.PnlEnvio.Visible = False
        EstadoGrp(False)
    End Sub
    ''' <summary>
    ''' Loads the client's address of type 1 into the shipping text boxes. It uses the table and
    ''' column names of the active system.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim Campos As String
        Dim Tabla As String
        Dim where As String
        Dim DtsDireccionCli As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The column order of Campos must match the index order used below, because the text
            ' boxes are filled by position.
            Campos = "Cnombrec01,Cnumeroe01,Cnumeroi01,Ccolonia,Ccodigop01,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1"
            Tabla = "Mgw10011"
            where = "WHERE cidcatal01 = " & idCliente & " AND Ctipodir01=1" & " AND Ctipocat01=1"
            DtsDireccionCli = IClsDevuelveDts.DevuelveDTS(Campos, Tabla, where, 0).Tables(0)
        Else
            Campos = "Cnombrecalle,Cnumeroexterior,Cnumerointerior,Ccolonia,Ccodigopostal,Cmunicipio,Cciudad,Cestado,Cpais,Ctelefono1"
            Tabla = "admDomicilios"
            where = "WHERE CIDCATALOGO = " & idCliente & " AND CTIPODIRECCION=1" & " AND CTIPOCATALOGO=1"
            DtsDireccionCli = IClsDevuelveDts.DevuelveDTS(Campos, Tabla, where, 1).Tables(0)
        End If

        ' Only the first returned row is used. When no row comes back, the text boxes keep their
        ' current values.
        If DtsDireccionCli.Rows.Count > 0 Then
            Me.TxtCalleE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(0).ToString.Trim
            Me.txtNumExtE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(1).ToString.Trim
            Me.txtNumIntE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(2).ToString.Trim
            Me.txtColoniaE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(3).ToString.Trim
            Me.txtCodPosE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(4).ToString.Trim
            Me.txtMunicipioE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(5).ToString.Trim
            Me.txtCiudadE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(6).ToString.Trim
            Me.txtEstadoE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(7).ToString.Trim
            Me.txtPaisE.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(8).ToString.Trim
            Me.txtTelefono1E.Text = DtsDireccionCli.AsEnumerable.ElementAtOrDefault(0).Item(9).ToString.Trim
        End If


    End Sub
    ''' <summary>
    ''' Copies the form-level address fields into the shipping text boxes.
    ''' </summary>
    Private Sub reestablecerDirEnv()
        TxtCalleE.Text = calle
        txtNumExtE.Text = numExt
        txtNumIntE.Text = numInt
        txtColoniaE.Text = colonia
        txtCodPosE.Text = cp
        txtMunicipioE.Text = municipio
        txtCiudadE.Text = ciudad
        txtEstadoE.Text = estadoD
        txtPaisE.Text = pais
        txtTelefono1E.Text = tel1
    End Sub
    Private Sub grbEncabezado_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grbEncabezado.MouseMove

    End Sub
End Class
