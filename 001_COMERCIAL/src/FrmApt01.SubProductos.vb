' Turns the rows of the subproduct grid dgvSubProd into rows of the entries grid DgvEntradas, and
' cancels the layer panel. The accept handler runs two passes over dgvSubProd. The first pass
' checks every row marked for control and stops before anything is copied. The second pass copies
' each row in one of three shapes, chosen by the product's existence-control code from the
' database: lot layers ("17"), series ("4" or "20"), or plain. It also writes partida numbers into
' the shared OdbConnection.lstCapas entries. Table and column names depend on whether
' OdbConnection.sTipoSistema is "AdminPAQ".
Imports System.String

Imports System.ServiceModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Environment
Partial Public Class FrmApt01

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Brien
    ''' becomes O''Brien. Convert.ToString turns Nothing into an empty string, so an empty cell
    ''' gives an empty literal instead of an exception.
    ''' </summary>
    Private Function SqlTexto(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accept handler for the subproduct panel. It validates, copies rows into DgvEntradas, then
    ''' closes the panel and re-enables the header, detail and menu.
    ''' </summary>
    Private Sub ToolStripButton12_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton12.Click

        ' Any exception shows only its message. Rows already added to DgvEntradas stay there, and
        ' the panel stays open.
        Try

            'calcular las partidas de los subprodcutos
            dgvSubProd.EndEdit()

            Dim iPartida As Integer

            ' Only rows whose cque_se_controla is "1" are checked or copied.
            For y As Integer = 0 To dgvSubProd.Rows.Count - 1
                ' Validation is a separate first loop so that a failing row aborts with Exit Sub
                ' before any entry row is added. Rows whose cque_se_controla is not "1" are
                ' skipped in both passes.
                If dgvSubProd.Item("cque_se_controla", y).Value = "1" Then
                    Dim ir As Integer
                    If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                        ' Here the control code is read with "I" and compared as a number. The
                        ' second pass reads the same column with "S", trims it and compares it as
                        ' text.
                        ir = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos",
                                                           "where CCODIGOPRODUCTO='" & SqlTexto(dgvSubProd.Item("CCODIGOPRODUCTO", y).Value) & "'", "I")
                    Else
                        ir = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005",
                                                           "where ccodigop01='" & SqlTexto(dgvSubProd.Item("CCODIGOPRODUCTO", y).Value) & "'", "I")

                    End If

                    ' A lot-controlled product (code 17) must have something returned by
                    ' buscaElementoCapa for its Producto cell. Otherwise the whole accept is
                    ' abandoned.
                    If ir = 17 Then
                        If buscaElementoCapa(dgvSubProd.Item("Producto", y).Value) = "" Then
                            MsgBox("El subproducto:" & dgvSubProd.Item("cnombrep01", y).Value & " No tiene capas asignadas", MsgBoxStyle.Critical)
                            Exit Sub
                        End If
                    End If
                    ' A zero quantity aborts. A value CDbl cannot convert raises an exception that
                    ' the Catch reports.
                    If CDbl(dgvSubProd.Item("Cantidad", y).Value) = 0 Then
                        MsgBox("El subproducto: " & dgvSubProd.Item("cnombrep01", y).Value & " No tiene cantidad", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                End If

            Next

            ' iPartida is reset for the copy pass. Each branch below recomputes it from the
            ' current DgvEntradas row count.
            iPartida = 0
            For x As Integer = 0 To dgvSubProd.RowCount - 1

                If dgvSubProd.Item("cque_se_controla", x).Value = "1" Then
                    ' A row is copied only when its "De" value already appears in the cIdProducto
                    ' column of DgvEntradas, as checked by buscaSubProducto.
                    If buscaSubProducto(dgvSubProd.Item("De", x).Value) = 1 Then
                        Dim ccontrolExist As String
                        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                            ' Rewrites the shared system-type value. This branch runs only when it
                            ' was not "AdminPAQ", so the later "AdminPAQ" checks stay false.
                            OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"

                            ccontrolExist = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos",
                                                          "where CCODIGOPRODUCTO='" & SqlTexto(dgvSubProd.Item("CCODIGOPRODUCTO", x).Value) & "'", "S").Trim
                        Else
                            ccontrolExist = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005",
                                                      "where CCODIGOP01='" & SqlTexto(dgvSubProd.Item("CCODIGOPRODUCTO", x).Value) & "'", "S").Trim
                        End If
                        If ccontrolExist = "17" Then

                            ' With no layers captured, the lot branch only shows a message and the
                            ' loop goes on to the next subproduct. The series branch exits
                            ' instead.
                            If OdbConnection.lstCapas.Count > 0 Then
                                For y As Integer = 0 To OdbConnection.lstCapas.Count - 1

                                    ' Each layer whose product code matches this subproduct adds
                                    ' its own entry row, carrying that layer's code and units.
                                    If dgvSubProd.Item("CCODIGOPRODUCTO", x).Value = OdbConnection.lstCapas(y).sCodigoP Then
                                        'calculo el numero de partidas
                                        iPartida = (DgvEntradas.Rows.Count + 1) * 20
                                        DgvEntradas.Rows.Add()
                                        ' Assumes the grid keeps its blank new-row at the end, so
                                        ' the row just added is second to last.
                                        Dim renglon As Integer = DgvEntradas.RowCount - 2
                                        DgvEntradas.Rows(renglon).Cells(0).Value = dgvSubProd.Item("CCODIGOPRODUCTO", x).Value
                                        DgvEntradas.Rows(renglon).Cells(1).Value = dgvSubProd.Item("CCODIGOPRODUCTOHIJO", x).Value

                                        DgvEntradas.Rows(renglon).Cells(2).Value = OdbConnection.lstCapas(y).sCodigoA
                                        ' Units are shown with the configured unit decimals, no
                                        ' forced leading zero, parentheses for negatives and no
                                        ' digit grouping.
                                        DgvEntradas.Rows(renglon).Cells(3).Value = FormatNumber(OdbConnection.lstCapas(y).dUnidades, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)

                                        DgvEntradas.Rows(renglon).Cells(5).Value = CmbOrdPro.Text.Trim
                                        DgvEntradas.Rows(renglon).Cells(7).Value = idprod
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            ' Replaces the warehouse code typed in TxtAlm with the
                                            ' warehouse id, read from the table for the active
                                            ' system.
                                            DgvEntradas.Rows(renglon).Cells("Cidalmacen").Value = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003",
                                                                                                                                 "WHERE ccodigoa01='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()
                                        Else
                                            DgvEntradas.Rows(renglon).Cells("cidalmacen").Value = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes",
                                                                                                               "WHERE CCODIGOALMACEN='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()
                                        End If
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                            ' Unit id is looked up by the unit name in
                                            ' MaskedTextBox1.
                                            DgvEntradas.Rows(renglon).Cells("Cidunidad").Value = iclsDevuelveDts.DevuelveValor("Cidunidad", "Mgw10026",
                                                                                    "WHERE Cnombreu01 ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                        Else
                                            DgvEntradas.Rows(renglon).Cells("cidunidad").Value = iclsDevuelveDts.DevuelveValor("CIDUNIDAD", "admUnidadesMedidaPeso",
                                                                                    "WHERE CNOMBREUNIDAD ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                        End If
                                        DgvEntradas.Rows(renglon).Cells("cTipoCapa").Value = 0
                                        DgvEntradas.Rows(renglon).Cells("Producto").Value = TxtProd.Text
                                        DgvEntradas.Rows(renglon).Cells("Serie").Value = txtSerie.Text

                                        ' The price cell must convert to Double, or the Catch
                                        ' reports the error.
                                        DgvEntradas.Rows(renglon).Cells("Precio").Value = FormatNumber(CType(dgvSubProd.Item("cprecio", x).Value, Double), OdbConnection.iDecimalesPrecioVenta, TriState.UseDefault, TriState.False, TriState.UseDefault)
                                        Dim sDescrip As String = txtDescrip.Text
                                        ' Keeps the text after the first ">" and the character
                                        ' that follows it. "A01 > Tornillo" has ">" at index 4, so
                                        ' the text from index 6 on is kept: "Tornillo". With no
                                        ' ">", IndexOf gives -1 and only the first character is
                                        ' dropped. A string ending right after ">" makes Substring
                                        ' throw.
                                        sDescrip = sDescrip.Substring(sDescrip.IndexOf(">") + 2)
                                        DgvEntradas.Rows(renglon).Cells("Descripcion").Value = sDescrip

                                        DgvEntradas.CurrentCell = DgvEntradas.Rows(renglon).Cells("De")
                                        ' Stores on the layer the same partida number used for the
                                        ' row just added.
                                        OdbConnection.lstCapas(y).iPartida = iPartida

                                    End If
                                Next
                            Else
                                MsgBox("Al subproducto no se le a capturado la capa de lotes", MsgBoxStyle.Critical)
                            End If
                        Else

                            ' Series products add a single entry row holding the subproduct's
                            ' total quantity, not one row per layer.
                            If ccontrolExist = "4" Or ccontrolExist = "20" Then

                                'agrego series
                                Dim IdAlmacen, IdUnidad As Integer
                                Dim sDescrip As String
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The looked-up text is converted implicitly to Integer. A
                                    ' non-numeric result raises an exception.
                                    IdAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003",
                                                                           "WHERE ccodigoa01='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()
                                    IdUnidad = iclsDevuelveDts.DevuelveValor("Cidunidad", "Mgw10026",
                                                                                                        "WHERE Cnombreu01 ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                Else


                                    IdAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes",
                                                                                                      "WHERE CCODIGOALMACEN='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()
                                    IdUnidad = iclsDevuelveDts.DevuelveValor("CIDUNIDAD", "admUnidadesMedidaPeso",
                                                                                                        "WHERE CNOMBREUNIDAD ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                End If
                                sDescrip = txtDescrip.Text
                                sDescrip = sDescrip.Substring(sDescrip.IndexOf(">") + 2)

                                Dim nCantidad As Double = dgvSubProd.Item("Cantidad", x).Value
                                ' With 2 rows in DgvEntradas: (2+1)*71 = 213. Every matching
                                ' series layer gets this same number.
                                iPartida = ((DgvEntradas.Rows.Count + 1) * 71)
                                If OdbConnection.lstCapas.Count > 0 Then
                                    For y As Integer = 0 To OdbConnection.lstCapas.Count - 1

                                        If dgvSubProd.Item("CCODIGOPRODUCTO", x).Value = OdbConnection.lstCapas(y).sCodigoP Then
                                            OdbConnection.lstCapas(y).iPartida = iPartida
                                        End If
                                    Next
                                Else
                                    ' Exits the whole handler. Rows added for earlier subproducts
                                    ' remain in DgvEntradas, and the panel stays open.
                                    MsgBox("Al subproducto no se le a capturado la capa de Series", MsgBoxStyle.OkOnly)
                                    Exit Sub
                                End If

                                ' Values are positional, so their order must match the column
                                ' order of DgvEntradas.
                                DgvEntradas.Rows.Add(dgvSubProd.Item("CCODIGOPRODUCTO", x).Value, dgvSubProd.Item("CCODIGOPRODUCTOHIJO", x).Value,
                                                     TxtAlm.Text,
                                         FormatNumber(dgvSubProd.Item("Cantidad", x).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True),
                                                     CmbOrdPro.Text.Trim, idprod, IdAlmacen, IdUnidad, 0, TxtProd.Text, txtSerie.Text, sDescrip, nCantidad)

                                Dim Renglon As Integer = DgvEntradas.RowCount - 2
                                DgvEntradas.CurrentCell = DgvEntradas.Rows(Renglon).Cells("cidproducto")

                            Else
                                iPartida = iPartida + 220
                                'si el subproducto no se controla en lotes ni en series
                                DgvEntradas.Rows.Add()
                                ' Same second-to-last assumption as in the lot branch.
                                Dim Renglon As Integer = DgvEntradas.RowCount - 2
                                DgvEntradas.Rows(Renglon).Cells("Cantidad").Value = dgvSubProd.Item("cantidad", x).Value
                                DgvEntradas.Rows(Renglon).Cells("Precio").Value = dgvSubProd.Item("cprecio", x).Value
                                DgvEntradas.Rows(Renglon).Cells("Cidalmacen").Value = TxtAlm.Text

                                ' The displayed quantity comes from the cunidades column,
                                ' formatted with unit decimals and no grouping.
                                DgvEntradas.Rows(Renglon).Cells("Cantidad").Value = FormatNumber(dgvSubProd.Item("cunidades", x).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.UseDefault)
                                DgvEntradas.Rows(Renglon).Cells("orden").Value = CmbOrdPro.Text.Trim
                                DgvEntradas.Rows(Renglon).Cells("cproductoo").Value = idprod
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                    ' Warehouse and unit ids are resolved exactly as in the lot
                                    ' branch.
                                    DgvEntradas.Rows(Renglon).Cells("cidalmacen").Value = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003",
                                                                                                                                       "WHERE ccodigoa01='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()
                                Else
                                    DgvEntradas.Rows(Renglon).Cells("cidalmacen").Value = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes",
                                                                                                                                       "WHERE CCODIGOALMACEN='" & SqlTexto(TxtAlm.Text.Trim) & "'", "S").Trim()

                                End If
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                    DgvEntradas.Rows(Renglon).Cells("cidunidad").Value = iclsDevuelveDts.DevuelveValor("Cidunidad", "Mgw10026",
                                                                           "WHERE Cnombreu01 ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                Else
                                    DgvEntradas.Rows(Renglon).Cells("cidunidad").Value = iclsDevuelveDts.DevuelveValor("CIDUNIDAD", "admUnidadesMedidaPeso",
                                                                                                       "WHERE CNOMBREUNIDAD ='" & SqlTexto(MaskedTextBox1.Text) & "'", "S")
                                End If

                                DgvEntradas.Rows(Renglon).Cells("cTipoCapa").Value = 0
                                DgvEntradas.Rows(Renglon).Cells("Producto").Value = TxtProd.Text
                                DgvEntradas.Rows(Renglon).Cells("Serie").Value = txtSerie.Text
                                Dim nPrecio As Double = dgvSubProd.Item("cprecio", x).Value
                                ' The price is formatted with the sale-price decimals, parentheses
                                ' for negatives and default grouping.
                                DgvEntradas.Rows(Renglon).Cells("Precio").Value = FormatNumber(nPrecio, OdbConnection.iDecimalesPrecioVenta, TriState.False, TriState.True, TriState.UseDefault)
                                Dim sDescrip As String = txtDescrip.Text
                                sDescrip = sDescrip.Substring(sDescrip.IndexOf(">") + 2)
                                DgvEntradas.Rows(Renglon).Cells("descripcion").Value = sDescrip

                                ' Moves the current cell to the new row's Descripcion cell.
                                DgvEntradas.CurrentCell = DgvEntradas.Rows(Renglon).Cells("Descripcion")
                            End If
                        End If

                    End If
                End If

            Next

            ' Reached only when both passes finish. Every early Exit Sub and every exception
            ' leaves the panel visible and the rest of the form disabled.
            pnlSubProd.Visible = False
            grbDetalle.Enabled = True
            grbEncabezado.Enabled = True
            tstMenu.Enabled = True

            ' Empties the subproduct grid so the next opening starts blank.
            dgvSubProd.Rows.Clear()

            ' Cleared on accept here and also by the layer-panel cancel handler below.
            bSubProd = False


        Catch ex As Exception
            MessageBox.Show(ex.Message)


        End Try

    End Sub

    ''' <summary>
    ''' Returns 1 at the first DgvEntradas row whose cIdProducto equals sCodProd, otherwise 0,
    ''' including for an empty grid. The cell value is compared as an Object against a String.
    ''' </summary>
    Public Function buscaSubProducto(sCodProd As String) As Byte

        buscaSubProducto = 0

        For row As Integer = 0 To DgvEntradas.RowCount - 1
            If (DgvEntradas.Item("cIdProducto", row).Value = sCodProd) Then
                buscaSubProducto = 1
                Exit For
            End If
        Next

    End Function


    ''' <summary>
    ''' Cancels the layer panel. It restores the form's enabled state and resets the production
    ''' fields and the layer grid.
    ''' </summary>
    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click


        pnlMovCapas.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        tstMenu.Enabled = True

        TxtProd.Text = ""
        txtDescrip.Text = ""
        ' Both quantity boxes return to zero shown with the unit decimals, e.g. "0.00" when two
        ' decimals are configured.
        txtCantProd.Text = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
        txtCantRes.Text = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.True)

        dgvCapas.Rows.Clear()

        bSubProd = False


        ' Only disables the subproduct panel. Its visibility and rows are left as they are.
        If pnlSubProd.Enabled = True Then
            pnlSubProd.Enabled = False
        End If
    End Sub

End Class
