' Saves a production return as an inventory entry: the rows of dgvDistribucion are checked, copied
' into DgvEntradas with a direct cost each, and recorded through
' iclsFuncionesSDK.guardarTransaccion. For two sTipoSistema values a document is also posted
' inside an SDK session. When numdocto ends up zero, planning is updated and lot balances in
' acumuladolotestk and reservations in tblreservado are adjusted row by row. ValorSQL and
' EnteroSQL turn grid values into text for the SQL built here, and nuevo resets the form once a
' save finishes. The field tipoMovimiento is set to "EntradaDistri" only around
' actualizaPlaneacion and back to "Entrada" for everything else.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form
    'Objetos de uso comunmente

#Region "Guardar documentos"
    ''' <summary>
    ''' The whole save runs inside one Try block, so any exception, including a FormatException from
    ''' EnteroSQL or a failed CInt, stops the remaining steps and is shown in a message box. No step
    ''' in this method reverts statements that were already sent.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' numdocto stays 0 unless documentoAltonivel runs, so for other sTipoSistema values the
        ' lot-update branch below is always taken.
        Dim numdocto As Long
        Try
            tipoMovimiento = "Entrada"
            Dim dTotal As Double = 0, dCantidadend As Double = 0
            Dim cporcodig As String
            Dim corde As String = 0
            Dim consci As Integer = 0
            '-----validar que existan regs validos para el movimiento
            If dgvDistribucion.RowCount < 1 Then
                ' With no rows the loop below does nothing, and the later RowCount check reports
                ' that there is nothing to distribute.
                lstCapas.Clear()
            End If
            ' A row may distribute no more than it consumed. For example, entradaProMP 10 with
            ' cantidadProMP 12 aborts the whole save at the first such row and names its column 1
            ' and 2 values, while equal amounts pass.
            For k = 0 To dgvDistribucion.RowCount - 1
                dTotal = dgvDistribucion.Item("entradaProMP", k).Value
                dCantidadend = dgvDistribucion.Item("cantidadProMP", k).Value
                cporcodig = dgvDistribucion.Item(2, k).Value
                corde = dgvDistribucion.Item(1, k).Value

                If dCantidadend > dTotal Then
                    MsgBox("La cantidad a distribuir es mayor a la cantidad consumida, por ejemplo en el producto: " & corde & "  " & cporcodig, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next


            If txtCodConcep.Text <> "" Then
                If dgvDistribucion.RowCount > 0 Then
                    ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "", 1)
                    LblInfo.Focus()

                    '------------DgvEntradas
                    DgvEntradas.Rows.Clear()
                    For i = 0 To dgvDistribucion.RowCount - 1
                        Dim dCosto As Double = 0
                        ' The cost comes from dCostoDir using the row's code, product id and op.
                        ' FormatNumber rounds it to iDecimalesUnidades decimals as text with digit
                        ' grouping, and that text is converted back to Double on assignment.
                        dCosto = FormatNumber(iClsFuncionesTK.dCostoDir(dgvDistribucion.Item("codigoProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("idProdProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("opPro", i).Value.ToString().Trim(), ""), iDecimalesUnidades, TriState.True, TriState.True, TriState.True)
                        ' Column layout of DgvEntradas: 0 code, 2 and 6 warehouse, 3 quantity, 8
                        ' lot identifier, 12 cost, 13 starts empty. The lot loop reads columns 0,
                        ' 2, 3, 8 and 13 by index, so reordering these arguments changes what it
                        ' reads.
                        DgvEntradas.Rows.Add(dgvDistribucion.Item("codigoProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("productoProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("almacenProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("cantidadProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("opPro", i).Value.ToString().Trim(), dgvDistribucion.Item("idProdProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("almacenProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("idUMProMP", i).Value.ToString().Trim(), dgvDistribucion.Item("identProMP", i).Value.ToString().Trim(), "", "1", "", dCosto, "", "", "", "DEV")
                    Next
                    ' The same date is passed to guardarTransaccion as dd/MM/yyyy and to
                    ' documentoAltonivel as MM/dd/yyyy.
                    Dim fechaEn As Date
                    fechaEn = dtpFecha.Value
                    'descarga del inventario
                    'Entrada al inventario
                    iclsFuncionesSDK.guardarTransaccion(fechaEn.ToString("dd/MM/yyyy"), txtCodConcep.Text, DgvEntradas, "PRODUCCION", 0, "(Ninguno)", "", 1, 1, 0, "", 0, 0, tipoMovimiento, "PT", 0, "")
                    '---------------------------


                    Dim folio As Integer
                    ' Takes the highest iddocto in transacciodocto right after the transaction is
                    ' recorded and passes it to documentoAltonivel as folio. CInt throws if the
                    ' returned text is not numeric.
                    folio = CInt(iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim())
                    ''-------------ENTRADA 2014--------
                    If sTipoSistema = "AdminPAQ" Or sTipoSistema = "LORLEREL I COMERCIAL" Then
                        'Inicio Sesion SDK
                        Me.iclsFuncionesSDK.iniciaSDK()

                        'Insertar documento
                        numdocto = Me.iclsFuncionesSDK.documentoAltonivel(fechaEn.ToString("MM/dd/yyyy"), txtCodConcep.Text, DgvEntradas, "PRODUCCION", 0, "(Ninguno)", "", 1, 1, 0, "", 0, 0, folio, 0, "", 0, 0, 0)
                        'Termina Sesion SDK
                        Me.iclsFuncionesSDK.terminaSDK()
                    End If
                    '---------------------------
                    If numdocto = 0 Then
                        ' actualizaPlaneacion runs with tipoMovimiento set to "EntradaDistri", and
                        ' it is restored to "Entrada" before the lot loop reads it.
                        tipoMovimiento = "EntradaDistri"
                        Me.iclsFuncionesSDK.actualizaPlaneacion(Me.DgvEntradas, iDecimalesUnidades)

                        tipoMovimiento = "Entrada"
                        ' Each entry row has its lot balance adjusted, and the path depends on
                        ' whether a lot row exists and whether column 13 holds a planning id.
                        For j = 0 To DgvEntradas.RowCount - 1
                            Dim consec As String

                            'aqui se tiene que particionar el lote
                            Dim ildprodu As String
                            '---SELECT---
                            If sTipoSistema = "AdminPAQ" Then
                                ' The product id lookup depends on sTipoSistema, and the result is
                                ' concatenated unquoted into the later WHERE clauses.
                                ildprodu = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & ValorSQL(DgvEntradas.Item(0, j).Value) & "'", "S")
                            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                                ildprodu = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & ValorSQL(DgvEntradas.Item(0, j).Value) & "'", "S")
                            Else
                                ildprodu = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & ValorSQL(DgvEntradas.Item(0, j).Value) & "'", "S")
                            End If
                            Dim almacen As String
                            If sTipoSistema = "AdminPAQ" Then
                                almacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & ValorSQL(DgvEntradas.Item(2, j).Value) & "'", "S")
                            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                                almacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE ccodigoalmacen='" & ValorSQL(DgvEntradas.Item(2, j).Value) & "'", "S")
                            Else
                                almacen = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID='" & ValorSQL(DgvEntradas.Item(2, j).Value) & "'", "S")
                            End If

                            ' consec holds the lot's current units for this product, and the code
                            ' treats the text "NULL" as meaning there is no accumulated row.
                            consec = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & ildprodu & " and Lote='" & ValorSQL(DgvEntradas.Item(8, j).Value) & "'", "S")

                            If consec <> "NULL" Then
                                Dim nuevaCantidad As Double = 0
                                ' tipoMovimiento is "Entrada" at this point, so the entry quantity
                                ' is added: consec 5 plus quantity 3 gives 8.
                                If tipoMovimiento = "Entrada" Then
                                    nuevaCantidad = CDbl(consec) + CDbl(Me.DgvEntradas.Item(3, j).Value)
                                Else
                                    nuevaCantidad = CDbl(consec) - CDbl(Me.DgvEntradas.Item(2, j).Value)
                                End If

                                'descargar inventario con los lotes seleccionados
                                If Me.DgvEntradas.Item(13, j).Value = "" Then
                                    If sTipoSistema = "AdminPAQ" Then
                                        ' For this system type the date is written unquoted in a
                                        ' brace-and-caret form; the other branch writes quoted
                                        ' yyyyMMdd text.
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & nuevaCantidad & ",Ufentrada=" & fechaEn.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & ildprodu & " and Lote='" & ValorSQL(DgvEntradas.Item(8, j).Value) & "'")
                                    Else
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & nuevaCantidad & ",Ufentrada='" & fechaEn.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & ildprodu & " and Lote='" & ValorSQL(DgvEntradas.Item(8, j).Value) & "'")
                                    End If
                                Else
                                    '-SQL-DESCARGA CON LOTE-SELECCIONADO-1
                                    Dim dCantReserv As Double = 0
                                    ' Reads the reserved lots for the planning id in column 13,
                                    ' and EnteroSQL throws if that id is not an integer.
                                    Dim dtResult As DataTable = iclsDevuelveDts.DevuelveDTS("lote,acumulado", "tblreservado", "where idplanea=" & EnteroSQL(DgvEntradas.Item(13, j).Value), 0).Tables(0)
                                    '-------------------Descargar inventario de la salida------------------
                                    For R = 0 To dtResult.Rows.Count - 1
                                        ' CantidadResta is the reserved acumulado minus the entry
                                        ' quantity. For example, acumulado 10 and quantity 4
                                        ' subtract 6 from both the lot's units and the
                                        ' reservation.
                                        Dim CantidadResta As Double = CDbl(dtResult(R)(1)) - CDbl(Me.DgvEntradas.Item(3, j).Value)
                                        iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & CantidadResta & " where lote='" & ValorSQL(dtResult(R)(0)) & "' and Cidprodu01=" & ildprodu)
                                        iclsManttoTablas.operacion("Update tblreservado set acumulado=acumulado-" & CantidadResta & " WHERE idplanea=" & EnteroSQL(Me.DgvEntradas.Item(13, j).Value) & " and lote='" & ValorSQL(dtResult(R)(0)) & "'")
                                        ' dCantReserv adds up the acumulado values as they were
                                        ' read, before the updates above.
                                        dCantReserv += CDbl(dtResult(R)(1))
                                    Next
                                    '-------------Segun la cantidad final----------------------
                                    'cantidad ya reservada en OP + cantidad de salida - lo actual solicitado
                                    ' result:cantidad final a descargar del lote actual
                                    nuevaCantidad = CDbl(Me.DgvEntradas.Item(3, j).Value) - (CDbl(consec) + dCantReserv)
                                    ' The lot's units are set to quantity minus (consec plus
                                    ' reserved), so quantity 4, consec 5 and reserved 10 write
                                    ' -11. Because this is a SET, it replaces any decrement the
                                    ' loop above made to this same lot.
                                    If sTipoSistema = "AdminPAQ" Then

                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & nuevaCantidad & ",Ufentrada=" & fechaEn.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & ildprodu & " and Lote='" & ValorSQL(DgvEntradas.Item(8, j).Value) & "'")

                                    Else

                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & nuevaCantidad & ",Ufentrada='" & fechaEn.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & ildprodu & " and Lote='" & ValorSQL(DgvEntradas.Item(8, j).Value) & "'")

                                    End If
                                End If
                            Else
                                ' When no lot row exists, each reserved cantidad for the planning
                                ' id is subtracted from its own lot. Nothing is inserted for the
                                ' missing lot here.
                                If DgvEntradas.Item(13, j).Value <> "" Then
                                    Dim dtReservado As DataTable = iclsDevuelveDts.DevuelveDTS("lote,cantidad", "tblreservado", "where idplanea=" & EnteroSQL(DgvEntradas.Item(13, j).Value), 0).Tables(0)
                                    For L = 0 To dtReservado.Rows.Count - 1
                                        iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & dtReservado(L)(1) & " where lote='" & ValorSQL(dtReservado(L)(0)) & "' and Cidprodu01=" & ildprodu)
                                    Next
                                End If
                            End If
                        Next
                    ElseIf numdocto = -1 Or numdocto = 1 Then
                        ' For numdocto -1 or 1, answering Yes re-enables the button and leaves the
                        ' grids as they are for a retry. Answering No resets the form, and nuevo
                        ' then runs a second time below. Other nonzero values just reset.
                        If MsgBox("Deseas realizar nuevamente la operación de guardar....", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            tsbGuardar.Enabled = True
                            Exit Sub
                        Else
                            nuevo()
                        End If
                    End If
                    '----------/ENTRADA AL INVENTARIO
                    nuevo()
                Else
                    ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existen movimientos para distribuir", 2)
                    LblInfo.Focus()
                End If
            Else
                ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existe el concepto de movimiento de entrada", 2)
                LblInfo.Focus()
            End If
        Catch ex As Exception
            ' Only the exception message is shown, and the form keeps its current data.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing or DBNull and doubles every single quote, so a'b becomes a''b for use
    ''' inside quoted SQL literals.
    ''' </summary>
    Private Function ValorSQL(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return valor.ToString().Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses the trimmed text as an invariant-culture Long and returns its plain digits, so " 042
    ''' " becomes "42". Nothing, DBNull, empty or non-integer input throws FormatException, which
    ''' the save handler's Catch shows.
    ''' </summary>
    Private Function EnteroSQL(valor As Object) As String
        Dim numero As Long
        If valor Is Nothing OrElse IsDBNull(valor) OrElse Not Long.TryParse(valor.ToString().Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Throw New FormatException("Identificador de planeación no válido.")
        End If
        Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Metodos Publicos"
    ''' <summary>
    ''' Sets the date to now and clears the concept fields, both grids and lstCapas. DgvEntradas is
    ''' not cleared here; the next save clears it before refilling it.
    ''' </summary>
    Private Sub nuevo()
        dtpFecha.Value = Now
        txtCodConcep.Clear()
        txtDesConcep.Clear()
        dgvDistribucion.Rows.Clear()
        dgvTotales.Rows.Clear()
        lstCapas.Clear()
    End Sub
#End Region
End Class
