' Looks up a raw material and a warehouse from the codes typed on the form and shows the warehouse
' name and, for exits, the stock on hand. Depending on how the product controls stock, it then
' opens either a lot/customs-document (pedimento) panel or a serial-number panel. Every query goes
' through iclsDevuelveDts.DevuelveValor, against the AdminPAQ tables or the adm* tables according
' to OdbConnection.sTipoSistema. almacenes leaves the control type in the shared
' OdbConnection.sTipo. The accept handler then validates code, quantity, recursion and stock
' before calling movExtra.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    Private Sub almacenes()
        Dim sProductoInicial As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Single quotes are doubled so the code stays inside the SQL literal. The product id
            ' returned here is then placed unquoted in the filter built by existenciaMp.
            sProductoInicial = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
            Dim sAlmacen As String
            sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "MGW10003", "WHERE ccodigoa01='" & cmbAlmMp.Text.Trim.Replace("'", "''") & "'", "S").Trim
            txtMpDescrip.Text = iclsDevuelveDts.DevuelveValor("cnombrea01", "MGW10003", "WHERE ccodigoa01='" & cmbAlmMp.Text.Trim.Replace("'", "''") & "'", "S").Trim
            ' The product id must be resolved before this call, because existenciaMp filters
            ' movements by it and by the warehouse id.
            txtMpExis.Text = existenciaMp(sProductoInicial, "cidalmacen=" & sAlmacen)
        Else
            sProductoInicial = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & Me.txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
            Dim sAlmacen As String
            sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE CCODIGOALMACEN='" & cmbAlmMp.Text.Trim.Replace("'", "''") & "'", "S").Trim
            txtMpDescrip.Text = iclsDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & cmbAlmMp.Text.Trim.Replace("'", "''") & "'", "S").Trim
            txtMpExis.Text = existenciaMp(sProductoInicial, "cidalmacen=" & sAlmacen)
        End If

        ' The control type is only read when a product code is present. "17" opens the lot layout,
        ' "9" the pedimento layout and 4 the serial panel. Any other value opens no panel.
        If Me.txtCodMp.Text <> "" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.sTipo = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & txtCodMp.Text.Trim.Replace("'", "''") & "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.sTipo = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & txtCodMp.Text.Replace("'", "''") & "'", "S").Trim
            Else
                ' Systems other than the two named ones get "1", which matches no branch below, so
                ' no layer or serial panel opens.
                OdbConnection.sTipo = "1"
            End If
            If OdbConnection.sTipo = "17" Or OdbConnection.sTipo = "9" Then
                If cmbAlmMp.Text = "" Then
                    MsgBox("Debes seleccionar un almacén")
                    cmbAlmMp.Text = ""
                    Exit Sub
                End If
                ' With no current cell p stays empty, so the panel lands at x = 0 - 19 + 15 = -4
                ' and y = 60.
                Dim p As New Rectangle
                If DgvComponente.CurrentCell IsNot Nothing Then
                    p = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
                End If
                Dim r As Rectangle = p
                Dim x As Integer = p.X - 19
                ' Entries may add layers and edit their first three fields. Exits only pick from
                ' existing layers.
                If sMovimiento = "Entrada" Then
                    Me.tsbAgregaCapa.Visible = True
                    Me.C01.ReadOnly = False
                    Me.C02.ReadOnly = False
                    Me.C03.ReadOnly = False
                Else
                    Me.tsbAgregaCapa.Visible = False
                    Me.C01.ReadOnly = True
                    Me.C02.ReadOnly = True
                    Me.C03.ReadOnly = True
                End If
                Me.pnlMovCapas.Location = New Point(x + 15, p.Y + 60)

                If OdbConnection.sTipo = "17" Then
                    Me.C01.HeaderText = "Lote"
                    Me.C02.HeaderText = "F. Fabricación"
                    Me.C03.HeaderText = "F. Caducidad"
                    Me.C04.HeaderText = "Existencias"
                    sTipoCapa = "LOTES"
                    Me.lblCapa.Text = "Asignación de Lotes"
                Else
                    Me.C01.HeaderText = "Pedimento"
                    Me.C02.HeaderText = "F. Pedimento"
                    Me.C03.HeaderText = "No Aduana"
                    ' For pedimento exits C04 shows read-only availability. For entries the same
                    ' column holds an editable customs field.
                    If sMovimiento = "Salida" Then
                        Me.C04.HeaderText = "Disponible"
                        Me.C04.ReadOnly = True
                    Else
                        Me.C04.HeaderText = "Aduana"
                        Me.C04.ReadOnly = False
                    End If
                    sTipoCapa = "PEDIMENTOS"
                    Me.lblCapa.Text = "Asignación de Pedimentos"
                End If
                Me.C05.HeaderText = "Cantidad"
                Me.pnlMovCapas.Visible = True
                Me.grbDetalle.Enabled = True
                Me.grbMovMp.Enabled = True
                Me.tstMenu.Enabled = True

                If sMovimiento = "Salida" Then
                    Me.banderaInsumos = True
                    ' Centres the panel horizontally over the grid. For example, a grid 800 wide
                    ' and a panel 400 wide give Left = 200.
                    pnlMovCapas.Left = (DgvComponente.Width / 2) - (pnlMovCapas.Width / 2)
                    pnlMovCapas.BringToFront()
                    llenarCapas(txtCodMp.Text, cmbAlmMp.Text, sTipoCapa)
                Else
                    ' Entries start with an empty layer grid, since the user types new layers.
                    dgvCapas.Rows.Clear()
                End If
                dgvCapas.Focus()
                ' The detail group, the movement group and the menu stay disabled while the layer
                ' panel is open, so the user must finish there first.
                Me.grbDetalle.Enabled = False
                Me.grbMovMp.Enabled = False
                Me.tstMenu.Enabled = False
                Me.txtCantidadSerie.Text = ""
                Me.dgvSeries.Focus()
            ElseIf OdbConnection.sTipo = 4 Then
                r = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
                Dim re As Rectangle = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
                Dim x As Integer = r.X - 18
                pnlSeries.Location = New Point(x + 21, r.Y + 239)
                ' This fixed point replaces the location computed from the cell just above, so the
                ' serial panel always opens at (439, 293).
                pnlSeries.Location = New Point(439, 293)
                pnlSeries.BringToFront()
                cSerie.ReadOnly = False
                llenarSeries(txtCodMp.Text, cmbAlmMp.Text)
                pnlSeries.Visible = True

                ' The select-all button is hidden while the add-material panel is showing.
                If PnlAgregaMp.Visible = True Then
                    Me.btnSelecTodo.Visible = False
                Else
                    Me.btnSelecTodo.Visible = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 for anything but an exit. For an exit it sums all inventory-affecting movements up
    ''' to today: type 1 adds units, type 2 subtracts them and other types add 0. For example,
    ''' entries of 10 and 5 and an exit of 3 give 12.
    ''' </summary>
    Private Function existenciaMp(ByRef sIdProd As String, ByRef sFiltro As String) As Double
        Dim dpExis As Double
        dpExis = 0
        If sMovimiento = "Salida" Then
            Dim dtsDiaMov As Date = Now.Date
            dpExis = iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos", "where cIdProducto=" & sIdProd & " And (cAfectadoInventario = 1) and cfecha<='" & dtsDiaMov.ToString("yyyyMMdd") & "' and " & sFiltro, "I")
            ' FormatNumber rounds to iDecimal digits without digit grouping, so the returned
            ' string converts back to Double without separators.
            dpExis = FormatNumber(dpExis, iDecimal, False, False, False)
        End If
        Return dpExis
    End Function

    ''' <summary>
    ''' The checks run in order: code present, non-zero quantity, product not among the component's
    ''' own materials, then stock when the parameters demand it. A non-numeric quantity throws and
    ''' is reported by the Catch.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As System.Object, e As System.EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            If Me.txtCodMp.Text = "" Then
                MsgBox("Faltan datos por introducir", MsgBoxStyle.Information)
                Exit Sub
            End If
            If txtMpCant.Text = 0 Then
                MsgBox("La Cantidad debe ser mayor a 0", MsgBoxStyle.Information)
                Exit Sub
            End If
            '''' verificar que el código de producto no sea parte de la mp
            If bBuscaCodProd(txtCodMp.Text) = 1 Then
                MsgBox("El código de producto que intenta agregar es parte de la Materia prima del componente", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The parameter flag is read as an integer from the single parameter row, which is why
            ' the filter is empty. A non-zero flag makes stock mandatory.
            If iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cbanobli01", "CBANOBLIGATORIOEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10000", "admParametros"), "", "I") Then
                ' txtMpExis was filled by almacenes. For entries AndAlso skips the comparison, so
                ' movExtra runs regardless of stock.
                If sMovimiento = "Salida" AndAlso CDbl(txtMpCant.Text) > CDbl(txtMpExis.Text) Then
                    MsgBox("Debe haber existencias suficientes para realiza la transacción", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    movExtra()
                End If
            Else
                movExtra()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
