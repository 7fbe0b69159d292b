' Drives the detail grid of a shipment form. A click on a DgvDetalle row does one of three things:
' it expands the row to show its partial deliveries from log_entregas_parciales, it collapses
' those rows again, or it loads packing data and available lots for the product. buscaCodigo
' totals what dgvEmbarques already holds for the selected line and order. Every method reads the
' current rows of DgvDetalle and dgvDocumento, so those rows must be set before any call. The
' methods also share the form fields partida, renAnt, iDecimal and dtLote2.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    '***********Variables datos generales (Formas ContinuaV2)*****
    '***********Variables datos generales********************



    ''************Formato sin decimales = 0, con decimales = 2*************


    Public Function buscaCodigo() As Double
        'Esta funcion envia la cantidad
        buscaCodigo = 0

        ' Adds the quantity of every shipment row whose origin movement matches the selected
        ' detail line and whose order matches the selected document. Gives 0 when no row matches or the
        ' grid is empty.
        For i = 0 To dgvEmbarques.RowCount - 1

            Dim codProd As String = DgvDetalle.Item(1, DgvDetalle.CurrentRow.Index).Value
            Dim codProd2 As String = dgvEmbarques.Item(9, i).Value
            Dim dato As String = dgvDocumento.Item(2, dgvDocumento.CurrentRow.Index).Value
            Dim datoSeg As String = dgvEmbarques.Item(10, i).Value

            Dim Ridentprod As String = DgvDetalle.Item(1, DgvDetalle.CurrentRow.Index).Value
            Dim Ridentprod2 As String = dgvEmbarques.Item(3, i).Value

            ' Both DgvDetalle and dgvDocumento need a current row; if either CurrentRow is Nothing
            ' the index lookup throws, and this function has no handler for it.
            If (DgvDetalle.Item(7, DgvDetalle.CurrentRow.Index).Value = dgvEmbarques.Item("Movorigen", i).Value) And (dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value = dgvEmbarques.Item("pedido", i).Value) Then
                buscaCodigo += CDbl(dgvEmbarques.Item("ccantidad", i).Value)
            End If
        Next
    End Function

    Private Sub DgvDetalle_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetalle.CellClick
        Try
            ' Guards every CurrentRow lookup below, which would fail on an empty grid.
            If DgvDetalle.RowCount = 0 Then
                Exit Sub
            End If

            IClsLlenaControl.Mensaje(LblInfo, picMsg)


            ' iDecimal sets the digits after the decimal point, so with iDecimal = 2 the box shows
            ' "0.00" and with 0 it shows "0".
            txtCantidad.Text = FormatNumber("0", iDecimal, True, False, False)
            txtFormaEmp.Text = ""
            txtPiezaEmp.Text = FormatNumber("0", iDecimal, False, False, False)


            ' A different line is handled only while partida is 0.
            If partida = 0 Then

                ' Cell 0 is the row marker: "+" means the partial rows are hidden, "-" means they
                ' are shown below this row, and any other value loads packing and lot data.
                If DgvDetalle.Item(0, DgvDetalle.CurrentRow.Index).Value = "+" Then

                    ' Passes the order from dgvDocumento cell 0, then the row index, and then
                    ' cells 2, 1, 31 and 33 as the movement id, product code, description and
                    ' product id.
                    expander(Trim(dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value), DgvDetalle.CurrentRow.Index, Trim(DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value), Trim(DgvDetalle.Item(1, DgvDetalle.CurrentRow.Index).Value), Trim(DgvDetalle.Item(31, DgvDetalle.CurrentRow.Index).Value), Trim(DgvDetalle.Item(33, DgvDetalle.CurrentRow.Index).Value))

                ElseIf DgvDetalle.Item(0, DgvDetalle.CurrentRow.Index).Value = "-" Then

                    contraer(Trim(dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value), DgvDetalle.CurrentRow.Index, Trim(DgvDetalle.Item(7, DgvDetalle.CurrentRow.Index).Value))

                Else

                    ' pedido = 2 selects the branch of detalle that fills txtFormaEmp, txtPiezaEmp
                    ' and txtCantidad and loads dgvLote.
                    detalle(Trim(DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value), 2, Trim(DgvDetalle.Item(8, DgvDetalle.CurrentRow.Index).Value))

                End If

            Else
                If CDbl(txtCantidad.Text) > 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, _
                        "No se puede elegir otra partida, la partida debe estar en ceros")
                    picMsg.Focus()
                    ' Setting the first cell of row renAnt moves the current row back to that
                    ' line.
                    DgvDetalle.CurrentCell = DgvDetalle.Item(0, renAnt)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub contraer(ByVal codigo As String, ByVal renglon As Integer, ByVal idDocto As String)
        Dim dt As DataTable

        Try

            ' codigo and idDocto are joined into the WHERE clause without quotes, so they are
            ' expected to be numeric text.
            dt = IClsDevuelveDts.DevuelveDTS("ident,Fechanue,cantidad", "log_entregas_parciales", "WHERE fpedido=" & codigo & " AND idmov=" & idDocto, 0).Tables(0)

            DgvDetalle.Rows(renglon).Cells(0).Value = "+"

            ' Removes one row directly below renglon for each partial record found now. This
            ' relies on the count matching what expander inserted; a different count removes other
            ' rows or throws at the end of the grid.
            For i = 0 To dt.Rows.Count - 1
                DgvDetalle.Rows.RemoveAt(renglon + 1)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub expander(ByVal codigo As String, ByVal renglon As Integer, ByVal idDocto As String, ByVal codprod As String, ByVal descrip As String, ByVal idprod As String)
        Dim dt As DataTable
        Dim i, final As Integer

        Try


            dt = IClsDevuelveDts.DevuelveDTS("ident,Fechanue,cantidad,cantidadr", "log_entregas_parciales", "WHERE fpedido=" & codigo & " AND idmov=" & idDocto, 5).Tables(0)

            Dim renglones As Integer
            Dim renglonesParciales As Integer
            Dim cont, inicio1, inicio2 As Integer

            'calculo del total de renglones
            renglones = DgvDetalle.RowCount

            ' cont starts at the clicked row and later steps through the slots opened below it.
            cont = renglon
            'agregas los renglones parciales
            For i = 0 To dt.Rows.Count - 1
                ' New rows are appended at the end; the loop below shifts the existing rows down
                ' into them.
                DgvDetalle.Rows.Add()
            Next

            renglonesParciales = dt.Rows.Count
            'calculo del inico
            inicio1 = renglones - (cont + 1)
            inicio2 = renglones - 1

            final = inicio2 + renglonesParciales


            ' Works from the bottom up so each row is copied before anything is written over it.
            ' In the example, rows 4, 3 and 2 move to 6, 5 and 4, which leaves rows 2 and 3 free.
            For i = 1 To inicio1

                DgvDetalle.Rows(final).Cells(0).Value = DgvDetalle.Rows(inicio2).Cells(0).Value
                DgvDetalle.Rows(final).Cells(1).Value = DgvDetalle.Rows(inicio2).Cells(1).Value
                DgvDetalle.Rows(final).Cells(2).Value = DgvDetalle.Rows(inicio2).Cells(2).Value
                DgvDetalle.Rows(final).Cells(3).Value = DgvDetalle.Rows(inicio2).Cells(3).Value
                DgvDetalle.Rows(final).Cells(4).Value = DgvDetalle.Rows(inicio2).Cells(4).Value
                DgvDetalle.Rows(final).Cells(5).Value = DgvDetalle.Rows(inicio2).Cells(5).Value
                DgvDetalle.Rows(final).Cells(6).Value = DgvDetalle.Rows(inicio2).Cells(6).Value
                DgvDetalle.Rows(final).Cells(7).Value = DgvDetalle.Rows(inicio2).Cells(7).Value
                DgvDetalle.Rows(final).Cells(8).Value = DgvDetalle.Rows(inicio2).Cells(8).Value
                DgvDetalle.Rows(final).Cells(9).Value = DgvDetalle.Rows(inicio2).Cells(9).Value

                ' Clears the code cells of the vacated row so the filling loop starts from blanks.
                DgvDetalle.Rows(inicio2).Cells(1).Value = ""
                DgvDetalle.Rows(inicio2).Cells(2).Value = ""

                inicio2 = inicio2 - 1
                final = inicio2 + renglonesParciales
            Next


            ' Marks the parent row as expanded so the next click calls contraer.
            DgvDetalle.Rows(cont).Cells(0).Value = "-"

            For i = 0 To renglonesParciales - 1

                cont = cont + 1
                DgvDetalle.Rows(cont).Cells(1).Value = ""

                ' CurrentRow is still the clicked row here. Cells 2 and 8 of each child row are
                ' the values DgvDetalle_CellClick later passes to detalle.
                DgvDetalle.Rows(cont).Cells(2).Value = Trim(DgvDetalle.Item(1, DgvDetalle.CurrentRow.Index).Value)
                DgvDetalle.Rows(cont).Cells(3).Value = codprod
                DgvDetalle.Rows(cont).Cells(4).Value = descrip
                ' Cell 11 takes the quantity, cell 12 the raw date, cell 6 the date in long format
                ' and cell 15 the record ident.
                DgvDetalle.Rows(cont).Cells(11).Value = dt(i)(2)
                DgvDetalle.Rows(cont).Cells(12).Value = dt(i)(1)
                DgvDetalle.Rows(cont).Cells(6).Value = FormatDateTime(CDate(dt(i)(1).ToString), 1)
                DgvDetalle.Rows(cont).Cells(7).Value = idDocto
                DgvDetalle.Rows(cont).Cells(8).Value = idprod
                DgvDetalle.Rows(cont).Cells(15).Value = dt(i)(0)

            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the packing boxes and the lot grid for one product. pedido = 2 writes the primary
    ''' boxes and dgvLote, using a concept-key lot filter. Any other value writes txtFormEmp2,
    ''' txtPzaEmp2 and dgvLote2.
    ''' </summary>
    Private Sub detalle(ByVal codigop As String, ByVal pedido As Byte, ByVal idprod As String)
        Dim dt As DataTable
        Dim s1 As String

        Try

            'inicio Compara ProdEnt versus Producto seleccioando
            If pedido = 1 Then
                s1 = DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value

                ' AndAlso skips the query when cell 2 is empty. In this branch cell 5 is read as
                ' the ident of a partial record, and a remaining Cantidadr of 0 stops the
                ' selection.
                If s1 <> "" _
        AndAlso CDbl(IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & DgvDetalle.Item(5, DgvDetalle.CurrentRow.Index).Value, "S")) = 0 Then

                    IClsLlenaControl.Mensaje(LblInfo, picMsg, _
             "La partida seleccionada ya ha sido embarcada en su totalidad")
                    picMsg.Focus()

                    Exit Sub
                End If
            End If
            'fin
            codigop = codigop.Trim

            ' The configuration flag in tblconfiguraciontk ident 15 decides whether the product's
            ' extra text and extra amount are looked up at all.
            If IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=15", "S") Then

                ' sTipoSistema selects the table set: mgw10005 for "AdminPAQ", otherwise
                ' admProductos. Quotes in the code are doubled before it is embedded.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dt = IClsDevuelveDts.DevuelveDTS("Ctextoex01,cimporte01", "mgw10005", "WHERE Ccodigop01='" & codigop.Replace("'", "''") & "'", 6).Tables(0)
                Else
                    dt = IClsDevuelveDts.DevuelveDTS("CTEXTOEXTRA1,CIMPORTEEXTRA1", "admProductos", "WHERE CCODIGOPRODUCTO='" & codigop.Replace("'", "''") & "'", 16).Tables(0)
                End If


                For i = 0 To dt.Rows.Count - 1
                    If pedido = 2 Then
                        txtFormaEmp.Text = dt(i)(0)
                        txtPiezaEmp.Text = FormatNumber(dt(i)(1), iDecimal, TriState.True, TriState.False, TriState.True)
                        ' The amount still to ship is the pending quantity in column 5 minus what
                        ' has already been shipped.
                        txtCantidad.Text = FormatNumber(DgvDetalle.Item(5, DgvDetalle.CurrentRow.Index).Value - acumuladoProd(), iDecimal, TriState.True, TriState.False, TriState.True)

                        ' A pieces value of 0 is replaced by 1 on screen and also written back to
                        ' the product record, so later lookups return 1.
                        If CDbl(txtPiezaEmp.Text) = 0 Then

                            txtPiezaEmp.Text = "1"

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("UPDATE MGW10005 SET Cimporte01=1 WHERE Ccodigop01='" & DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value.ToString.Trim.Replace("'", "''") & "'")
                            Else
                                IClsManttoTablas.operacion("UPDATE admProductos SET CIMPORTEEXTRA1=1 WHERE CCODIGOPRODUCTO='" & DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value.ToString.Trim.Replace("'", "''") & "'")
                            End If
                        End If

                    Else
                        txtFormEmp2.Text = dt(i)(0)
                        txtPzaEmp2.Text = FormatNumber(dt(i)(1), iDecimal, TriState.True, TriState.False, TriState.True)
                    End If
                Next
            Else
                ' With validation off, the secondary boxes fall back to no text and 1 piece.
                txtFormEmp2.Text = ""
                txtPzaEmp2.Text = FormatNumber("1", iDecimal, TriState.True, TriState.False, TriState.True)

            End If


            If pedido = 2 Then

                ' Lots are kept only when their name contains this concept key and they have units
                ' above zero.
                Dim claveConcepto As String = IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=3", "S").Trim()


                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dgvLote.DataSource = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,Cnombrea01,Mgw10003.cidalmacen", "acumuladolotestk INNER JOIN Mgw10003 ON acumuladolotestk.cidalmacen = Mgw10003.cidalmacen", "WHERE Cidprodu01=" & idprod _
                                                                 & " AND cunidades>0 and lote like '%" & claveConcepto.Replace("'", "''") & "%'", 0).Tables(0)
                Else
                    dgvLote.DataSource = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,CNOMBREALMACEN as Cnombrea01,M3.cidalmacen", "acumuladolotestk INNER JOIN admAlmacenes M3 ON acumuladolotestk.cidalmacen=M3.cidalmacen", "WHERE Cidprodu01=" & idprod _
                                                                    & " AND cunidades>0 and lote like '%" & claveConcepto.Replace("'", "''") & "%'", 7).Tables(0)

                End If
                IClsLlenaControl.TrimDataGridView(dgvLote)

                buscalote(dgvLote)

                checaExistenciasGrid(dgvLote, DgvDetalle.Item(2, DgvDetalle.CurrentRow.Index).Value)


            Else

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' dtLote2 is a form field, so the last lot table loaded stays available after
                    ' this call. This branch keeps every lot with units above zero and applies no
                    ' concept filter.
                    dtLote2 = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,Cnombrea01,Mgw10003.cidalmacen", "acumuladolotestk INNER JOIN Mgw10003 ON acumuladolotestk.cidalmacen = Mgw10003.cidalmacen", "WHERE Cunidades>0 AND Cidprodu01=" & idprod, 14).Tables(0)
                Else
                    dtLote2 = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,CNOMBREALMACEN as Cnombrea01,M3.cidalmacen", "acumuladolotestk INNER JOIN admAlmacenes M3 ON acumuladolotestk.cidalmacen=M3.cidalmacen", "WHERE Cunidades>0 AND Cidprodu01=" & idprod, 23).Tables(0)

                End If

                dgvLote2.DataSource = dtLote2
                IClsLlenaControl.TrimDataGridView(dgvLote2)
                'CHECA EXISTENCIAS EN CERO Y LOS QUITA DE GRID
                checaExistenciasGrid(dgvLote2, txtProducto.Text)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
