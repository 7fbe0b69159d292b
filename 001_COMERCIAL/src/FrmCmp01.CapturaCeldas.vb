' Handles the purchase form's reference panel, the reset for a new document and the pickers that
' sit over cells of the DgvCompras grid. A cell click stores the column in columna. ubicarCelda
' then places btnGrid or dtpFechaProd over that cell, and the placement saves the cell rectangle
' in r. Clicking btnGrid runs desplegarVentana, which branches on columna. For most columns it
' calls catalogoF3, which places a modal form from r, hands it inputs through shared globals and
' reads the chosen value back after ShowDialog returns. Because columna and r come from the cell
' click, that click must come before any picker.
Partial Public Class FrmCmp01
    Inherits Form

    ''' <summary>
    ''' Turns the whole editing surface on or off at once. ToolStripButton3 passes False when pnlRef
    ''' opens and tsbAceptarRef passes True when it closes, so the reference panel behaves like a
    ''' modal pane.
    ''' </summary>
    Private Sub EstadoGrp(ByVal estado As Boolean)
        pnlOpciones.Enabled = estado
        pnlMsg.Enabled = estado
        grbEncabezado.Enabled = estado
        grbDetalle.Enabled = estado
        pnlTotales.Enabled = estado
    End Sub

    Private Sub tsbAceptarRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptarRef.Click
        ' The eight reference boxes are joined only to test whether any of them holds text. If
        ' every box is empty the result is "" and the picRef indicator is hidden; otherwise it is
        ' shown.
        Dim cade As String = txtobserv.Text + txtRef.Text + txtExt1.Text + txtExt2.Text + txtExt3.Text + txtImp1.Text + txtImp2.Text + txtImp3.Text
        If cade <> "" Then
            picRef.Visible = True
        Else
            picRef.Visible = False
        End If
        ' The panel is hidden before the groups that ToolStripButton3 disabled are enabled again.
        pnlRef.Visible = False
        EstadoGrp(True)

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Only an unsaved document (dIdPedido = 0) has its reference fields reset, with txtExt2,
        ' txtImp2 and dtpFech1 left disabled and every option box unchecked. A loaded document
        ' keeps its values for editing.
        If dIdPedido = 0 Then
            txtExt1.Enabled = True
            txtExt1.Text = ""
            txtExt2.Enabled = False
            txtExt2.Text = ""
            txtExt3.Enabled = True
            txtExt3.Text = ""
            txtImp1.Enabled = True
            txtImp1.Text = ""
            txtImp2.Enabled = False
            txtImp2.Text = ""
            txtImp3.Enabled = True
            txtImp3.Text = ""
            dtpFech1.Enabled = False
            txtRef.Text = ""
            txtobserv.Text = ""
            chkTxtExt2.Checked = False
            chkOrdComp.Checked = False
            chktxtext3.Checked = False
            chkImp1.Checked = False
            chkImp2.Checked = False
            chkImp3.Checked = False
            chkFecha.Checked = False
        End If
        ' picRef stays hidden while the panel is open; tsbAceptarRef decides again whether to show
        ' it.
        picRef.Visible = False
        pnlRef.Visible = True
        EstadoGrp(False)

    End Sub

    Private Sub TsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbNuevo.Click
        Try
            ' Both ids are zeroed first, so handlers such as ToolStripButton3 treat the form as a
            ' new document.
            dIdPedido = 0
            idPedido = 0
            limpiar()
            Dim dIdfolio As Double
            Dim serie As String = Me.Txtserie.Text
            ' With no concept selected, SelectedValue is Nothing and ToString throws, so the Catch
            ' shows the message after the form has already been cleared.
            sCodConcepto = cmbConceptoCom.SelectedValue.ToString.Trim
            ' The next folio for the chosen concept comes from the SDK and is written straight
            ' into txtFolio.
            dIdfolio = iClsFuncionesSDK.obtenFolio(sCodConcepto)
            txtFolio.Text = dIdfolio
            picRef.Visible = False
            PicCred.Visible = False
            txtImp1.Text = "0"
            txtImp2.Text = "0"
            txtImp3.Text = "0"
            ' One empty row is added so the grid has a current row for the cell handlers to work
            ' on.
            DgvCompras.Rows.Add()
            dtpfechaVen.Enabled = True
            dtpFechaEnt.Enabled = True
            btnGrid.Visible = True
            grpNavegador.Visible = True
            _lDatosComp.Clear()
            sCodProv.Clear()
            ' ReDim without Preserve rebuilds arrOrden with one row of 16 columns (indices 0 to
            ' 15) and drops its old contents.
            ReDim arrOrden(0, 15)
            lblContDoctos.Text = "1" : lblTotalDoctos.Text = "1"
            dtpFechaPed.Value = Now

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtFolio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        ' Enter is turned into Tab so that focus leaves the box and txtFolio_LostFocus runs.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtFolio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolio.LostFocus
        ' A non-empty folio goes to llenarPedido; an emptied box clears the form instead.
        If txtFolio.Text <> "" Then
            llenarPedido()
        Else
            limpiar()

        End If
    End Sub

    ''' <summary>
    ''' Resets the header, reference and total boxes to blank or zero text and removes every grid
    ''' row. Ids and arrays are left to the caller, as TsbNuevo shows.
    ''' </summary>
    Private Sub limpiar()
        TxtCodigo.Text = ""
        TxtNombre.Text = ""
        Txtserie.Text = ""
        txtMoneda.Text = ""
        txtTipo.Text = ""
        txtRef.Text = ""
        txtobserv.Text = ""
        txtExt1.Text = ""
        txtExt2.Text = ""
        txtExt3.Text = ""
        txtImp1.Text = "0"
        txtImp2.Text = "0"
        txtImp3.Text = "0"
        txtTotal.Text = "0.00"
        txtSub.Text = "0.00"
        txtIva.Text = "0.00"
        txtDesc.Text = "0.00"
        txtTotalProd.Text = "0.00"
        LblEdo.Text = ""
        lblEstado.Text = ""
        DgvCompras.Rows.Clear()
    End Sub

    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        Try
            ' The picker that opens depends on columna, which DgvCompras_CellClick set when the
            ' cell was chosen.
            desplegarVentana()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvCompras_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvCompras.CellClick

        Try
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 10)
            ' columna is form state shared with desplegarVentana and catalogoF3. It keeps the last
            ' clicked column until another cell is clicked.
            columna = e.ColumnIndex
            ubicarCelda(e.ColumnIndex, e.RowIndex)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the overlay for the chosen cell. btnGrid goes on read-only code, warehouse and
    ''' observation cells, and on read-only quantity cells of products with series; a read-only
    ''' Cfechaext cell gets the date picker. The price column only has its alignment set, and any
    ''' other column hides btnGrid.
    ''' </summary>
    Private Sub ubicarCelda(ByVal col1 As Integer, ByVal ren1 As Integer)
        If col1 = Ccodigo.Index Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 25)
            If Ccodigo.ReadOnly = True Then
                ponerboton()
            End If
        ElseIf col1 = Calmacen.Index Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 26)
            If Calmacen.ReadOnly = True Then
                ponerboton()
            End If
        ElseIf col1 = Cprecio.Index Then
            DgvCompras.Item(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ElseIf col1 = Ccantidad.Index Then
            Dim res As String = Nothing
            If sTipoSistema = "AdminPAQ" Then
                ' Single quotes in the product code are doubled, so a code like AB'1 becomes
                ' 'AB''1' in the WHERE clause. The table and column names follow sTipoSistema.
                res = ICLSdevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
            Else
                res = ICLSdevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
            End If
            ' Only a result of exactly "1" allows the button; Nothing or any other value hides it.
            If res = "1" Then 'activados los series
                If Ccantidad.ReadOnly = True Then
                    ponerboton()
                End If
            Else
                btnGrid.Visible = False
            End If
        ElseIf col1 = Cfechaext.Index Then
            If Cfechaext.ReadOnly = True Then
                ponerdtpicker()
            End If
        ElseIf col1 = Cobserv.Index Then
            If Cobserv.ReadOnly = True Then
                ponerboton()
            End If
        Else
            btnGrid.Visible = False
        End If
    End Sub


    Public Sub desplegarVentana()
        Try
            ' Branches on columna; the price column and any column not listed do nothing.
            If columna = Ccodigo.Index Then
                Dim cod As String = Nothing
                If sTipoSistema = "AdminPAQ" Then
                    ' The condition ends in "AND " and is passed on unfinished, through
                    ' catalogoF3, as GCondicion.
                    cod = catalogoF3("Ccodigop01", "Cnombrep01", "Cidprodu01", _
                    "Mgw10005", "WHERE CSTATUSP01 = 1 AND Ccodigop01 <> '(Ninguno)' AND ", FrmGen002_Busquedas)

                Else
                    cod = catalogoF3("CCODIGOPRODUCTO", "CNOMBREPRODUCTO", "CIDPRODUCTO", _
                                     "admProductos", "WHERE CSTATUSPRODUCTO = 1 AND CCODIGOPRODUCTO <> '(Ninguno)' AND ", FrmGen002_Busquedas)
                End If
                ' An empty result leaves the cell untouched, and obtenerPrd is not called.
                If cod <> "" Then
                    DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value = cod
                    obtenerPrd()
                End If
                If Cnombre.Visible = True Then
                    DgvCompras.CurrentCell = DgvCompras.Item(Cnombre.Index, DgvCompras.CurrentRow.Index)
                End If
                DgvCompras.Focus()
            ElseIf columna = Calmacen.Index Then
                If sTipoSistema = "AdminPAQ" Then
                    ' Unlike the code column, the warehouse cell is written even when the search
                    ' returns an empty string.
                    DgvCompras.Item(Calmacen.Index, DgvCompras.CurrentRow.Index).Value = catalogoF3("Ccodigoa01", "Cnombrea01", "Cidalmacen", _
                     "Mgw10003", "WHERE ", FrmGen002_Busquedas)
                Else
                    DgvCompras.Item(Calmacen.Index, DgvCompras.CurrentRow.Index).Value = catalogoF3("CCODIGOALMACEN", "CNOMBREALMACEN", "CIDALMACEN", _
                                     "admalmacenes", "WHERE ", FrmGen002_Busquedas)
                End If


                DgvCompras.Focus()
            ElseIf columna = Cprecio.Index Then

            ElseIf columna = Ccantidad.Index Then
                ' Frmvts09 gets the row index, and banderaG tells it whether the row lies above
                ' the last row (1) or is the last (0). In a 3-row grid, row 1 gives 1 and row 2
                ' gives 0.
                Frmvts09.renglonGrid = DgvCompras.CurrentRow.Index
                If DgvCompras.CurrentRow.Index < DgvCompras.RowCount - 1 Then
                    Frmvts09.banderaG = 1
                Else
                    Frmvts09.banderaG = 0
                End If
                ' Before showing Frmvts09, catalogoF3 puts the row's product code in GCampo1, and
                ' afterwards it returns GCampo1. The quantity therefore becomes whatever GCampo1
                ' holds when the dialog closes.
                DgvCompras.Item(Ccantidad.Index, DgvCompras.CurrentRow.Index).Value = catalogoF3("", "", "", "", "", Frmvts09)
                ' totalProd runs inside this Try, so a quantity that cannot be added is reported
                ' by the Catch below.
                totalProd()
                Frmvts09.Dispose()
                DgvCompras.Focus()
            ElseIf columna = Cobserv.Index Then
                ' With cutOverflow False the rectangle covers the whole cell, even if part of it
                ' is scrolled out of view.
                r = DgvCompras.GetCellDisplayRectangle(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentCell.RowIndex, False)
                txtObservDet.Text = DgvCompras.Item(Cobserv.Index, DgvCompras.CurrentRow.Index).Value
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 7)
                Dim ubicacionDetalleCotizacion As New Point
                ubicacionDetalleCotizacion.X = r.X
                ubicacionDetalleCotizacion.Y = r.Y
                ' Cells above grbDetalle's top are offset by grbEncabezado; others are placed
                ' relative to picMensajes. For example, a cell at (300, 120) above the group puts
                ' the panel at (285, 122 + grbEncabezado.Top).
                If ubicacionDetalleCotizacion.Y < grbDetalle.Top Then
                    pnlObserv.Location = New Point(ubicacionDetalleCotizacion.X - 15, ubicacionDetalleCotizacion.Y + grbEncabezado.Top + 2)
                Else
                    pnlObserv.Location = New Point(ubicacionDetalleCotizacion.X - 40, ubicacionDetalleCotizacion.Y + picMensajes.Top - 35)
                End If
                pnlObserv.Visible = True
                txtObservDet.Focus()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ponerboton()
        ' r is kept at form level because catalogoF3 later places its dialog from it. With the
        ' cell at X 100, width 80 and a 20-pixel button, posc is 162 and the button's left edge
        ' lands at 163.
        r = DgvCompras.GetCellDisplayRectangle(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentCell.RowIndex, True)
        Dim rClient As Rectangle = DgvCompras.GetCellDisplayRectangle(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentCell.RowIndex, False)
        Dim posc As Integer
        posc = r.X + 2 + r.Width - btnGrid.Width
        btnGrid.Location = New Point(posc + 1, r.Y + 3)
        btnGrid.Visible = True
    End Sub
    Private Sub ponerdtpicker()
        r = DgvCompras.GetCellDisplayRectangle(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentCell.RowIndex, True)
        Dim rClient As Rectangle = DgvCompras.GetCellDisplayRectangle(DgvCompras.CurrentCell.ColumnIndex, DgvCompras.CurrentCell.RowIndex, False)
        Dim posc As Integer
        ' The picker's width equals the cell width, so posc reduces to r.X + 5 and the left edge
        ' ends at r.X itself. The 48 is added to the cell's Y.
        dtpFechaProd.Width = r.Width
        posc = r.X + 5 + r.Width - dtpFechaProd.Width
        dtpFechaProd.Location = New Point(posc - 5, r.Y + 48)
        dtpFechaProd.Visible = True
        dtpFechaProd.Focus()
    End Sub

    ''' <summary>
    ''' Shows f modally beside the current cell and returns the picked value, chosen by columna.
    ''' Code and warehouse get FrmGen002_Busquedas.GCodigo, the name column gets its GDescripcion,
    ''' quantity gets GCampo1, and any other column gets "".
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 12)
        Dim ubic As New Point
        ubic.X = r.X
        ubic.Y = r.Y
        ' r is relative to the grid, so it is converted to screen coordinates for a manually
        ' placed form.
        ubic = DgvCompras.PointToScreen(ubic)
        Dim devuelve As String = ""
        f.StartPosition = FormStartPosition.Manual
        ' The form is recognised by its name. Any other form, such as Frmvts09, takes the second
        ' branch and receives only the current product code in GCampo1.
        If f.Name = "FrmGen002_Busquedas" Then
            GCampo1 = cmp1 'NUMPAR
            GCampo2 = cmp2 'DESCRIP
            GCampo3 = cmp3 'DESCRIP
            Gtabla = tbl 'CINVENTARIO10
            GCondicion = cond
            FrmGen002_Busquedas.cargaMiDT = cFND_noCargaMiDT
            f.Left = ubic.X
            ' Near the bottom of the screen the dialog is moved up by 360 instead of down by 50. A
            ' cell at screen Y 600 puts the top at 240, while one at 500 puts it at 550.
            If ubic.Y > 540 Then
                f.Top = ubic.Y + 50 - 410
            Else
                f.Top = ubic.Y + 50
            End If
        Else
            f.Left = ubic.X + 50
            f.Top = ubic.Y + 20
            GCampo1 = DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value.ToString.Trim
        End If
        f.ShowDialog()
        ' The overlay button is hidden once the dialog closes, whatever was chosen.
        btnGrid.Visible = False
        If (columna = Ccodigo.Index) Or (columna = Calmacen.Index) Then
            devuelve = FrmGen002_Busquedas.GCodigo
        ElseIf columna = Cnombre.Index Then
            devuelve = FrmGen002_Busquedas.GDescripcion
        ElseIf columna = Ccantidad.Index Then
            devuelve = GCampo1
        End If
        Return devuelve
    End Function
    Private Sub totalProd()
        Dim total As Double
        ' Every row's quantity is added (a blank row adds nothing): quantities 25 and 3 give 28.
        For cont As Integer = 0 To DgvCompras.RowCount - 1
            ' Cells are read by the column name "Ccantidad"; a value that cannot be converted to a
            ' number throws here.
            total += DgvCompras.Item("Ccantidad", cont).Value
            ' The box is rewritten on each pass, so only the final sum remains. It is formatted
            ' with iDecimalesUnidades decimals, so 28 with 2 decimals shows as 28.00.
            txtTotalProd.Text = FormatNumber(total, iDecimalesUnidades)
        Next
    End Sub
End Class
