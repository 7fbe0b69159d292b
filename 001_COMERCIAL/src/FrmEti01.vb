''' <summary>
''' Lets the user lay out a coupon label by dragging field names from lbDatos into the cells of
''' tlpEncabezado and tlpPie inside pnlEtiqueta, and by resizing that panel. Each header or footer
''' cell is tied to one hidden label, lblCol1 to lblCol11, through agregaQuitaCampoEnEtiqueta; drops
''' write into these labels and Delete clears them. tsbGuardar writes their texts and the panel size
''' to the tblEtiqueta row whose Id is in lblTipo. LlenaControles reads that row back and rebuilds
''' the cells. A coupon type must be picked from one of the three menu items before saving does
''' anything, because lblTipo starts at "0". btnImprimir prints a snapshot of the panel.
''' </summary>
Public Class FrmEti01

    Private IClsConfiguraControl As New CLSConfiguraControl
    Private ICLSLlenaControl As New CLSLlenaControl
    Private iClsDevuelveDts As New CLSdevuelveDts
    Private iClsManttoTablas As New ClsManttoTablas
    Private move_item As Boolean

    ''' <summary>
    ''' CW and CH hold the panel size from the last scaling pass and serve as the baseline that
    ''' resize_control measures the next change against.
    ''' </summary>
    Private CW As Integer = 0
    Private CH As Integer = 0
    Private IW As Integer = 0
    Private IH As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' The list's MouseMove is attached in code rather than with a Handles clause, so it is
        ' hooked once per instance right after the designer controls exist.
        AddHandler lbDatos.MouseMove, AddressOf lbDatos_MouseMove
    End Sub

    Private Sub FrmEti01_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            IClsConfiguraControl.InicializaForm(Me, "Configuración de etiqueta")
            Me.BackColor = System.Drawing.SystemColors.Control

            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 3)
            lblSelect.Text = ""
            lblCoordenada.Text = ""
            lblControl.Text = ""
            ' "0" means no coupon type is selected; tsbGuardar refuses to save while it stays at
            ' that value.
            lblTipo.Text = 0
            lblDescripcion.Text = "Diseño de etiquetas para cupónes."
            lblNombreCupon.Text = ""
            ' Setting these values fires the ValueChanged handlers, which resize pnlEtiqueta and
            ' so run resize_control before the baseline below is set.
            nudAncho.Value = 110
            nudAlto.Value = 51

            ' The baseline is reset to the size after those resizes, so the first user resize
            ' scales relative to 110 by 51 rather than to the designer size.
            CW = Me.pnlEtiqueta.Width
            CH = Me.pnlEtiqueta.Height

            IW = Me.pnlEtiqueta.Width
            IH = Me.pnlEtiqueta.Height
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form, then disposes it through the base class.
    ''' </summary>
    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Works out which cell of tlp lies under the drop point and puts dato there if the cell is
    ''' empty, then records the field in the matching hidden label. Any exception, such as a point
    ''' past the last column or row, is swallowed, so the drop just has no effect.
    ''' </summary>
    Private Sub dragDropControl(tlp As TableLayoutPanel, dato As Label, e As DragEventArgs)
        Try
            Dim col As Integer = -1
            Dim row As Integer = -1
            Dim dimW As Integer = 0
            Dim dimH As Integer = 0

            ' DragEventArgs gives screen coordinates; converting them makes them comparable with
            ' the column widths and row heights.
            Dim p As Point = tlp.PointToClient(New Point(e.X, e.Y))

            ' Adds column widths until their sum passes p.X; col ends on the column that holds the
            ' point. With widths 100 and 100 and p.X = 150: after the first pass col = 0 and the
            ' sum is 100, after the second col = 1 and the sum is 200, and then 150 < 200 stops
            ' the loop with col = 1.
            Do While col <= tlp.ColumnCount
                If p.X < dimW Then
                    Exit Do
                End If

                col = col + 1
                dimW = dimW + tlp.GetColumnWidths()(col)
            Loop

            ' Applies the same running-sum search to row heights to find the row under the point.
            Do While row <= tlp.RowCount
                If p.Y < dimH Then
                    Exit Do
                End If

                row = row + 1
                dimH = dimH + tlp.GetRowHeights()(row)
            Loop

            ' Only empty cells accept a drop, so an occupied cell keeps its field.
            If tlp.GetControlFromPosition(col, row) Is Nothing Then
                tlp.Controls.Add(dato, col, row)

                ' The key is the panel name followed by column and then row. For example, column 2
                ' and row 1 of tlpPie gives "tlpPie21", which agregaQuitaCampoEnEtiqueta maps to
                ' lblCol11.
                Dim strLbl = tlp.Name & col & row
                Dim strDato = dato.Text()
                agregaQuitaCampoEnEtiqueta(strLbl, strDato)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Scales every child of pnl by the same ratio by which the panel grew or shrank since the last
    ''' call, then stores the new size as the next baseline. Example: CW = 100 and a new width of
    ''' 110 give xPerc = 0.1, so a child 50 wide at Left 20 becomes 55 wide at Left 22.
    ''' </summary>
    Private Sub resize_control(pnl As Panel)

        Dim xPerc As Double = 0
        Dim yPerc As Double = 0

        ' With no baseline yet, both ratios stay 0 and the children are left unchanged.
        If (CW <> 0 Or CH <> 0) Then
            xPerc = (pnl.Width - CW) / CW
            yPerc = (pnl.Height - CH) / CH
        End If

        ' CInt rounds each increment, so many small resizes can let positions drift from exact
        ' proportions.
        For Each ctl In pnl.Controls
            ctl.Width += CInt(ctl.Width * xPerc)
            ctl.Height += CInt(ctl.Height * yPerc)
            ctl.Left += CInt(ctl.Left * xPerc)
            ctl.Top += CInt(ctl.Top * yPerc)
        Next

        CW = pnl.Width
        CH = pnl.Height
    End Sub

    ''' <summary>
    ''' Maps a cell key (panel name, column, row) to the hidden label that stores that cell's field
    ''' text. Header cells map to lblCol1 to lblCol4 and footer cells to lblCol6 to lblCol11. Keys
    ''' outside the list, such as a third header row, are ignored. Passing "" blanks the label,
    ''' which is what gets saved for an emptied cell.
    ''' </summary>
    Private Sub agregaQuitaCampoEnEtiqueta(lbl As String, dato As String)
        Select Case lbl
            Case "tlpEncabezado00"
                lblCol1.Text = dato
            Case "tlpEncabezado01"
                lblCol2.Text = dato
            Case "tlpEncabezado10"
                lblCol3.Text = dato
            Case "tlpEncabezado11"
                lblCol4.Text = dato
            Case "tlpPie00"
                lblCol6.Text = dato
            Case "tlpPie01"
                lblCol7.Text = dato
            Case "tlpPie10"
                lblCol8.Text = dato
            Case "tlpPie11"
                lblCol9.Text = dato
            Case "tlpPie20"
                lblCol10.Text = dato
            Case "tlpPie21"
                lblCol11.Text = dato
        End Select
    End Sub

    ''' <summary>
    ''' Loads the tblEtiqueta row with Id = tipo, copies its size into the up-down controls (which
    ''' resizes the panel), copies its column values into lblCol1 to lblCol11, and then rebuilds
    ''' each cell from those labels. Nothing changes if the row does not exist.
    ''' </summary>
    Private Sub LlenaControles(tipo As Integer)
        Dim dtDatos As New DataTable

        dtDatos = iClsDevuelveDts.DevuelveDTS("*", "tblEtiqueta", "Where Id = " & tipo, 0).Tables(0)
        If dtDatos.Rows.Count > 0 Then

            ' Changing these values resizes pnlEtiqueta through the ValueChanged handlers, which
            ' rescales its children.
            nudAncho.Value = CDec(iClsDevuelveDts.DevuelveValor("Ancho", "tblEtiqueta", "Where Id = " & tipo, "S"))
            nudAlto.Value = CDec(iClsDevuelveDts.DevuelveValor("Alto", "tblEtiqueta", "Where Id = " & tipo, "S"))

            ' Pairs lblColN with the column at position N, not with the column named ColN, so the
            ' table's column order decides which value each label receives.
            For iCol = 1 To dtDatos.Columns.Count
                Dim lbl = CType(Me.pnlEtiqueta.Controls.Find("lblCol" & iCol, True).FirstOrDefault(), Label)

                If IsNothing(lbl) = False Then
                    lbl.Text = dtDatos(0)(iCol).ToString().Trim()
                End If
            Next

            ' col counts the columns in order, so lblCol{col} and the column's name agree only
            ' when column ColN sits at position N.
            Dim col = 0
            For Each dato As DataColumn In dtDatos.Columns
                Dim lbl = CType(Me.pnlEtiqueta.Controls.Find("lblCol" & col, True).FirstOrDefault(), Label)
                Dim lblAux As New Label

                If IsNothing(lbl) = False Then
                    lblAux.Text = lbl.Text
                    lblAux.AutoSize = True

                    ' This name match is case sensitive, unlike the lower-cased Select below, so
                    ' the font is only applied to a column named exactly "Col5".
                    Select Case dato.ColumnName
                        Case "Col5"
                            lblAux.Font = New Font("Franklin Gothic Book", 9)
                    End Select

                    Select Case dato.ColumnName.ToLower()
                        Case "col1"
                            ' A text equal to the label's own name is treated as "no stored field"
                            ' and leaves the cell alone. Otherwise whatever control is in the cell
                            ' is removed, and a new label is placed there only when the stored
                            ' text is non-empty.
                            If lblAux.Text <> "lblCol1" Then
                                Dim c1 As Control = tlpEncabezado.GetControlFromPosition(0, 0)
                                tlpEncabezado.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpEncabezado.Controls.Add(lblAux, 0, 0)
                            End If

                        Case "col2"
                            If lblAux.Text <> "lblCol2" Then
                                Dim c1 As Control = tlpEncabezado.GetControlFromPosition(0, 1)
                                tlpEncabezado.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpEncabezado.Controls.Add(lblAux, 0, 1)

                            End If

                        Case "col3"
                            If lblAux.Text <> "lblCol3" Then
                                Dim c1 As Control = tlpEncabezado.GetControlFromPosition(1, 0)
                                tlpEncabezado.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpEncabezado.Controls.Add(lblAux, 1, 0)
                            End If
                        Case "col4"
                            If lblAux.Text <> "lblCol4" Then
                                Dim c1 As Control = tlpEncabezado.GetControlFromPosition(1, 1)
                                tlpEncabezado.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpEncabezado.Controls.Add(lblAux, 1, 1)
                            End If
                        ' Col5 goes into tlpBase, which has no drop handler and no key in
                        ' agregaQuitaCampoEnEtiqueta, so its content comes only from the table.
                        Case "col5"
                            If lblAux.Text <> "lblCol5" Then
                                Dim c1 As Control = tlpBase.GetControlFromPosition(0, 2)
                                tlpBase.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpBase.Controls.Add(lblAux, 0, 2)
                            End If
                        Case "col6"
                            If lblAux.Text <> "lblCol6" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(0, 0)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 0, 0)
                            End If
                        Case "col7"
                            If lblAux.Text <> "lblCol7" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(0, 1)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 0, 1)
                            End If
                        Case "col8"
                            If lblAux.Text <> "lblCol8" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(1, 0)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 1, 0)
                            End If
                        Case "col9"
                            If lblAux.Text <> "lblCol9" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(1, 1)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 1, 1)
                            End If
                        Case "col10"
                            If lblAux.Text <> "lblCol10" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(2, 0)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 2, 0)
                            End If
                        Case "col11"
                            If lblAux.Text <> "lblCol11" Then
                                Dim c1 As Control = tlpPie.GetControlFromPosition(2, 1)
                                tlpPie.Controls.Remove(c1)
                                If lblAux.Text <> "" Then tlpPie.Controls.Add(lblAux, 2, 1)
                            End If
                    End Select
                End If
                ' Advances in step with the DataColumn loop so that the lookup name tracks the
                ' column position.
                col += 1
            Next
        End If
    End Sub

    Private Sub tlpEncabezado_Click(sender As Object, e As MouseEventArgs) Handles tlpEncabezado.Click
        ObtieneCoordenada(Me.tlpEncabezado, e)
    End Sub

    ''' <summary>
    ''' The dragged data is read as text; DragEnter only allows a copy when text is present. The new
    ''' label then goes through the same cell search as a footer drop.
    ''' </summary>
    Private Sub tlpEncabezado_DragDrop(sender As Object, e As DragEventArgs) Handles tlpEncabezado.DragDrop
        Dim lbl As New Label
        lbl.Text = e.Data.GetData(DataFormats.Text)
        lbl.AutoSize = True
        dragDropControl(tlpEncabezado, lbl, e)
    End Sub

    ''' <summary>
    ''' Accepting only text keeps DragDrop from getting a payload that GetData(DataFormats.Text)
    ''' cannot read.
    ''' </summary>
    Private Sub tlpEncabezado_DragEnter(sender As Object, e As DragEventArgs) Handles tlpEncabezado.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub tlpPie_Click(sender As Object, e As MouseEventArgs) Handles tlpPie.Click
        ObtieneCoordenada(Me.tlpPie, e)
    End Sub

    ''' <summary>
    ''' Uses the same flow as the header drop, but the cell keys start with "tlpPie" and map to
    ''' lblCol6 to lblCol11.
    ''' </summary>
    Private Sub tlpPie_DragDrop(sender As Object, e As DragEventArgs) Handles tlpPie.DragDrop
        Dim lbl As New Label
        lbl.Text = e.Data.GetData(DataFormats.Text)
        lbl.AutoSize = True
        dragDropControl(tlpPie, lbl, e)
    End Sub

    Private Sub tlpPie_DragEnter(sender As Object, e As DragEventArgs) Handles tlpPie.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lbDatos_MouseDown(sender As Object, e As MouseEventArgs) Handles lbDatos.MouseDown
        move_item = True
    End Sub

    ''' <summary>
    ''' Set while a mouse button is held on pnlEtiqueta; pnlEtiqueta_MouseMove resizes the panel
    ''' only during that time.
    ''' </summary>
    Private mouseClicked As Boolean = False
    Private Sub pnlEtiqueta_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlEtiqueta.MouseDown
        mouseClicked = True
    End Sub

    Private Sub pnlEtiqueta_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlEtiqueta.MouseUp
        mouseClicked = False
    End Sub

    ''' <summary>
    ''' After scaling the children, writes the size back to the up-down controls. Their ValueChanged
    ''' handlers then assign the same size again, so no further Resize follows and the two stay in
    ''' sync.
    ''' </summary>
    Private Sub pnlEtiqueta_Resize(sender As Object, e As EventArgs) Handles pnlEtiqueta.Resize
        resize_control(Me.pnlEtiqueta)
        nudAncho.Value = Me.pnlEtiqueta.Width
        nudAlto.Value = Me.pnlEtiqueta.Height

        Me.pnlEtiqueta.Refresh()
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the panel, so the cursor becomes the new bottom-right corner
    ''' while the top-left stays fixed. For example, dragging to (200, 80) gives a 200 by 80 panel.
    ''' </summary>
    Private Sub pnlEtiqueta_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlEtiqueta.MouseMove
        If mouseClicked = True Then
            Me.pnlEtiqueta.Height = e.Y
            Me.pnlEtiqueta.Width = e.X
            Me.pnlEtiqueta.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Whole-number conversion of the up-down value sets the panel width in pixels and triggers
    ''' pnlEtiqueta_Resize.
    ''' </summary>
    Private Sub nudAncho_ValueChanged(sender As Object, e As EventArgs) Handles nudAncho.ValueChanged
        Me.pnlEtiqueta.Width = Convert.ToInt32(nudAncho.Value)
    End Sub

    Private Sub nudAlto_ValueChanged(sender As Object, e As EventArgs) Handles nudAlto.ValueChanged
        Me.pnlEtiqueta.Height = Convert.ToInt32(nudAlto.Value)
    End Sub

    ''' <summary>
    ''' When the handle is destroyed outside a Dispose call, the form disposes and closes itself.
    ''' </summary>
    Private Sub FrmEti01_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then Dispose(False)
        If Not Disposing Then Close()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Delete reaches the form from any child control. MsgBox style 36 is
    ''' Yes/No with a question icon.
    ''' </summary>
    Private Sub FrmEti01_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Deletion needs a selected cell, shown by a non-empty lblSelect, and the cell's position
        ' in lblCoordenada as "column,row".
        If e.KeyCode = Keys.Delete And Me.lblSelect.Text <> "" Then
            If MsgBox("¿Deseas eliminar el registro seleccionado?", 36, "") = MsgBoxResult.Yes Then

                ' Splits the text at the comma. For example, "2,1" gives strX = 2 and strY = 1.
                Dim strX As Integer = Convert.ToInt32(Me.lblCoordenada.Text.Substring(0, Me.lblCoordenada.Text.IndexOf(",")))
                Dim strY As Integer = Convert.ToInt32(Me.lblCoordenada.Text.Substring(Me.lblCoordenada.Text.IndexOf(",") + 1))
                Dim lbl As New Label
                Dim lblEliminarKey = ""

                ' Any lblControl value other than the header panel's name is treated as the footer
                ' panel.
                If Me.tlpEncabezado.Name = Me.lblControl.Text Then
                    lbl = Me.tlpEncabezado.GetControlFromPosition(strX, strY)
                    Me.tlpEncabezado.Controls.Remove(lbl)
                    lblEliminarKey = Me.tlpEncabezado.Name & strX & strY
                    ' Blanks the hidden label for this cell so that the next save stores an empty
                    ' field for it.
                    agregaQuitaCampoEnEtiqueta(lblEliminarKey, "")
                Else
                    lbl = Me.tlpPie.GetControlFromPosition(strX, strY)
                    Me.tlpPie.Controls.Remove(lbl)
                    lblEliminarKey = Me.tlpPie.Name & strX & strY
                    agregaQuitaCampoEnEtiqueta(lblEliminarKey, "")
                End If

                ' Clearing the selection means a second Delete does nothing until another cell is
                ' picked.
                lblSelect.Text = ""
                lblCoordenada.Text = ""
                lblControl.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the eleven hidden label texts and the panel size to the row of the selected coupon
    ''' type, then reloads the layout from the database so the screen shows what was stored.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            If Me.lblTipo.Text <> "0" Then
                If MsgBox("¿Deseas guardar los cambios relizados?", 36, "") = MsgBoxResult.Yes Then
                    ' Doubling each single quote keeps label text with apostrophes inside the SQL
                    ' string literals.
                    iClsManttoTablas.operacion("Update tblEtiqueta set Col1 = '" & Me.lblCol1.Text.Replace("'", "''") & "', " &
                                    "Col2 = '" & Me.lblCol2.Text.Replace("'", "''") & "', " &
                                    "Col3 = '" & Me.lblCol3.Text.Replace("'", "''") & "', " &
                                    "Col4 = '" & Me.lblCol4.Text.Replace("'", "''") & "', " &
                                    "Col5 = '" & Me.lblCol5.Text.Replace("'", "''") & "', " &
                                    "Col6 = '" & Me.lblCol6.Text.Replace("'", "''") & "', " &
                                    "Col7 = '" & Me.lblCol7.Text.Replace("'", "''") & "', " &
                                    "Col8 = '" & Me.lblCol8.Text.Replace("'", "''") & "', " &
                                    "Col9 = '" & Me.lblCol9.Text.Replace("'", "''") & "', " &
                                    "Col10 = '" & Me.lblCol10.Text.Replace("'", "''") & "', " &
                                    "Col11 = '" & Me.lblCol11.Text.Replace("'", "''") & "' " &
                                    "Where Id = " & Me.lblTipo.Text)

                    ' This size is written only to the row of the selected coupon type.
                    iClsManttoTablas.operacion("Update tblEtiqueta set Ancho = " & nudAncho.Value & ", Alto = " & nudAlto.Value & " Where Id = " & Me.lblTipo.Text)
                    ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Guardado correctamente", 5)

                    ' Reloading rebuilds the cells from the saved row; lblTipo's text is converted
                    ' to the Integer parameter.
                    LlenaControles(Me.lblTipo.Text)
                End If
            Else
                ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Selecciona un tipo de cupón", 7)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmEti01_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 9)
    End Sub

    Dim bmp As Bitmap

    ''' <summary>
    ''' Draws the current panel into bmp before the print dialog opens, so the printout shows the
    ''' panel as it was at the moment of the click.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        bmp = New Bitmap(pnlEtiqueta.Width, pnlEtiqueta.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        pnlEtiqueta.DrawToBitmap(bmp, pnlEtiqueta.ClientRectangle)
        g.Dispose()
        Me.PrintDialog1.Document = Me.PrintDocument1 'asocia control PrintDocument
        Me.PrintDialog1.PrinterSettings = Me.PrintDocument1.PrinterSettings

        Me.PrintDialog1.AllowSomePages = True
        ' The document is printed only if the user confirms the dialog, and it uses the settings
        ' chosen there.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Me.PrintDocument1.PrinterSettings = Me.PrintDialog1.PrinterSettings 'asigna parametros de impresion
            Me.PrintDocument1.Print() 'imprime el documento
        End If
    End Sub

    ''' <summary>
    ''' Draws the captured bitmap at the page origin without scaling.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(bmp, 0, 0)
    End Sub

    'Mensajes
    Private Sub gbDiseño_MouseHover(sender As Object, e As EventArgs) Handles gbDiseño.MouseHover
        ' Each region passes its own code to Mensaje with empty text when the pointer rests on it.
        ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", -2)
    End Sub

    Private Sub gbEtiqueta_MouseHover(sender As Object, e As EventArgs) Handles gbEtiqueta.MouseHover
        ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", -3)
    End Sub

    Private Sub ToolStrip1_MouseHover(sender As Object, e As EventArgs) Handles ToolStrip1.MouseHover
        ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", -4)
    End Sub


    ''' <summary>
    ''' Selects coupon type 1 (the Id used in every tblEtiqueta query), shows its description, fills
    ''' lbDatos with the fields that can be dragged for this type, and loads the saved layout.
    ''' </summary>
    Private Sub tsmProductivo_Click(sender As Object, e As EventArgs) Handles tsmProductivo.Click
        Try
            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "")

            lblTipo.Text = 1
            lblDescripcion.Text = "Diseño de etiqueta para "
            lblNombreCupon.Text = iClsDevuelveDts.DevuelveValor("Descrip", "tblEtiqueta", "Where Id = " & lblTipo.Text, "S") & "."
            ' The list is cleared first so that fields from an earlier type do not stay available.
            lbDatos.Items.Clear()
            lbDatos.Items.Add("Orden de producción")
            lbDatos.Items.Add("Código de barras")
            lbDatos.Items.Add("Código del producto")
            lbDatos.Items.Add("Código actividad")
            lbDatos.Items.Add("Nombre actividad")
            lbDatos.Items.Add("Piezas")
            lbDatos.Items.Add("Bultos")
            lbDatos.Items.Add("Tipo de cupón")
            lbDatos.Items.Add("Fecha")

            LlenaControles(lblTipo.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same steps as the first menu item for Id 2, with its own set of draggable fields.
    ''' </summary>
    Private Sub tsmImproductivo_Click(sender As Object, e As EventArgs) Handles tsmImproductivo.Click
        Try
            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "")

            lblTipo.Text = 2
            lblDescripcion.Text = "Diseño de etiqueta para "
            lblNombreCupon.Text = iClsDevuelveDts.DevuelveValor("Descrip", "tblEtiqueta", "Where Id = " & lblTipo.Text, "S") & "."
            lbDatos.Items.Clear()
            lbDatos.Items.Add("Orden de producción")
            lbDatos.Items.Add("Código de barras")
            lbDatos.Items.Add("Código del producto")
            lbDatos.Items.Add("Código min imp")
            lbDatos.Items.Add("Nombre min imp")
            lbDatos.Items.Add("Duración")
            lbDatos.Items.Add("Depto responsable")
            lbDatos.Items.Add("Proceso")
            lbDatos.Items.Add("Tipo de cupón")
            lbDatos.Items.Add("Fecha")

            LlenaControles(lblTipo.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same steps for Id 3; its field list matches type 1 plus "Proceso".
    ''' </summary>
    Private Sub tsmExtraordinario_Click(sender As Object, e As EventArgs) Handles tsmExtraordinario.Click
        Try
            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "")

            lblTipo.Text = 3
            lblDescripcion.Text = "Diseño de etiqueta para "
            lblNombreCupon.Text = iClsDevuelveDts.DevuelveValor("Descrip", "tblEtiqueta", "Where Id = " & lblTipo.Text, "S") & "."
            lbDatos.Items.Clear()
            lbDatos.Items.Add("Orden de producción")
            lbDatos.Items.Add("Código de barras")
            lbDatos.Items.Add("Código del producto")
            lbDatos.Items.Add("Código actividad")
            lbDatos.Items.Add("Nombre actividad")
            lbDatos.Items.Add("Piezas")
            lbDatos.Items.Add("Bultos")
            lbDatos.Items.Add("Proceso")
            lbDatos.Items.Add("Tipo de cupón")
            lbDatos.Items.Add("Fecha")

            LlenaControles(lblTipo.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
