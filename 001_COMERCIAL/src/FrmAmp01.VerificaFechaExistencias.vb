' Handles FrmAmp01's component and entry grids when the movement date changes, and also places a
' floating grid button and opens a search dialog. Closing dtpfechaMov runs
' verificaFechaExistencias. For an outgoing movement it first recalculates each component's stock
' as of the chosen date, then empties the component grid and checks every DgvEntradas row against
' stock up to that date, by layer when the product is layer-controlled. Rows asking for more than
' that stock are listed in one message and the entries grid is cleared. ponerBoton and catalogoF3
' share btnGrid: the first shows it beside the current DgvComponente cell, the second hides it
' after the modal dialog returns.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places btnGrid at the right edge of the current DgvComponente cell: X is the cell's right
    ''' edge minus the button width, and then fixed offsets are added. Example: a cell at X 100 with
    ''' width 80 and the 18-wide button gives 162, so the button lands at X 769. A current cell is
    ''' required; with none, CurrentCell is Nothing and the call throws.
    ''' </summary>
    Private Sub ponerBoton()
        CerrarListaTodo()
        Dim iPosicionX As Integer
        Dim rect As New Rectangle

        rect = DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
        DgvComponente.GetCellDisplayRectangle(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex, True)
        btnGrid.Size = New Point(18, 20)
        iPosicionX = rect.X + rect.Width - btnGrid.Width
        btnGrid.Location = New Point(iPosicionX + 607, rect.Y + 16)
        btnGrid.Visible = True
    End Sub
    ''' <summary>
    ''' Opens form f modally near DgvComponente and returns FrmGen002_Busquedas.GCodigo after it
    ''' closes. r is a new empty rectangle, so pp starts at (0,0), and PointToScreen turns it into
    ''' the grid's top-left corner on screen. For the search form, the five arguments are copied
    ''' into the shared G fields before it is shown. Any other form instead gets GCampo1 from the
    ''' first cell of the current row. The code is read from the FrmGen002_Busquedas default
    ''' instance whichever form was shown.
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        CerrarListaTodo()

        Dim pp As Point
        Dim r As New Rectangle

        pp.X = r.X
        pp.Y = r.Y
        pp = DgvComponente.PointToScreen(pp)

        catalogoF3 = ""
        ' Manual start position is needed, otherwise Windows picks the location and the Left and
        ' Top values set below have no effect.
        f.StartPosition = FormStartPosition.Manual
        If f.Name = "FrmGen002_Busquedas" Then
            GCampo1 = cmp1
            GCampo2 = cmp2
            GCampo3 = cmp3
            Gtabla = tbl
            GCondicion = cond

            f.Left = pp.X

            If pp.Y > 480 Then
                f.Top = pp.Y + 384 - 33
            Else
                f.Top = pp.Y + 195
            End If
        Else
            f.Left = pp.X + 59
            If pp.Y < 383 Then
                f.Top = pp.Y + 59 - 49
            Else
                f.Top = pp.Y + 29
            End If
            GCampo1 = DgvComponente.Item(0, DgvComponente.CurrentRow.Index).Value.ToString.Trim
        End If
        ' ShowDialog blocks until f closes, so GCodigo is read only after the dialog is dismissed.
        f.ShowDialog()

        catalogoF3 = FrmGen002_Busquedas.GCodigo
        btnGrid.Visible = False
    End Function

#Region "Sub"

    ''' <summary>
    ''' Each time the date picker closes, the stock check runs again for the newly picked date.
    ''' </summary>
    Private Sub dtpfechaMov_CloseUp(sender As Object, e As EventArgs) Handles dtpfechaMov.CloseUp
        verificaFechaExistencias()
    End Sub

    ''' <summary>
    ''' Copies the picked date into TxtFecha and then works in two passes. Stock is a signed sum
    ''' over inventory-affecting movements dated on or before the picked date in the row's
    ''' warehouse: an affect value of 1 adds units, 2 subtracts them, and any other value counts 0.
    ''' For example, entries of 50 and 30 with an exit of 20 give 60. Any exception is shown in a
    ''' message box and ends the check.
    ''' </summary>
    Private Sub verificaFechaExistencias()
        QuitaFoco()
        Try
            TxtFecha.Text = FormatDateTime(dtpfechaMov.Value, DateFormat.ShortDate)
            If Me.sMovimiento = "Salida" Then
                ' Runs only for outgoing movements. It refreshes each component row's stock in
                ' column 5 and resets column 8 to zero.
                For i = 0 To DgvComponente.Rows.Count - 1
                    ' idecu is the row's conversion factor. A zero factor leaves the converted
                    ' column unchanged, which avoids dividing by zero.
                    Dim idecu As Double = iclsDevuelveDts.DevuelveValorParametros("SELECT factconv FROM unidad_conversion WHERE Codigop=@p0", "I", Convert.ToString(DgvComponente.Item(0, i).Value))
                    Dim iIdProducto As String = iclsDevuelveDts.DevuelveValorParametros(IIf(sTipoSistema = "AdminPAQ", "SELECT cidprodu01 FROM mgw10005 where ccodigop01=@p0", "SELECT cidproducto FROM admproductos where ccodigoproducto=@p0"), "I", Convert.ToString(DgvComponente.Item(1, i).Value))
                    Dim idalma As String = iclsDevuelveDts.DevuelveValorParametros(IIf(sTipoSistema = "AdminPAQ", "SELECT cidalmacen FROM mgw10003 WHERE ccodigoa01=@p0", "SELECT cidalmacen FROM admAlmacenes where CCODIGOALMACEN=@p0"), "I", Convert.ToString(DgvComponente.Item(2, i).Value))

                    If sTipoSistema = "AdminPAQ" Then
                        ' AdminPAQ queries wrap the date as {^yyyy/MM/dd}, while the other system
                        ' compares cfecha with a 'yyyyMMdd' string. Both branches format the sum
                        ' to iDecimalesUnidades decimals.
                        DgvComponente.Item(5, i).Value = FormatNumber(iclsDevuelveDts.DevuelveValor("sum(IIF(cAfectae01=1,cUnidades,IIF(cAfectae01=2,0-cUnidades,0)))", "mgw10010",
                                                                                                 "where cIdProdu01=" & iIdProducto & " And (CAFECTAD02 = 1) and cfecha<={^" & dtpfechaMov.Value.ToString("yyyy/MM/dd") & "} and cidalmacen=" & idalma, "I"), iDecimalesUnidades)
                        ' When the row's unit differs from the product's base unit abbreviation,
                        ' the quantity is divided by the factor; for example, 24 with factor 12
                        ' becomes 2. AdminPAQ reads column 13 into column 12, and the other system
                        ' reads column 6 into column 7.
                        If DgvComponente.Item(0, i).Value <> iclsDevuelveDts.DevuelveValorParametros("SELECT cabrevia01 FROM MGW10005 M05 inner join MGW10026 M26 on M05.CIDUNIDA01=M26.CIDUNIDAD where CCODIGOP01=@p0", "S", Convert.ToString(DgvComponente.Item(1, i).Value)) Then
                            If idecu <> 0 Then
                                DgvComponente.Item(12, i).Value = FormatNumber(CDbl(DgvComponente.Item(13, i).Value) / idecu, iDecimal)
                            End If
                        End If
                    Else
                        DgvComponente.Item(5, i).Value = FormatNumber(iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos",
                                 "where cIdProducto=" & iIdProducto & " And (cAfectadoInventario = 1) and cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and cidalmacen=" & idalma, "I"), iDecimalesUnidades)
                        If DgvComponente.Item(4, i).Value <> iclsDevuelveDts.DevuelveValorParametros("SELECT CABREVIATURA FROM admProductos M05 inner join admUnidadesMedidaPeso M26 on M05.CIDUNIDADBASE=M26.CIDUNIDAD where CCODIGOPRODUCTO=@p0", "S", Convert.ToString(DgvComponente.Item(0, i).Value)) Then

                            If idecu <> 0 Then
                                DgvComponente.Item(7, i).Value = FormatNumber(CDbl(DgvComponente.Item(6, i).Value) / idecu, iDecimal)
                            End If

                        End If
                    End If
                    DgvComponente.Item(8, i).Value = FormatNumber(0, iDecimalesUnidades)
                Next

            End If

            ' Whatever the movement type, the component grid and the capture boxes are emptied
            ' before the entries are checked.
            DgvComponente.Rows.Clear()
            TxtCodigo.Text = ""
            txtCant.Text = ""
            txtDescComp.Text = ""
            txtSeriePla.Text = ""

            Dim mensaje As String
            mensaje = ""
            For ren = 0 To DgvEntradas.Rows.Count - 1
                Dim iIdProductoT As String = iclsDevuelveDts.DevuelveValorParametros(IIf(sTipoSistema = "AdminPAQ", "SELECT cidprodu01 FROM mgw10005 where ccodigop01=@p0", "SELECT cidproducto FROM admproductos where ccodigoproducto=@p0"), "I", Convert.ToString(DgvEntradas.Item(0, ren).Value))
                Dim idalmaT As String = iclsDevuelveDts.DevuelveValorParametros(IIf(sTipoSistema = "AdminPAQ", "SELECT cidalmacen FROM mgw10003 WHERE ccodigoa01=@p0", "SELECT cidalmacen FROM admAlmacenes where CCODIGOALMACEN=@p0"), "I", Convert.ToString(DgvEntradas.Item(7, ren).Value))

                If sTipoSistema = "AdminPAQ" Then
                    sTipoCapa = iclsDevuelveDts.DevuelveValorParametros("SELECT ccontrol01 FROM mgw10005 where ccodigop01=@p0", "I", Convert.ToString(DgvEntradas.Item(0, ren).Value))
                Else
                    sTipoCapa = iclsDevuelveDts.DevuelveValorParametros("SELECT CCONTROLEXISTENCIA FROM admProductos where CCODIGOPRODUCTO=@p0", "I", Convert.ToString(DgvEntradas.Item(0, ren).Value))
                End If
                Dim idcapa As Integer = 0
                Dim uexist As Double

                ' Products whose control type is 17 or 9 are checked per layer; all others are
                ' checked against total warehouse stock.
                If sTipoCapa = "17" Or sTipoCapa = "9" Then

                    ' The layer belongs to the entry whose iPartida equals (row index + 1) ×
                    ' 10000, so row 0 matches 10000 and row 2 matches 30000. The loop does not
                    ' stop at a match, so the last matching layer wins; with no match, idcapa
                    ' stays 0.
                    For j = 0 To lstCapas.Count - 1
                        If lstCapas(j).iPartida = (ren + 1) * 10000 Then
                            idcapa = lstCapas(j).iIdCapas
                        End If

                    Next

                    If sTipoSistema = "AdminPAQ" Then
                        uexist = iclsDevuelveDts.DevuelveValor("sum(IIF(cAfectaE01=1, M28.cUnidades,IIF(cAfectaE01=2, 0-M28.cUnidades,0)))", "mgw10028 M28 inner join mgw10010 M10 on M28.CIDMOVIM01=M10.CIDMOVIM01 inner join mgw10025 M25 on M28.CIDCAPA=M25.CIDCAPA",
                             "where M25.cIdProdu01=" & iIdProductoT & "  And (cAfectad01 = 1) and M28.cfecha<={^" & dtpfechaMov.Value.ToString("yyyy/MM/dd") & "} and M10.cidalmacen=" & idalmaT & " and M28.CIDCAPA=" & idcapa, "I")
                    Else
                        uexist = iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then M28.cUnidades when cAfectaExistencia=2 then 0-M28.cUnidades else 0 end )", "admMovimientosCapas M28 inner join admMovimientos M10 on M28.CIDMOVIMIENTO=M10.CIDMOVIMIENTO inner join admCapasProducto M25 on M28.CIDCAPA=M25.CIDCAPA",
                          "where M25.cIdProducto=" & iIdProductoT & "  And (cAfectadoInventario = 1) and M28.cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and M10.cidalmacen=" & idalmaT & " and M28.CIDCAPA=" & idcapa, "I")
                    End If

                Else

                    If sTipoSistema = "AdminPAQ" Then
                        uexist = iclsDevuelveDts.DevuelveValor("sum(IIF(cAfectae01=1,cUnidades,IIF(cAfectae01=2,0-cUnidades,0)))", "mgw10010",
                          "where cIdProdu01=" & iIdProductoT & " And (CAFECTAD02 = 1) and cfecha<={^" & dtpfechaMov.Value.ToString("yyyy/MM/dd") & "} and cidalmacen=" & idalmaT, "I")
                    Else
                        uexist = iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos",
                        "where cIdProducto=" & iIdProductoT & " And (cAfectadoInventario = 1) and cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and cidalmacen=" & idalmaT, "I")
                    End If

                End If

                ' Stock is divided by the product's factor when unidad_conversion joined to
                ' planea_produccion has a nonzero one. For example, 120 units with factor 12 give
                ' 10, which is then compared with the quantity in column 2.
                Dim ivalidaCoeficiente As Double = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion inner join planea_produccion on unidad_conversion.cidprodu01=planea_produccion.idprodu01", "where unidad_conversion.cidprodu01=" & iIdProductoT, "I")
                If ivalidaCoeficiente <> 0 Then
                    uexist = uexist / ivalidaCoeficiente
                End If

                ' Each short row adds the text of its columns 3 and 5 plus a carriage return, so
                ' every shortage appears in a single message.
                If uexist < CDbl(DgvEntradas.Item(2, ren).Value) Then
                    mensaje = mensaje & Trim(DgvEntradas.Item(3, ren).Value) & " " & Trim(DgvEntradas.Item(5, ren).Value) & ControlChars.Cr
                End If

            Next

            ' Any shortage clears the whole entries grid, not only the short rows.
            If mensaje <> "" Then
                MessageBox.Show(mensaje)
                DgvEntradas.Rows.Clear()
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' With banAgregaMp = 1, a click in column 1 shows the second grid button and a click in any
    ''' other column hides btnMulti. Otherwise, column 4 toggles the row's flag in column 5 between
    ''' "0" and "1", swaps the column 0 image and moves txtCantMulti up or down by one. RowIndex
    ''' &gt;= 0 skips header clicks, and any flag value other than "0" counts as selected.
    ''' </summary>
    Private Sub dgvCapaMulti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellClick

        If banAgregaMp = 1 Then

            If e.ColumnIndex = 1 Then
                ponerBoton2()
            Else
                btnMulti.Visible = False
            End If
        Else
            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then

                If dgvCapaMulti.Item(5, e.RowIndex).Value = "0" Then
                    dgvCapaMulti.Item(0, e.RowIndex).Value = My.Resources.Resources.si
                    dgvCapaMulti.Item(5, e.RowIndex).Value = "1"
                    txtCantMulti.Text = CInt(txtCantMulti.Text) + 1
                Else
                    dgvCapaMulti.Item(0, e.RowIndex).Value = My.Resources.Resources.nada
                    dgvCapaMulti.Item(5, e.RowIndex).Value = "0"
                    txtCantMulti.Text = CInt(txtCantMulti.Text) - 1
                End If
            Else
                btnMulti.Visible = False

            End If
        End If


    End Sub
#End Region
End Class
