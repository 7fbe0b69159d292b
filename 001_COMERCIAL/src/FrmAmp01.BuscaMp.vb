' Handles picking a raw material for the component grid, with table and column names chosen by
' whether sTipoSistema is "AdminPAQ". buscaMP sets the shared G* search fields, opens the F3
' search, rejects products with a disallowed costing method or equal to TxtCodigo, then fills
' code, description and stock. It then branches on the product's control value to the
' lot/pedimento panel, the series panel, the multiple-layer panel or plain quantity entry.
' txtCodMp_LostFocus resolves a typed code the same way, and both paths rely on llenarCamposMp and
' existenciaMp for warehouse and stock.
Imports Newtonsoft.Json
Imports COMERCIAL.WSFacturas
Imports Microsoft.Reporting.WinForms
Imports Librerias.ModEstandar
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form


    'buscar MP   
    Private Sub buscaMP()
        ' Any exception in the lookups or panel setup is shown in a message box, so controls
        ' changed before the failure keep their new state.
        Try


            ' The search form reads these shared fields, so they must be set before BuscaF3 runs;
            ' GCondicion ends in "AND ", leaving the rest of the filter to the search code.
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "ccodigop01"
                GCampo2 = "cnombrep01"
                GCampo3 = "cidprodu01"
                Gtabla = "MGW10005"
                GCondicion = "WHERE ctipopro01=1 AND cstatusp01=1 AND "
            Else
                GCampo1 = "CCODIGOPRODUCTO"
                GCampo2 = "CNOMBREPRODUCTO"
                GCampo3 = "CIDPRODUCTO"
                Gtabla = "admProductos"
                GCondicion = "WHERE CTIPOPRODUCTO=1 AND CSTATUSPRODUCTO=1 AND "
            End If

            ' sTextoF3 passes the typed text into the search and is cleared right after so a later
            ' search does not reuse it.
            sTextoF3 = txtCodMp.Text
            IClsConfiguraControl.BuscaF3(txtCodMp, atBoolean.atIntegerCadena)

            sTextoF3 = ""
            ' A non-empty GCodigo means the user picked a row; cancelling leaves the form
            ' untouched.
            If FrmGen002_Busquedas.GCodigo > "" Then
                Dim iCostoP As Integer
                ' The costing method is read by the chosen product's identifier from the matching
                ' product table.
                iCostoP = iclsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "CMETODOC01", "CMETODOCOSTEO"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & FrmGen002_Busquedas.Gidentificador, "I")
                If iCostoP = ENUMCUS._ueps Or iCostoP = ENUMCUS._peps Then
                    MsgBox("No se pueden agregar insumos, con método de costeo no permitido", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf FrmGen002_Busquedas.GCodigo = TxtCodigo.Text Then
                    MsgBox("La materia prima que intenta agregar no es permitida, ya que es el compotente que vas a consumir", vbCritical)
                    Exit Sub
                End If

                txtCodMp.Text = FrmGen002_Busquedas.GCodigo
                txtDesMp.Text = FrmGen002_Busquedas.GDescripcion

                Dim CIDPRODUCTO = FrmGen002_Busquedas.Gidentificador

                Dim cidAlmacen As String
                If sTipoSistema = "AdminPAQ" Then
                    ' The warehouse id is looked up from the code shown in cmbAlmMp, and doubling
                    ' single quotes keeps a code with an apostrophe inside the quoted literal.
                    cidAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "MGW10003", "WHERE ccodigoa01='" & cmbAlmMp.Text.Trim().Replace("'", "''") & "'", "S").Trim
                Else
                    cidAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE CCODIGOALMACEN='" & cmbAlmMp.Text.Trim().Replace("'", "''") & "'", "S").Trim
                End If
                ' existenciaMp takes the product id and a condition string, for example
                ' "cidalmacen=3".
                txtMpExis.Text = existenciaMp(CIDPRODUCTO, ("cidalmacen=" & cidAlmacen))

                ' Only the two named systems read the product's stock-control value; any other
                ' system gets "N", which falls through to the plain quantity branch below.
                If sTipoSistema = "AdminPAQ" Then
                    sTipo = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & txtCodMp.Text.Trim().Replace("'", "''") & "'", "S").Trim
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    sTipo = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
                Else
                    sTipo = "N"
                End If

                ' Both "17" and "9" use the layer panel; "17" labels its columns for lots and "9"
                ' for pedimentos.
                If sTipo = "17" Or sTipo = "9" Then
                    txtMpCant.Enabled = True
                    ''harcoods para validar por series o lotes
                    'evalua si los productos requieren informacion extra (series, pedimentos, lotes... etc)
                    If cmbAlmMp.Text = "" Then
                        MsgBox("Debes seleccionar un almacén", MsgBoxStyle.Information)
                        cmbAlmMp.Text = ""
                        Return
                    End If
                    Dim rectDgv As Rectangle = New Rectangle
                    ' The panel is placed relative to the current grid cell, so DgvComponente must
                    ' have a CurrentCell here or an exception is raised and shown.
                    rectDgv = Me.DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, False)

                    Dim rectClm As Rectangle = Me.DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)

                    'obtengo la posicion x del renglon, sin la cantidad de las columnas anteriores
                    Dim Xpos As Integer = rectDgv.X - 2

                    ' On an entry the user types new layers, so the columns are editable and
                    ' layers can be added; on an exit the existing layers are loaded read-only.
                    If sMovimiento = "Entrada" Then
                        tsbAgregaCapa.Visible = True

                        C01.ReadOnly = False
                        C02.ReadOnly = False
                        C03.ReadOnly = False
                    Else
                        tsbAgregaCapa.Visible = False

                        C01.ReadOnly = True
                        C02.ReadOnly = True
                        C03.ReadOnly = True
                    End If

                    If sTipo = "17" Then
                        C01.HeaderText = "Lote"
                        C02.HeaderText = "F. Fabricación"
                        C03.HeaderText = "F. Caducidad"
                        C04.HeaderText = "Existencias"
                        sTipoCapa = "LOTES"
                        lblCapa.Text = "Asignación de Lotes"
                    Else
                        C01.HeaderText = "Pedimento"
                        C02.HeaderText = "F. Pedimento"
                        C03.HeaderText = "No Aduana"
                        ' For pedimentos on an exit C04 shows what is available and stays
                        ' read-only; on an entry it holds the customs value and can be edited.
                        If sMovimiento = "Salida" Then
                            C04.HeaderText = "Disponible"
                            C04.ReadOnly = True
                        Else
                            C04.HeaderText = "Aduana"
                            C04.ReadOnly = False
                        End If

                        sTipoCapa = "PEDIMENTOS"
                        lblCapa.Text = "Asignación de Pedimentos"
                    End If

                    C05.HeaderText = "Cantidad"

                    ' The offsets move the panel below and right of the cell, for example a cell
                    ' at X=100, Y=50 places it at (132, 244).
                    pnlMovCapas.Location = New Point(Xpos + 34, rectDgv.Y + 194)
                    pnlMovCapas.Visible = True
                    ' While the layer panel is open only grbDetalle accepts input; the material
                    ' group and the menu are locked.
                    grbDetalle.Enabled = True
                    grbMovMp.Enabled = False
                    tstMenu.Enabled = False
                    If sMovimiento = "Salida" Then
                        banderaInsumos = True
                        ' On an exit the panel is centred over the grid instead, for example grid
                        ' width 800 and panel width 400 give Left 200.
                        pnlMovCapas.Left = ((DgvComponente.Width / 2) - (pnlMovCapas.Width / 2))
                        pnlMovCapas.BringToFront()
                        ' llenarCapas fills the layers of this product in the selected warehouse
                        ' for sTipoCapa.
                        llenarCapas(txtCodMp.Text, cmbAlmMp.Text, sTipoCapa)
                    Else
                        dgvCapas.Rows.Clear()
                    End If

                    dgvCapas.Focus()


                ElseIf sTipo = "4" Then
                    ' In the series branch the quantity box is disabled, the opposite of the layer
                    ' branch.
                    txtMpCant.Enabled = False
                    ''haarhcoods para validar por series

                    pnlSeries.Location = New Point(535, 230)
                    pnlSeries.BringToFront()
                    pnlSeries.Visible = True
                    ' The select-all button is hidden while PnlAgregaMp is showing.
                    If PnlAgregaMp.Visible Then
                        btnSelecTodo.Visible = False
                    Else
                        btnSelecTodo.Visible = True
                    End If

                    ' Unlike the layer panel, the series panel leaves grbDetalle locked and the
                    ' material group and menu usable.
                    grbDetalle.Enabled = False
                    grbMovMp.Enabled = True
                    tstMenu.Enabled = True
                    txtCantidadSerie.Text = ""

                    ' On an exit the series are loaded from the product's stock and cannot be
                    ' typed; on an entry the grid starts empty and new series are entered.
                    If sMovimiento = "Salida" Then
                        tsbAgregarSerie.Visible = False
                        cSerie.ReadOnly = True
                        llenarSeries(txtCodMp.Text, cmbAlmMp.Text)
                    Else
                        dgvSeries.Rows.Clear()
                        tsbAgregarSerie.Visible = True
                        cSerie.ReadOnly = False
                    End If
                    dgvSeries.Focus()
                ElseIf sTipo = "28" Then
                    ponerCapasMultiples(sTipo)
                    visualizaPanelMultiple(sTipo)
                ElseIf sTipo = "12" Then
                    ponerCapasMultiples(sTipo)
                    visualizaPanelMultiple(sTipo)
                ElseIf sTipo = "20" Then
                    ponerCapasMultiples(sTipo)
                    visualizaPanelMultiple(sTipo)
                ElseIf sTipo = "25" Then
                    ponerCapasMultiples(sTipo)
                    visualizaPanelMultiple(sTipo)
                Else
                    'COMPROBAR QUE EL PRODUCTO SI TENGA EXISTENCIAS 

                    txtMpCant.Enabled = True

                    ' llenarCamposMp resets cmbAlmMp to the warehouse in idAlmacen and
                    ' recalculates stock, replacing the stock read above for the selected
                    ' warehouse.
                    llenarCamposMp(CIDPRODUCTO)

                End If


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCodMp_LostFocus(sender As Object, e As EventArgs) Handles txtCodMp.LostFocus
        Try
            ' An empty code skips the lookup, so clearing the box raises no message.
            If txtCodMp.Text <> "" Then
                Dim sDesMp As String
                Dim sIdProd As String

                If sTipoSistema = "AdminPAQ" Then
                    ' Description and id are read by two separate queries on the same code.
                    sDesMp = iclsDevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "WHERE ccodigop01='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
                    sIdProd = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
                Else
                    sDesMp = iclsDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
                    sIdProd = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
                End If

                ' The text "NULL" is treated as no matching product; in that case only the message
                ' is shown and the fields keep their earlier values.
                If sDesMp <> "NULL" Then
                    txtDesMp.Text = sDesMp
                    llenarCamposMp(sIdProd)
                Else
                    MsgBox("El código de Materia Prima introducido no existe!!!", vbInformation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sIdProd is only read here, so passing it by reference has no effect on the caller.
    ''' </summary>
    Private Sub llenarCamposMp(ByRef sIdProd As String)
        Try
            Dim sIdAlm As String
            If sTipoSistema = "AdminPAQ" Then
                ' The warehouse always comes from idAlmacen, not from the combo, and both its code
                ' and name are looked up by that id.
                sIdAlm = iclsDevuelveDts.DevuelveValor("Ccodigoa01", "MGW10003", "WHERE Cidalmacen =" & idAlmacen, "S").Trim
                txtMpDescrip.Text = iclsDevuelveDts.DevuelveValor("cnombrea01", "MGW10003", "WHERE Cidalmacen =" & idAlmacen, "S").Trim
            Else
                sIdAlm = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE Cidalmacen =" & idAlmacen, "S").Trim
                txtMpDescrip.Text = iclsDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "WHERE Cidalmacen =" & idAlmacen, "S").Trim
            End If

            ' The condition has the same "cidalmacen=<id>" shape that buscaMP passes to
            ' existenciaMp.
            Dim cidAlmacen As String = "cidalmacen=" & idAlmacen
            cmbAlmMp.Text = sIdAlm
            txtMpExis.Text = existenciaMp(sIdProd, cidAlmacen)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any change of warehouse in the combo is handled by almacenes.
    ''' </summary>
    Private Sub cmbAlmMp_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmMp.SelectedValueChanged
        almacenes()
    End Sub


End Class
