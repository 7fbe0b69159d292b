' Runs the capture grid of a production order form. On load it clears shared lookup fields, fills
' the period combo with month names and reads decimal counts from whichever back end sTipoSistema
' names. It then proposes the next folio and prepares a first empty grid row. Clicking a cell
' looks up that line's tracking state, and ending an edit formats a quantity, expands products
' linked to the same mold into extra rows, or checks a warehouse code. The form fields columna,
' renglon and decCantidad are set here and in the grid handlers, so load must finish before edits
' format quantities.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form


    Private Sub FrmPln06_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Runs only when no Dispose is already under way, so the form releases itself and closes
        ' without re-entering a running Dispose.
        If Not Disposing Then Dispose(False)
        If Not Disposing Then Me.Close()
    End Sub

    Private Sub FrmPln06_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim meses() As String = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}
            Dim i As Integer
            ' Shared lookup fields start empty for this form.
            GCampo1 = ""
            GCampo2 = ""
            GCampo3 = ""
            Gtabla = ""
            GCondicion = ""

            With cmbPeriodo
                For i = 0 To meses.Length - 1 Step +1
                    .Items.Add(meses(i))
                Next i

                nudAnio.Value = Now.Year
                ' Now.Month is 1-based and the array is 0-based, so in March (3) the combo shows
                ' meses(2), "MARZO".
                .Text = meses(Now.Month - 1)

            End With
            IClsConfiguraControl.InicializaForm(Me, "Orden de producción")
            Me.BackColor = SystemColors.Control


            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 2)

            'Decimales bien en adminpaq
            '0=cantidad
            '1=precio
            '2=tipo de cambio
            If sTipoSistema = "AdminPAQ" Then

                ' Each back end keeps its decimal counts in its own table; the trimmed strings
                ' later drive FormatNumber when quantities are edited.
                decCantidad = iClsDevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim
                decPrecio = iClsDevuelveDts.DevuelveValor("Cdecimal02", "mgw10000", "", "S").Trim
                decTipoCa = iClsDevuelveDts.DevuelveValor("Cdecimal04", "mgw10000", "", "S").Trim
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                decCantidad = iClsDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim
                decPrecio = iClsDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S").Trim
                decTipoCa = iClsDevuelveDts.DevuelveValor("CDECIMALESTIPOSCAMBIO", "admParametros", "", "S").Trim
            Else
                ' In this branch all three values read the same engParameter key, so quantity,
                ' price and exchange rate share one decimal count.
                decCantidad = iClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim
                decPrecio = iClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim
                decTipoCa = iClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim
            End If



            textGrid = ""
            ultimaCol = 7
            ' The folio comes from dSiguienteFolio; the row added next gives the grid a first
            ' editable line, and ubicarCelda puts the cursor on its first cell.
            txtFolio.Text = dSiguienteFolio()
            clienteStock()
            DgvPedidos.Rows.Add()
            ubicarCelda(0, 0)
            ' The operation mode stays "ALTA" until another part of the form changes it.
            sOperacion = "ALTA"
            lblEstado.Text = ""

            Dim toolTip1 As New ToolTip()
            With toolTip1
                .IsBalloon = True
                .ToolTipIcon = ToolTipIcon.Info
                .ToolTipTitle = "LORLEREL i® Producción"
                .AutomaticDelay = 600
                .InitialDelay = 1000

                .SetToolTip(btnDivProd, "División por capacidad..." + vbCr + "Secciona un producto en diferentes partidas")

            End With

            ' The shift table is read once here and kept in tablaTurnos for later use.
            tablaTurnos = iClsDevuelveDts.DevuelveDTS("nombregrup,diacomplet", "tblturnos", "", 0).Tables(0)


            ' The check is driven by configuration row ident 44; when it is off, the shift label
            ' and combo are hidden and the combo is emptied.
            tienePlaneacion = iClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident = 44", "S")
            If tienePlaneacion = True Then
            Else
                Label11.Visible = False
                comboTurnos.Visible = False
                comboTurnos.Items.Clear()
            End If

        Catch ex As Exception
            ' Any failure during setup only shows the message, and the form stays open with
            ' whatever steps had already run.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub DgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellClick
        Try
            ' Header clicks report row -1 and are ignored.
            If e.RowIndex < 0 Then Return

            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 1)

            columna = e.ColumnIndex
            renglon = e.RowIndex

            ' A blank or non-numeric folio makes Long.Parse throw, which the Catch below turns
            ' into a message box.
            Dim folio As Long = Long.Parse(txtFolio.Text.Trim)
            ' Tracking lines are 1-based, so grid row 0 is PARTIDA=1; only states 10 and 2
            ' reposition the cursor.
            Dim entAnt As Integer = iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "where cfolio=" & folio & " and tipodoc='OP' and SERIE='" & Txtserie.Text.Replace("'", "''") & "' and PARTIDA=" & (renglon + 1), "I")
            If entAnt = 10 Or entAnt = 2 Then
                ubicarCelda(e.ColumnIndex, e.RowIndex)
            End If
            'validamos si ya existe en el seguimiento
            If DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value <> "" Then
                ' The state key is read through the join between tracking state and concept ident,
                ' using the current row rather than e.RowIndex.
                lblEstado.Text = iClsDevuelveDts.DevuelveValor("clave", "tblconceptostk INNER JOIN seguimiento ON tblconceptostk.ident=seguimiento.estado", "WHERE cfolio=" & folio & " AND tipodoc='OP' and partida=" & DgvPedidos.CurrentRow.Index + 1 & " and serie='" & Txtserie.Text.Replace("'", "''") & "'", "S").Trim
            Else
                lblEstado.Text = ""
            End If

            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvPedidos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellEndEdit
        Try
            ' Nothing is done when the first column finishes editing.
            If columna = 0 Then

            ElseIf columna = Ccantidad.Index Then
                Dim cantidadCombo As Double = 0
                textGrid = ""
                ' A blank quantity becomes a formatted zero first, so the reformat below always
                ' gets a number.
                If DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber("0", decCantidad, TriState.True, TriState.True, TriState.True)
                End If
                ' Reformats with decCantidad decimals and no digit grouping: with 2 decimals,
                ' 1234.5 becomes "1234.50".
                DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value, decCantidad, TriState.False, TriState.False, TriState.False)

                Dim dtCombos As DataTable
                Dim idProd As String
                If sTipoSistema = "AdminPAQ" Then
                    ' If the product has no integrator mold, the value read here leads to a where
                    ' clause that matches no rows, so dtCombos comes back empty and no rows are
                    ' added.
                    idProd = iClsDevuelveDts.DevuelveValor("id_molde", "mgw10005 P inner join moldes_maquina MM on P.CIDPRODU01=MM.idprodu01 inner join moldes M on MM.cve_molde=M.id_molde", "where M.integrador=1 and P.CCODIGOP01='" & Convert.ToString(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    dtCombos = iClsDevuelveDts.DevuelveDTS("Ccodigop01,Cnombrep01,Cnombreu01,Cprecio1,Cidprodu01", "mgw10005 P inner join moldeintegrador MI on (P.CIDPRODU01=MI.idprodu01) inner join mgw10026 UM on P.CIDUNIDA01=UM.CIDUNIDAD", "where id_molde=" & idProd, 0).Tables(0)
                Else
                    idProd = iClsDevuelveDts.DevuelveValor("id_molde", "admProductos P inner join moldes_maquina MM on P.CIDPRODUCTO=MM.idprodu01 inner join moldes M on MM.cve_molde=M.id_molde", "where M.integrador=1 and P.CCODIGOPRODUCTO='" & Convert.ToString(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
                    dtCombos = iClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CNOMBREUNIDAD,CPRECIO1,CIDPRODUCTO", "admProductos P inner join moldeintegrador MI on (P.CIDPRODUCTO=MI.idprodu01) inner join admUnidadesMedidaPeso UM on P.CIDUNIDADBASE=UM.CIDUNIDAD", "where id_molde=" & idProd, 0).Tables(0)
                End If


                ' Each product linked to the mold is looked for by code among the grid rows; a
                ' match gets the edited quantity, otherwise a new row is added with its code,
                ' name, unit, the edited row's warehouse and that quantity.
                If dtCombos.Rows.Count > 0 Then
                    Dim validCombo As Byte = 0
                    Dim renCombo As Integer = 0
                    Dim ren As Integer = DgvPedidos.CurrentRow.Index
                    Dim almaCombo As String = DgvPedidos.Item(Calmacen.Index, ren).Value
                    Dim cantCombo As String = DgvPedidos.Item(Ccantidad.Index, ren).Value
                    For i As Integer = 0 To dtCombos.Rows.Count - 1 Step 1
                        validCombo = 0
                        'Recorremos las partidas en busqueda del producto
                        For j As Integer = 0 To DgvPedidos.RowCount - 1
                            If dtCombos(i)(0).ToString.Trim = Convert.ToString(DgvPedidos.Item(Ccodigo.Index, j).Value).Trim Then
                                validCombo = 1
                                renCombo = j
                                Exit For
                            End If
                        Next

                        'si existe el producto solo le actualizamos la cantidad
                        If validCombo = 1 Then
                            DgvPedidos.Item(Ccantidad.Index, renCombo).Value = cantCombo
                        Else
                            ' The grid holds at most 99 lines; reaching the cap stops the
                            ' expansion, and rows already added stay.
                            If DgvPedidos.Rows.Count = 99 Then
                                MsgBox("No se pueden generar más de 99 partidas")
                                Exit Sub
                            End If
                            'si no existe se le agrega la partida
                            DgvPedidos.Rows.Add(dtCombos(i)(0), dtCombos(i)(1), almaCombo, cantCombo, dtCombos(i)(2))
                        End If
                    Next

                    'si hay combos al ultimo agregamos una columna para que puedan capturar
                    If validCombo = 1 Then
                        If DgvPedidos.Rows.Count = 99 Then
                            MsgBox("No se pueden generar más de 99 partidas")
                            Exit Sub
                        End If
                        DgvPedidos.Rows.Add()
                    End If
                End If

                ' Totals are recalculated after every quantity edit, whether or not rows were
                ' added.
                totalProd()
            ElseIf columna = Calmacen.Index Then
                Dim ida As String
                If sTipoSistema = "AdminPAQ" Then
                    ida = iClsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Ccodigoa01='" & Convert.ToString(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ida = iClsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & Convert.ToString(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                Else
                    ' This back end also filters warehouses by the current company, iIdEmpresa.
                    ida = iClsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE OwnedBusinessEntityID = " & iIdEmpresa & " and DepotID='" & Convert.ToString(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                End If

                ' "NULL" here means the code was not found; the cell is cleared and a type 3
                ' message is shown.
                If ida = "NULL" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de almacén no existe!!!", 3)
                    DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
