' Partial form class whose members here load serial numbers into dgvSeries, let the user mark them
' and turn the marked rows into entries of OdbConnection.lstCapas.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form


    Private Sub llenarSeries(ByRef sCodProd As String, ByRef sCodAlm As String)
        Dim iDtsSerie As New DataTable
        Dim sProducto As String
        Dim sAlmacen As String

        If sMovimiento = "Salida" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Codes are text, so single quotes are doubled before quoting; the ids returned
                ' here are trimmed and then concatenated unquoted into the next query.
                sProducto = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "where ccodigop01='" & Replace(sCodProd, "'", "''") & "'", "S").Trim()
                sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "where ccodigoa01='" & Replace(sCodAlm, "'", "''") & "'", "S").Trim()

                ' The constant 0 fills the fourth column so rows line up with the other branch,
                ' where that position holds the document folio.
                iDtsSerie = iclsDevuelveDts.DevuelveDTS("cnumeros01,cidserie,CCOSTO,0", "mgw10032", "where cidprodu01=" & sProducto & "and cidalmacen=" & sAlmacen & " and CESTADO=1").Tables(0)
            Else
                sProducto = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & Replace(sCodProd, "'", "''") & "'", "S").Trim()
                sAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "where CCODIGOALMACEN='" & Replace(sCodAlm, "'", "''") & "'", "S").Trim()

                ' Series must have state 1 and a serial movement dated on or before the picked
                ' date, compared as yyyyMMdd text, e.g. 20240105 <= 20240131.
                iDtsSerie = iclsDevuelveDts.DevuelveDTS("sr.CNUMEROSERIE,sr.CIDSERIE,sr.CCOSTO,0", "admNumerosSerie sr inner join admMovimientosSerie ms on sr.CIDSERIE = ms.CIDSERIE ", "where sr.CIDPRODUCTO=" & sProducto & "and sr.CIDALMACEN=" & sAlmacen & " and sr.CESTADO=1 and  ms.CFECHA <='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "'").Tables(0)
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sProducto = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "where ccodigop01='" & Replace(sCodProd, "'", "''") & "'", "S").Trim()
                sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "where ccodigoa01='" & Replace(sCodAlm, "'", "''") & "'", "S").Trim()
                ' Series with state 3 on movements of document type 33 whose extra text equals the
                ' production order, excluding any already recorded in tblcapamov as type 32, layer
                ' type 1, for that same order.
                iDtsSerie = iclsDevuelveDts.DevuelveDTS("ns.CNUMEROS01 as CNUMEROSERIE, ns.CIDSERIE as CIDSERIE, ns.CCOSTO as CCOSTO, d.CFOLIO as CFOLIO", "MGW10010 m inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 inner join MGW10036 ms on m.CIDMOVIM01 = ms.CIDMOVIM01 inner join MGW10032 ns on ms.CIDSERIE = ns.CIDSERIE", "where m.CIDDOCUM02 = 33 and m.CTEXTOEX01 = '" & Replace(CmbOrdPro.Text.Trim(), "'", "''") & "' and m.CIDPRODU01 = " & sProducto & " and ns.CIDALMACEN = " & sAlmacen & " and ns.CESTADO = 3 and ns.CIDSERIE NOT IN (select cidcapa from tblcapamov where ctipodoc = 32 and ctipocapa = 1 and ordprod = '" & Replace(CmbOrdPro.Text.Trim(), "'", "''") & "') order by m.CIDMOVIM01, ns.CIDSERIE asc").Tables(0)
            Else
                sProducto = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & Replace(sCodProd, "'", "''") & "'", "S").Trim()
                sAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "where CCODIGOALMACEN='" & Replace(sCodAlm, "'", "''") & "'", "S").Trim()
                iDtsSerie = iclsDevuelveDts.DevuelveDTS("ns.CNUMEROSERIE as CNUMEROSERIE, ns.CIDSERIE as CIDSERIE, ns.CCOSTO as CCOSTO, d.CFOLIO as CFOLIO", "admMovimientos m inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO inner join admMovimientosSerie ms on m.CIDMOVIMIENTO = ms.CIDMOVIMIENTO inner join admNumerosSerie ns on ms.CIDSERIE = ns.CIDSERIE", "where m.CIDDOCUMENTODE = 33 and m.CTEXTOEXTRA1 = '" & Replace(CmbOrdPro.Text.Trim(), "'", "''") & "' and m.CIDPRODUCTO = " & sProducto & " and ns.CIDALMACEN = " & sAlmacen & " and ns.CESTADO = 3 and ns.CIDSERIE NOT IN (select cidcapa from tblcapamov where ctipodoc = 32 and ctipocapa = 1 and ordprod = '" & Replace(CmbOrdPro.Text.Trim(), "'", "''") & "') order by m.CIDMOVIMIENTO, ns.CIDSERIE asc").Tables(0)
            End If
        End If

        ' The grid and the counter are reset before the empty check, so an empty result also
        ' leaves an empty grid showing 0.
        dgvSeries.Rows.Clear()
        txtCantidadSerie.Text = "0"
        ' With no rows the series panel is hidden and the detail groups and menu are re-enabled,
        ' undoing the lock that llenarListaSerie applies.
        If iDtsSerie.Rows.Count = 0 Then
            MsgBox("No existen series con la combinación de orden de producción, producto y almacén... Favor de checar la información que sea correcta", MsgBoxStyle.OkOnly)
            pnlSeries.Visible = False
            pnlSeries.Visible = False
            grbDetalle.Enabled = True
            grbMovMp.Enabled = True
            tstMenu.Enabled = True
            Exit Sub
        Else
            For Each renglon In iDtsSerie.Rows

                ' A serial already taken by a layer with a nonzero iPartida is left out of the
                ' grid.
                If Not Me.existeSerie(renglon(0)) Then
                    ' Cells by position: cost, the string "0", trimmed series id, the nada image,
                    ' serial number, and the fourth query column (0 or folio).
                    Me.dgvSeries.Rows.Add(New Object() {renglon(2), "0", renglon(1).ToString().Trim(), My.Resources.nada, renglon(0), renglon(3)})

                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Linear scan of lstCapas that stops at the first layer whose sPedimento equals the serial and
    ''' whose iPartida is not 0; an empty list gives False.
    ''' </summary>
    Function existeSerie(ByVal sSere1 As String) As Boolean
        Dim i As Integer
        Dim bResultado As Boolean = False
        For i = 0 To OdbConnection.lstCapas.Count() - 1

            If sSere1 = OdbConnection.lstCapas(i).sPedimento And OdbConnection.lstCapas(i).iPartida <> 0 Then
                bResultado = True
                Exit For
            End If
        Next
        Return bResultado
    End Function

    Private Sub dgvSeries_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSeries.CellEnter

    End Sub

    ''' <summary>
    ''' Confirms the marked series for the current component row and writes the counted quantity
    ''' either into the raw material panel or into the grid.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim lastCoincidence As Integer


        If (dgvSeries.RowCount = 0) Then
            MsgBox("No hay elementos para agregar", MsgBoxStyle.OkOnly)
        Else
            ' cIdIndice may carry a suffix after a dash; only the leading number is used, e.g.
            ' "125-2" gives 125, while "125" is converted whole.
            If DgvComponente("cIdIndice", DgvComponente.CurrentRow.Index).Value.ToString().Contains("-") Then
                lastCoincidence = CInt(DgvComponente("cIdIndice", DgvComponente.CurrentRow.Index).Value.ToString().Substring(0, DgvComponente("cIdIndice", DgvComponente.CurrentRow.Index).Value.ToString().IndexOf("-")))
            Else
                lastCoincidence = CInt(DgvComponente("cIdIndice", DgvComponente.CurrentRow.Index).Value)
            End If

            ' The looked-up text is converted implicitly to Boolean, so it must read as True,
            ' False or a number; when true, the requested quantity is not checked.
            If iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & lastCoincidence, "S").Trim() Then
                ' With the add panel open the quantity goes to txtMpCant with three decimals;
                ' otherwise to dCantidad with OdbConnection.iDecimalesUnidades decimals.
                If PnlAgregaMp.Visible = True Then
                    llenarListaSerie(Me.txtCodMp.Text, Me.cmbAlmMp.Text)
                    Me.txtMpCant.Text = FormatNumber(txtCantidadSerie.Text, 3)


                Else
                    Me.llenarListaSerie(DgvComponente("cbProducto", DgvComponente.CurrentRow.Index).Value, DgvComponente("rCodAlm", DgvComponente.CurrentRow.Index).Value)
                    Me.DgvComponente("dCantidad", DgvComponente.CurrentRow.Index).Value = FormatNumber(txtCantidadSerie.Text, OdbConnection.iDecimalesUnidades)
                    Me.DgvComponente.Focus()
                End If
            Else

                ' Example: 5 series marked against a dCantSol of 4 fails this test; the grid then
                ' gets only a message, while the open add panel still accepts the series.
                If CDbl(txtCantidadSerie.Text) <= CDbl(DgvComponente("dCantSol", DgvComponente.CurrentRow.Index).Value) Then
                    If PnlAgregaMp.Visible = True Then
                        llenarListaSerie(Me.txtCodMp.Text, Me.cmbAlmMp.Text)
                        Me.txtMpCant.Text = FormatNumber(txtCantidadSerie.Text, 3)
                    Else
                        Me.llenarListaSerie(DgvComponente("cbProducto", iRenEnter).Value, DgvComponente("rCodAlm", DgvComponente.CurrentRow.Index).Value)
                        ' The current cell is set to dCantidad of row iRenEnter before the write
                        ' and to RERelacion after it, so the grid ends on that row.
                        Me.DgvComponente.CurrentCell = DgvComponente.Rows(iRenEnter).Cells("dCantidad")
                        Me.DgvComponente("dCantidad", iRenEnter).Value = FormatNumber(txtCantidadSerie.Text, OdbConnection.iDecimalesUnidades)
                        Me.DgvComponente.Focus()
                        Me.DgvComponente.CurrentCell = DgvComponente.Rows(iRenEnter).Cells("RERelacion")
                    End If
                Else
                    ' Over the requested amount, only the add panel path records the series.
                    If PnlAgregaMp.Visible = False Then
                        MsgBox("El total de las series seleccionadas... es mayor a lo requerido")
                    Else
                        llenarListaSerie(Me.txtCodMp.Text, Me.cmbAlmMp.Text)
                        Me.txtMpCant.Text = FormatNumber(txtCantidadSerie.Text, 3)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Calls buscaCapa for row iRenEnter first, then appends one layer of one unit for every grid
    ''' row whose iAsignada is "1", and finally locks the form behind the series panel.
    ''' </summary>
    Private Sub llenarListaSerie(ByVal sCodigoP As String, ByVal sCodigoA As String)

        buscaCapa(DgvComponente("cIdIndice", iRenEnter).Value, Me.txtOrdProd.Text, "SE")
        For I = 0 To Me.dgvSeries.RowCount() - 1
            If Me.dgvSeries("iAsignada", I).Value = "1" Then

                If sMovimiento = "Salida" Then
                    ' Outgoing layers keep the serial as shown and take their cost from iCosto.
                    OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {
                       .sPedimento = Me.dgvSeries("cPedimento", I).Value,
                       .sCodigoP = sCodigoP,
                        .sCodigoA = sCodigoA,
                        .sOrdProd = CmbOrdPro.Text.Trim(),
                        .iIdCapas = Me.dgvSeries("iIdCapas", I).Value,
                        .sCostoCapa = Me.dgvSeries("iCosto", I).Value,
                        .dUnidades = 1
                    })
                Else
                    ' Other movements store the trimmed serial plus "-D", cost from COSTO_COMP and
                    ' the folio; existeSerie compares raw serials, so these keys never match it.
                    OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {
                      .sPedimento = Me.dgvSeries("cPedimento", I).Value.ToString().Trim() & "-D",
                      .sCodigoP = sCodigoP,
                       .sCodigoA = sCodigoA,
                       .sOrdProd = CmbOrdPro.Text.Trim(),
                       .iIdCapas = Me.dgvSeries("iIdCapas", I).Value,
                       .sCostoCapa = Me.dgvSeries("COSTO_COMP", I).Value,
                       .dUnidades = 1,
                       .sFolioDoc = Me.dgvSeries("CFOLIO", I).Value
                   })
                End If
            End If
        Next
        pnlSeries.Visible = True
        grbDetalle.Enabled = False
        grbMovMp.Enabled = False
        tstMenu.Enabled = False
    End Sub


    ''' <summary>
    ''' Marks the first N rows, where N is the smallest of dNetos, dCantSol and the row count; e.g.
    ''' 7, 5 and 10 rows mark 5 rows and show 5.
    ''' </summary>
    Private Sub btnSelecTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelecTodo.Click
        Try
            Dim iCantidadSeleccionar As Integer = 0
            Dim iCantidad As Integer

            ' Assigning the cells to Integer converts them implicitly, so fractional amounts are
            ' rounded and a non-numeric cell raises an error shown by the handler.
            iCantidadSeleccionar = DgvComponente("dNetos", iRenEnter).Value
            iCantidad = DgvComponente("dCantSol", iRenEnter).Value
            If iCantidadSeleccionar > iCantidad Then
                iCantidadSeleccionar = iCantidad
            End If
            ' Capping at the row count keeps the loop indexes inside the grid.
            If iCantidadSeleccionar > Me.dgvSeries.RowCount Then
                iCantidadSeleccionar = Me.dgvSeries.RowCount
            End If

            ' Rows past N are not unmarked, so earlier marks beyond the new count stay in place.
            For I As Integer = 0 To iCantidadSeleccionar - 1
                Me.dgvSeries("cAsigno", I).Value = My.Resources.si
                Me.dgvSeries("iAsignada", I).Value = "1"
            Next
            ' The count shown is the number of rows marked (none when N is negative).
            txtCantidadSerie.Text = Math.Max(iCantidadSeleccionar, 0)
        Catch ex As System.Exception
            ' Any failure is only reported, and rows already marked keep their marks.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
