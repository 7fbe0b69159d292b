' Validates serial numbers typed into the series grid and records the new ones as layer entries in
' the shared OdbConnection.lstCapas list, which other members of this form read and write.
' llenaSerie rejects serials already in the database table or already in the list, then buscaCapa
' removes the list entries for the current product and production order. After that, llenaSerie
' adds one single-unit entry per new serial and writes the row count back as the quantity. Helpers
' search that list, build SQL literals, and handle the panel and warehouse buttons.
Imports LORLEREL.Distribuidores.Windows.Forms
Imports Librerias.ObjSeries


Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops at the first serial already in the database or in the list, showing a message and
    ''' moving the grid cursor there, so no layers are changed.
    ''' </summary>
    Private Sub llenaSerie()
        Dim i, iCuenta As Integer
        Dim bExistsSerie As Boolean
        Dim cSerH As String
        Dim cSerie As String
        Dim I2 As Integer
        iCuenta = 0
        cSerH = Nothing
        For i = 0 To dgvSeries.Rows.Count - 1
            ' The table and column names depend on sTipoSistema, and the lookup is read as "not
            ' found" only when DevuelveValor returns the text "NULL".
            bExistsSerie = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cnumeros01", "CNUMEROSERIE"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10032", "admNumerosSerie"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "WHERE cnumeros01='", "where cnumeroserie='") & sLiteralSql(dgvSeries.Item(1, i).Value) & "'", "S") <> "NULL"
            If bExistsSerie Then

                MsgBox("El número de serie: " & dgvSeries.Item(1, i).Value & "ya ha sido dado de alta, intente con otro")
                dgvSeries.CurrentCell = dgvSeries.Rows(i).Cells(1)
                Exit Sub
            End If
        Next

        ' Only rows whose "serie" cell is non-empty are compared with the sPedimento of each
        ' existing layer.
        For i = 0 To dgvSeries.Rows.Count - 1
            If dgvSeries.Item("serie", i).Value <> "" Then


                For I2 = 0 To OdbConnection.lstCapas.Count - 1
                    If OdbConnection.lstCapas.Item(I2).sPedimento = dgvSeries.Item(2, i).Value Then
                        MsgBox("El número de serie: " & dgvSeries.Item(2, i).Value & " ya existe en la colección, intente con otro")
                        dgvSeries.CurrentCell = dgvSeries.Rows(i).Cells(3)
                        Exit Sub
                    End If

                Next
            End If
        Next


        ' Clearing the entries for this product and order first means that running the method
        ' again rebuilds them instead of adding them twice.
        buscaCapa(Me.TxtProd.Text, txtOrdProd.Text)

        For i = 0 To dgvSeries.RowCount - 1

            If dgvSeries.Item(0, i).Value <> "" Then

                ' A serial already listed for this warehouse and product is skipped but still
                ' counted in iCuenta.
                If bBuscaSerie(dgvSeries.Item(1, i).Value) = 0 Then


                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                        ' Unlike the first check, this query is limited to the current product
                        ' code and warehouse code.
                        cSerie = iclsDevuelveDts.DevuelveValor("cnumeros01", "mgw10032 INNER JOIN mgw10005 ON mgw10032.cidprodu01=mgw10005.cidprodu01 INNER JOIN mgw10003 ON mgw10032.cidalmacen=mgw10003.cidalmacen", "WHERE cnumeros01='" & sLiteralSql(dgvSeries.Item(1, i).Value) & "' AND ccodigop01='" & sLiteralSql(Me.TxtProd.Text) & "' AND ccodigoa01='" & sLiteralSql(Me.TxtAlm.Text) & "'", "S").Trim
                    Else
                        cSerie = iclsDevuelveDts.DevuelveValor("CNUMEROSERIE", "admNumerosSerie inner join admProductos on admNumerosSerie.cidProducto=admProductos.cidproducto inner join admAlmacenes on admNumerosSerie.cidalmacen=admAlmacenes.cidalmacen", "where cnumeroserie='" & sLiteralSql(dgvSeries.Item(1, i).Value) & "' AND ccodigoproducto='" & sLiteralSql(Me.TxtProd.Text) & "' AND ccodigoalmacen='" & sLiteralSql(Me.TxtAlm.Text) & "'", "S").Trim
                    End If
                    If OdbConnection.tipoMovimiento = "Entrada" Then
                        ' For an "Entrada" movement, only a serial missing from the database
                        ' becomes a layer; a serial that is found is added to the cSerH report
                        ' instead.
                        If cSerie = "NULL" Then
                            Dim sProd As String
                            ' When the sub-product panel is shown, the layer belongs to the
                            ' sub-product in the selected grid row, not to TxtProd.
                            If pnlSubProd.Visible = True Then
                                sProd = Me.dgvSubProd.Item(0, dgvSubProd.CurrentRow.Index).Value
                            Else
                                sProd = Me.TxtProd.Text
                            End If

                            OdbConnection.lstCapas.Add(New OdbConnection.clsCapas() With {.sPedimento = dgvSeries.Item(2, i).Value, .sCodigoP = sProd, .sCodigoA = Me.TxtAlm.Text, .sOrdProd = CmbOrdPro.Text.Trim, .dUnidades = 1})

                        Else
                            ' cSerH starts as Nothing, and VB treats Nothing as equal to "", so
                            ' the test further down sees no duplicates until a serial is appended
                            ' here.
                            cSerH = cSerH & dgvSeries.Item("serie", i).Value & ControlChars.Cr


                        End If

                    End If


                End If
                ' iCuenta counts every row whose first cell is filled, so three filled rows give a
                ' quantity of 3.
                iCuenta = iCuenta + 1
            End If

        Next

        If iCuenta = 0 Then

            MsgBox("No existen series para agregar")
        Else
            If cSerH <> "" Then

                MsgBox("Las siguientes series ya se encuentran dadas de alta:" & ControlChars.Cr & cSerH)
            Else
                ' The count goes into column 2 of the current sub-product row, or into txtCant,
                ' using iDecimalesUnidades decimal places.
                If dgvSubProd.Visible Then
                    dgvSubProd.Item(2, Me.dgvSubProd.CurrentRow.Index).Value = FormatNumber(iCuenta, OdbConnection.iDecimalesUnidades, TriState.False, , TriState.True)
                Else
                    txtCant.Text = FormatNumber(iCuenta, OdbConnection.iDecimalesUnidades, TriState.False, , TriState.False)
                End If

                txtCant.Focus()
                ' With the sub-product panel visible the header, detail and menu are enabled;
                ' otherwise they are disabled while the series panel stays open.
                If pnlSubProd.Visible = True Then
                    pnlSubProd.Enabled = True
                    Me.pnlSeries.Visible = True
                    Me.TextBox1.Text = ""
                    grbDetalle.Enabled = True
                    grbEncabezado.Enabled = True
                    tstMenu.Enabled = True
                Else
                    Me.pnlSeries.Visible = True
                    Me.TextBox1.Text = ""
                    grbDetalle.Enabled = False
                    grbEncabezado.Enabled = False
                    tstMenu.Enabled = False
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function sLiteralSql(ByVal oValor As Object) As String
        Return Convert.ToString(oValor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Removes every layer whose product matches the trimmed code and whose order matches without
    ''' regard to case.
    ''' </summary>
    Private Sub buscaCapa(scodigoP As String, sOrdProd1 As String)
        Dim i As Integer
        Dim sPos As String
        Dim result() As String


        For i = 0 To OdbConnection.lstCapas.Count - 1

            ' The stored order and the argument are both upper-cased before they are compared.
            If OdbConnection.lstCapas.Item(i).sCodigoP = scodigoP.Trim And UCase(OdbConnection.lstCapas.Item(i).sOrdProd) = UCase(sOrdProd1) Then
                ' Matching indexes build up as text, for example "0,3,5,".
                sPos = sPos & i & ","

            End If
        Next
        ' sPos is still Nothing when nothing matched, and then nothing is removed.
        If sPos IsNot Nothing Then

            sPos = sPos.Substring(0, sPos.Length - 1)
            result = sPos.Split(CChar(","))


            ' Removing from the highest index down keeps the lower indexes valid: for "0,3,5",
            ' index 5 goes first, then 3, then 0.
            For i = result.Length - 1 To 0 Step -1
                OdbConnection.lstCapas.RemoveAt(CInt(result(i)))
            Next

        End If


    End Sub

    ''' <summary>
    ''' Returns 1 when any layer matches the current warehouse, current product and the given
    ''' pedimento, otherwise 0.
    ''' </summary>
    Public Function bBuscaSerie(ByRef sSerie As String) As Byte
        bBuscaSerie = 0
        For Each element As OdbConnection.clsCapas In OdbConnection.lstCapas
            If element.sCodigoA = TxtAlm.Text And element.sCodigoP = TxtProd.Text And element.sPedimento = sSerie Then
                bBuscaSerie = 1
                Exit For
            End If

        Next
    End Function


    ''' <summary>
    ''' Closes the sub-product panel, enables the main form again, and clears the sub-product rows
    ''' and the bSubProd flag.
    ''' </summary>
    Private Sub ToolStripButton15_Click(sender As System.Object, e As EventArgs) Handles ToolStripButton15.Click
        pnlSubProd.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        tstMenu.Enabled = True
        dgvSubProd.Rows.Clear()
        bSubProd = False
    End Sub

    ''' <summary>
    ''' A movement type is required before searching warehouses; without one, a message is shown and
    ''' the order combo is cleared.
    ''' </summary>
    Private Sub btnAlmacen_Click_1(sender As System.Object, e As EventArgs) Handles btnAlmacen.Click
        Try
            If TxtTipo.Text <> "" Then
                buscaAlmacen()
            Else
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debes elegir el tipo de movimiento", 3)
                PicMsg.Focus()
                CmbOrdPro.Text = ""
            End If
        Catch da As Exception
            MessageBox.Show(da.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding 1 if any layer has this
    ''' product code, otherwise 0.
    ''' </summary>
    Private Function buscaElementoCapa(sCodProd As String)
        Dim i As Integer
        buscaElementoCapa = 0

        For i = 0 To OdbConnection.lstCapas.Count - 1
            If sCodProd = OdbConnection.lstCapas.Item(i).sCodigoP Then

                buscaElementoCapa = 1
                Exit For
            End If
        Next
    End Function

End Class
