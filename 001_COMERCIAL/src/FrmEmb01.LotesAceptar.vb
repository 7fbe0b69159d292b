' Handles the shipment sheet's lot lookups and the saving of a shipment. Matches between the
' detail grid DgvDetalle, the lot grids and the shipment grid dgvEmbarques give per-product totals
' and lower the lot quantities still on offer. tstaceptar_Click writes the header to doc_embarque
' and inserts one Mov_embarque row per shipment line. For each line it also takes the shipped
' quantity off the partial-delivery log and off the lot stock in acumuladolotestk. A new sheet
' inserts every grid line, while an existing one starts at totalReg. After a save the form is
' cleared and damefolio runs for the next folio.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the lot grid's current cell to the first row whose column 1 equals column 1 of the
    ''' current detail row. If no row matches, the current cell stays where it was. DgvDetalle must
    ''' have a current row.
    ''' </summary>
    Private Sub buscalote(ByVal lote As DataGridView)
        For i = 0 To lote.RowCount - 1
            If lote.Item(1, i).Value = DgvDetalle.Item(1, DgvDetalle.CurrentRow.Index).Value Then
                lote.CurrentCell = lote.Item(0, i)
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Totals ccantidad over the shipment lines that belong to the current detail row. For example,
    ''' two matching lines of 5 and 3 give 8, and an empty grid or no match gives 0.
    ''' </summary>
    Function acumuladoProd() As Double
        Dim sumador As Double = 0
        For indice = 0 To dgvEmbarques.RowCount - 1
            ' CStr of an empty cell gives "", so lines without a column 1 value are matched by
            ' product instead of by Movorigen.
            If CStr(dgvEmbarques.Item(1, indice).Value) <> "" Then
                If DgvDetalle.Item(7, DgvDetalle.CurrentRow.Index).Value = dgvEmbarques.Item("Movorigen", indice).Value Then
                    sumador += dgvEmbarques.Item("ccantidad", indice).Value
                End If
            Else
                If DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value = dgvEmbarques.Item("Cproducto", indice).Value Then
                    sumador += dgvEmbarques.Item("ccantidad", indice).Value
                End If
            End If
        Next
        Return sumador
    End Function
    ''' <summary>
    ''' Takes off each lot row's column 0 the quantity already placed in dgvEmbarques for the same
    ''' lot (column 1), warehouse (column 4) and product sCodProd. For example, a lot showing 100
    ''' with lines of 30 and 20 for the same keys ends at 50.
    ''' </summary>
    Private Sub checaExistenciasGrid(ByRef gridLote As DataGridView, ByRef sCodProd As String)
        Try
            Dim Lote As String
            Dim CodAlma As String
            Dim dCantidad As Double
            For i = 0 To gridLote.RowCount - 1
                Lote = gridLote.Item(1, i).Value
                CodAlma = gridLote.Item(4, i).Value
                ' With no shipment lines there is nothing to take off, so the method returns at
                ' the first lot row and leaves the grid untouched.
                If dgvEmbarques.RowCount > 0 Then
                    dCantidad = 0
                    For pos = 0 To dgvEmbarques.RowCount - 1
                        ' All three keys must match. VB's And evaluates every operand, so each
                        ' cell is read on every pass.
                        If Lote = dgvEmbarques.Item("lote", pos).Value And CodAlma = dgvEmbarques.Item("cidalmacen", pos).Value And sCodProd = dgvEmbarques.Item("Cproducto", pos).Value Then
                            dCantidad += dgvEmbarques.Item("ccantidad", pos).Value
                        End If
                    Next
                Else
                    Exit Sub
                End If

                ' Lots with nothing placed keep their shown quantity.
                If dCantidad > 0 Then
                    gridLote.Item(0, i).Value = gridLote.Item(0, i).Value - dCantidad
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DgvDetalle_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Lets the user pick a unit with the search dialog, then despliega runs with the chosen unit
    ''' already in place.
    ''' </summary>
    Private Sub btnBusca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusca.Click

        buscaUnidad()
        despliega()

    End Sub

    Private Sub buscaUnidad()

        Try
            ' The search settings go into shared fields on OdbConnection before BuscaF3 runs. The
            ' chosen code and name are then read back from FrmGen002_Busquedas.
            OdbConnection.GCampo1 = "RTRIM(LTRIM(str(Unidad)))"
            OdbConnection.GCampo2 = "Nombre"
            OdbConnection.GCampo3 = "Unidad"

            OdbConnection.Gtabla = "Cat_Unidades"
            OdbConnection.GCondicion = "WHERE Estado=1 AND "

            IClsConfiguraControl.BuscaF3(TxtCodUni, 1, 0, Nothing)
            TxtCodUni.Text = FrmGen002_Busquedas.GCodigo
            txtNomUni.Text = FrmGen002_Busquedas.GDescripcion
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Trims every cell. The -2 bound skips the grid's last row, so it is never touched. Trim of an
    ''' empty cell yields "".
    ''' </summary>
    Private Sub TrimDataGridView(ByRef miDataGrid As DataGridView)
        Dim miFila As Integer
        Dim miColumna As Integer
        For miFila = 0 To miDataGrid.Rows.Count - 2
            For miColumna = 0 To miDataGrid.Columns.Count - 1
                miDataGrid.Rows(miFila).Cells(miColumna).Value = Trim(miDataGrid.Rows(miFila).Cells(miColumna).Value)
            Next
        Next
    End Sub

    Private Sub tstaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstaceptar.Click

        Dim fechaPicker As DateTime = dtpEmbarques.Value

        Dim lDirFecha As DateTime
        Dim sFechaGuardar As String
        Dim ldiraModula As Integer
        ' The code 3 is kept unless the loaded shipment has status "1". It is written only by the
        ' UPDATE path, because a new shipment is always inserted with Estatus 0.
        Dim statusExistencia As Byte = 3
        Try


            If txtEstatus.Text = "1" Then
                statusExistencia = 0
                ' A status "1" shipment needs a password. An empty one, or AutorizaProceso
                ' returning 2, stops the save; any other result goes on and writes status 0.
                If IClsLlenaControl.AutorizaProceso(txtPwd.Text, 12) = 2 Or txtPwd.Text = "" Then
                    MsgBox("La clave no es correcta")
                    Exit Sub
                End If
            End If
            ' A shipment needs at least one line, a unit name and the person who prepared it.
            ' Otherwise nothing is written.
            If dgvEmbarques.RowCount > 0 And txtNomUni.Text <> "" And TxtElabora.Text <> "" Then

                If operacion = "nuevo" Then

                    ' On AdminPAQ dates go as {^yyyy-MM-dd} literals, elsewhere as 'yyyyMMdd'
                    ' strings. Apostrophes in free text are doubled so they stay inside the SQL
                    ' quotes.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus)" _
                                                   & "VALUES (" & CLng(txtFolio.Text) & ",{^" & fechaPicker.ToString("yyyy-MM-dd") & "}," & CLng(TxtCodUni.Text) & ",'" _
                                                   & Replace(TxtElabora.Text, "'", "''") & "','" & Replace(txtInstruccion.Text, "'", "''") & "',0)")
                    Else
                        IClsManttoTablas.operacion("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus)" _
                                                   & "VALUES (" & CLng(txtFolio.Text) & ",'" & fechaPicker.ToString("yyyyMMdd") & "'," & CLng(TxtCodUni.Text) & ",'" _
                                                   & Replace(TxtElabora.Text, "'", "''") & "','" & Replace(txtInstruccion.Text, "'", "''") & "',0)")
                    End If
                    ' Index of the first grid line to insert: 0 for a new shipment, so every line
                    ' is written.
                    ldiraModula = 0
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("UPDATE doc_embarque SET Fecha = {^" & fechaPicker.ToString("yyyy-MM-dd") & "}," _
                        & "Unidad = " & CLng(TxtCodUni.Text) & ",Elaboro='" & Replace(TxtElabora.Text, "'", "''") & "',Instruccio='" & Replace(txtInstruccion.Text, "'", "''") & "'," _
                         & "Estatus=" & statusExistencia & " WHERE Folio =" & CLng(txtFolio.Text))

                    Else
                        IClsManttoTablas.operacion("UPDATE doc_embarque SET Fecha = '" & fechaPicker.ToString("yyyyMMdd") & "'," _
                        & "Unidad = " & CLng(TxtCodUni.Text) & ",Elaboro='" & Replace(TxtElabora.Text, "'", "''") & "',Instruccio='" & Replace(txtInstruccion.Text, "'", "''") & "'" _
                         & ",Estatus=" & statusExistencia & " WHERE Folio =" & CLng(txtFolio.Text))
                    End If
                    ' For an existing shipment, lines below index totalReg are not inserted again.
                    ldiraModula = totalReg
                End If
                For i = ldiraModula To dgvEmbarques.RowCount - 1

                    ' An empty FechaEmb is saved as the empty date {} on AdminPAQ or as NULL
                    ' elsewhere.
                    If dgvEmbarques.Rows.Item(i).Cells("FechaEmb").Value <> "" Then
                        lDirFecha = dgvEmbarques.Item("FechaEmb", i).Value
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sFechaGuardar = lDirFecha.ToString("{^yyy-MM-dd}")
                        Else
                            sFechaGuardar = "'" & lDirFecha.ToString("yyyyMMdd") & "'"
                        End If
                    Else
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sFechaGuardar = "{}"
                        Else
                            sFechaGuardar = "NULL"
                        End If
                    End If

                    ' Each line becomes one Mov_embarque row with statusemb and Movfinal set to 0
                    ' and empresa, encabezado and op left blank. Identpar takes the line's
                    ' cidPartida.
                    IClsManttoTablas.operacion("INSERT INTO Mov_embarque(folio,empresa,pedido,encabezado,idclien01,crazonso01,pedidocli,cidprodu01,cnombrep01,lote,op,cantidad,formaemp,piezasemp," _
                    & "observacio,movorigen,statusemb,tipoemb,Partida,Smaquila,Cfechae,Cidalmacen,Movfinal,Identpar) " _
                & "VALUES (" & dgvEmbarques.Item("folio_nombre", i).Value & ",''," _
                & dgvEmbarques.Item("pedido", i).Value & ",''," _
                & dgvEmbarques.Item("cliente", i).Value & ",'" & dgvEmbarques.Item("Clote", i).Value & "','" _
                & dgvEmbarques.Item("pedidoCli", i).Value & "'," & dgvEmbarques.Item("cidproducto", i).Value & ",'" _
                & dgvEmbarques.Item("Producto", i).Value & "','" & dgvEmbarques.Item("lote", i).Value & "',''," _
                & CDbl(dgvEmbarques.Item("ccantidad", i).Value) & ",'" _
                & dgvEmbarques.Item("Formaemp", i).Value & "'," _
                & dgvEmbarques.Item("PiezasEmp", i).Value & ",'" _
                & dgvEmbarques.Item("cobservaciones", i).Value & "'," _
                & dgvEmbarques.Item("Movorigen", i).Value & ",0," _
                & dgvEmbarques.Item("TipoEmb", i).Value & ",'" _
                & dgvEmbarques.Item("Partida", i).Value & "'," _
                & dgvEmbarques.Item("maquila", i).Value & "," & sFechaGuardar & "," _
                & dgvEmbarques.Item("cidalmacen", i).Value & ",0," _
                & dgvEmbarques.Item("cidPartida", i).Value & ")")

                    ' A line with a nonzero TipoEmb comes from a partial delivery. Its log row is
                    ' marked Embarque = 1 and its Cantidadr is lowered by the shipped quantity, so
                    ' 40 remaining minus 15 shipped leaves 25.
                    If dgvEmbarques.Rows.Item(i).Cells("TipoEmb").Value <> 0 Then

                        IClsManttoTablas.operacion("UPDATE log_entregas_parciales SET Embarque = 1 WHERE ident=" & dgvEmbarques.Rows(i).Cells("cidPartida").Value)

                        Dim dcantidadr As Double = IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & dgvEmbarques.Rows(i).Cells("cidPartida").Value, "S")
                        Dim resultado As Double = dcantidadr - dgvEmbarques.Rows(i).Cells("ccantidad").Value
                        IClsManttoTablas.operacion("UPDATE log_entregas_parciales set Cantidadr =" & resultado & "WHERE ident=" & dgvEmbarques.Rows(i).Cells("cidPartida").Value)

                    End If


                    ' Lot stock is read, lowered and written back. A "NULL" reading counts as 0,
                    ' so 100 on hand minus 30 shipped writes 70.
                    Dim DCunidades As String = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & dgvEmbarques.Rows(i).Cells("cidproducto").Value & "AND Lote='" & dgvEmbarques.Rows(i).Cells("lote").Value & "' AND Cidalmacen=" & dgvEmbarques.Rows(i).Cells("cidalmacen").Value, "S")
                    Dim cunidadesD As Double
                    If DCunidades <> "NULL" Then
                        cunidadesD = DCunidades

                    Else
                        cunidadesD = 0
                    End If
                    Dim dcunidadOriginal As Double = dgvEmbarques.Rows(i).Cells("ccantidad").Value
                    Dim restahall As Double = cunidadesD - dcunidadOriginal

                    IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades = " & restahall & " WHERE Cidprodu01=" & dgvEmbarques.Rows(i).Cells("cidproducto").Value _
                                              & "AND Lote='" & dgvEmbarques.Rows(i).Cells("lote").Value & "' AND Cidalmacen=" & dgvEmbarques.Rows(i).Cells("cidalmacen").Value)
                Next

                IClsLlenaControl.Mensaje(LblInfo, picMsg, "El registro se guardo correctamente", 4)
                picMsg.Focus()
                ' limpia runs before damefolio, so the folio that damefolio puts on the form is
                ' not cleared.
                limpia()
                Label22.Visible = False
                damefolio()
                ActivarDesactivar(True, True, True, False, False, False, False)


            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Faltan datos obligatorios", 2)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub



End Class
