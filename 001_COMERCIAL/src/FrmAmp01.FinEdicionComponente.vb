' Validates and recalculates one row of DgvComponente after a cell edit, and only edits in columns
' 5 and 16 do anything. For column 5 in "Salida" it runs checks in a fixed order: negative
' quantity, substitute-product totals, stock sufficiency, configuration mode 2 lookups, and
' suggested against required. Each check may show a message, zero a cell and return, so the first
' failing check decides the outcome. Other movements instead compare the quantities against the
' exits already recorded for the order. For column 16 it computes the row's stock in its
' warehouse, converts it to the order's unit when the units differ, and writes it to column 17.
' Table and column names switch on OdbConnection.sTipoSistema.
Option Strict Off
Option Explicit On

Partial Public Class FrmAmp01
    Inherits Form

    ''' <summary>
    ''' Cells are read and written by fixed column index, plus the "sustituto" column by name, so
    ''' the grid's column order must match these positions. Option Strict Off is what lets the
    ''' object and string results of DevuelveValor be used directly as numbers and Booleans
    ''' throughout.
    ''' </summary>
    Private Sub DgvComponente_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvComponente.CellEndEdit
        Try
            If e.ColumnIndex = 5 Then

                ' Set on every column-5 edit, before any check can return.
                tsbagregar.Enabled = FGMOSTRARMENU


                ' A negative value in column 4 resets column 2 to "0.00" and skips every later
                ' check for this edit.
                If CDbl(DgvComponente.Item(4, e.RowIndex).Value) < 0 Then
                    Me.DgvComponente.Item(2, e.RowIndex).Value = "0.00"
                    Exit Sub
                End If

                If sMovimiento = "Salida" Then
                    Dim bvalida As Boolean
                    ' Configuration row ident 47 for ctipodoc 102 turns on the substitute and
                    ' required-quantity checks below.
                    bvalida = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=" & 102, "S")

                    If bvalida Then
                        Dim bEncontro As Boolean

                        ' The LemonChiffon row colour is the only marker used here to treat the
                        ' row as a substitute product.
                        If Me.DgvComponente.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LemonChiffon Then
                            bEncontro = True
                        Else
                            bEncontro = False
                        End If


                        If bEncontro = True Then
                            Dim nIdProducto As Integer

                            ' Finds the parent product id (idprodp) in sustitucionmulti whose
                            ' child (idprodh) has this row's code from column 0. The product table
                            ' and its id and code columns are chosen by sTipoSistema.
                            nIdProducto = iclsDevuelveDts.DevuelveValor("idprodp", "sustitucionmulti SM inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M05 on SM.idprodh=M05." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "CIDPRODUCTO"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "CCODIGOPRODUCTO") & "='" & DgvComponente.Item(0, e.RowIndex).Value & "'", "I")

                            Dim nRequerido As Double
                            Dim sCodProducto As String

                            ' Turns the parent id back into a product code so the parent's row can
                            ' be found in the grid.
                            sCodProducto = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01=", "cidproducto=") & nIdProducto, "S")

                            nRequerido = 0
                            'Obtenemos la cantidad de producto padre para saber cuando pueden capturar el producto sustituto 
                            For i As Integer = 0 To DgvComponente.Rows.Count - 2
                                ' The loop stops at Rows.Count - 2, so the last grid row is never
                                ' read. If the parent code is not in the grid, nRequerido stays 0.
                                If DgvComponente.Item(0, i).Value = sCodProducto Then
                                    nRequerido = DgvComponente.Item(1, i).Value
                                    Exit For
                                End If
                            Next

                            Dim TotalSust01 As Double
                            If nIdProducto <> 0 Then
                                Dim dtsp As DataTable
                                ' Returns the codes of every substitute registered for this
                                ' parent.
                                dtsp = iclsDevuelveDts.DevuelveDTS(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), "sustitucionmulti SM inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005 M05 on SM.idprodh=M05.CIDPRODU01", "admProductos M05 on SM.idprodh=M05.CIDPRODUCTO"), "WHERE idprodp=" & nIdProducto, 5).Tables(0)

                                TotalSust01 = 0
                                Dim cont As Integer = 0

                                For i As Integer = 0 To dtsp.Rows.Count - 1

                                    'Obtenemos que producto pueden capturar y cual no
                                    For x As Integer = 0 To DgvComponente.Rows.Count - 1
                                        ' Takes only the first grid row for each substitute code
                                        ' and skips rows coded "0". cont counts how many
                                        ' substitutes were found in the grid.
                                        If dtsp(i).Item(0) = DgvComponente.Item(0, x).Value And Convert.ToString(DgvComponente.Item(0, x).Value) <> "0" Then
                                            TotalSust01 += DgvComponente.Item(3, x).Value
                                            cont += 1
                                            Exit For
                                        End If
                                    Next

                                Next

                                ' The total is checked only when every registered substitute is
                                ' present. With substitutes A and B showing 4 and 5 in column 3
                                ' and a parent requirement of 10, the total is 9 and the
                                ' authorization lookup runs.
                                If cont = dtsp.Rows.Count Then
                                    ' Comparisons chain left to right, so this reads as
                                    ' (TotalSust01 = nRequerido) = False and is true when the sum
                                    ' differs from the requirement.
                                    If TotalSust01 = nRequerido = False Then
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                            Dim bagregado As Boolean
                                            ' The order key is STR(orden)+folio, then "->", then
                                            ' tipodoc, with "_" and seriedoc added only when
                                            ' seriedoc is non-empty. It must equal
                                            ' txtOrdProd.Text. A false bautor means the mismatch
                                            ' is not authorized, so column 5 is zeroed.
                                            bagregado = iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "where iif(seriedoc='' or seriedoc IS NULL,RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & txtOrdProd.Text.Replace("'", "''") & "' and idprodu01=" & nIdProducto, "I")

                                            If bagregado = False Then
                                                MsgBox("El total de los subproductos no es igual al requerido del producto padre", MsgBoxStyle.OkOnly)
                                                DgvComponente.Item(5, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.False)
                                                Exit Sub
                                            End If
                                        Else
                                            Dim bagregado As Boolean
                                            ' Same order key as above, written with CASE WHEN
                                            ' instead of iif.
                                            bagregado = iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END = '" & txtOrdProd.Text.Replace("'", "''") & "' and idprodu01=" & nIdProducto, "I")

                                            If bagregado = False Then
                                                MsgBox("El total de los subproductos no es igual al requerido del producto padre", MsgBoxStyle.OkOnly)
                                                DgvComponente.Item(5, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.False)
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                Else
                                    ' If some substitutes are missing, column 16 takes the column
                                    ' 5 value only when it equals the parent requirement exactly.
                                    ' Otherwise nothing changes.
                                    If DgvComponente.Item(5, e.RowIndex).Value = nRequerido Then
                                        DgvComponente.Item(16, e.RowIndex).Value = FormatNumber(DgvComponente.Item(5, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.True, TriState.UseDefault)
                                    End If
                                End If

                            End If
                        Else

                            ' For rows not marked as substitutes, column 3 must equal column 6
                            ' unless the plan row in column 11 has bautor set. The message returns
                            ' without resetting the typed value.
                            If CDbl(DgvComponente.Item(3, e.RowIndex).Value) = CDbl(DgvComponente.Item(6, e.RowIndex).Value) = False Then

                                If CDbl(iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & DgvComponente.Item(11, e.RowIndex).Value, "I")) = 0 Then
                                    MsgBox("No se permite capturar un valor diferente al que aparece en el campo Requerido", , )
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If

                    Dim iValidaExistenciasNegativas As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' A value of 1 means stock may not go negative. The flag comes from the
                        ' company parameters table of each system.
                        iValidaExistenciasNegativas = iclsDevuelveDts.DevuelveValor("CBANOBLI01", "mgw10000", "", "I")
                    Else
                        iValidaExistenciasNegativas = iclsDevuelveDts.DevuelveValor("CBANOBLIGATORIOEXISTENCIA", "admParametros", "", "I")
                    End If

                    If iValidaExistenciasNegativas = 1 Then

                        ' Compares columns 4 and 8 of the current row rather than of e.RowIndex.
                        ' With 12 in column 4 and 10 in column 8 the edit is refused and column 5
                        ' is zeroed.
                        If CDbl(DgvComponente(4, DgvComponente.CurrentRow.Index).Value) > CDbl(DgvComponente(8, DgvComponente.CurrentRow.Index).Value) Then
                            MsgBox("No hay suficientes existencias para realizar esta operación")
                            Me.DgvComponente.Item(5, DgvComponente.CurrentRow.Index).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.UseDefault)
                            Exit Sub
                        End If

                    End If

                    ' Mode 2 from configuration ident 42 ends in the Exit Sub below whatever
                    ' happens inside, so the later suggested and required checks run only in other
                    ' modes.
                    If CDbl(iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=" & 42 & " AND ctipodoc=" & 102, "S").Trim) = 2 Then
                        ' Rows tagged "SP" in column 18 must have their amount split among
                        ' substitute rows, so column 16 is zeroed.
                        If Me.DgvComponente.Item(18, DgvComponente.CurrentRow.Index).Value = "SP" Then

                            MsgBox("Se debe de distribuir la cantidad requerida en sus materias sustitutas")
                            DgvComponente.Item(16, e.RowIndex).Value = (FormatNumber("0", OdbConnection.iDecimalesUnidades, TriState.True, , ))
                            Exit Sub

                        End If
                        ' A zero result from totalLista copies column 7 into 9 and column 8 into
                        ' 10, skipping the order authorization lookup.
                        If totalLista(Me.DgvComponente.Item(0, e.RowIndex).Value, Me.DgvComponente.Item(20, e.RowIndex).Value, Me.DgvComponente.Item(5, e.RowIndex).Value, Me.DgvComponente.Item(6, e.RowIndex).Value) = 0 Then
                            Me.DgvComponente.Item(9, e.RowIndex).Value = FormatNumber(DgvComponente.Item(7, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.False)
                            Me.DgvComponente.Item(10, e.RowIndex).Value = FormatNumber(DgvComponente.Item(8, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        Else
                            Dim enlaceTabla As String
                            Dim Where As String
                            Dim cadOrden As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                enlaceTabla = "planea_produccion PP INNER JOIN mgw10005 M05 ON PP.idprodu01=M05.cidprodu01"
                                Where = "WHERE ccodigop01='"
                            Else
                                enlaceTabla = "planea_produccion PP INNER JOIN admproductos M05 ON PP.idprodu01=M05.cidproducto"
                                Where = "WHERE CCODIGOPRODUCTO='"
                            End If

                            ' When the order text in CmbOrdPro contains "_", the fragment is
                            ' inserted inside LTRIM(RTRIM(tipodoc...)), so the key becomes
                            ' tipodoc+'_'+seriedoc and can match series-qualified order text.
                            If Me.CmbOrdPro.Text.Contains("_") Then
                                cadOrden = "+'_'+seriedoc"
                            Else
                                cadOrden = ""
                            End If
                            ' An empty "sustituto" cell checks authorization for the row's own
                            ' code from column 0. Otherwise the substitute's code is checked.
                            If Me.DgvComponente.Item("sustituto", e.RowIndex).Value = "" Then
                                ' If the product's bautor for this order is true, columns 15→16
                                ' and 14→9 are copied. If not, column 7 is zeroed and column 3 is
                                ' rebuilt from column 2.
                                If iclsDevuelveDts.DevuelveValor("bautor", enlaceTabla, Where & Convert.ToString(Me.DgvComponente.Item(0, e.RowIndex).Value).Replace("'", "''") & "' and ltrim(rtrim(str(orden)+folio))+'->'+LTRIM(RTRIM(tipodoc" & cadOrden & "))='" & CmbOrdPro.Text.Replace("'", "''") & "'", "S") Then
                                    Me.DgvComponente.Item(16, e.RowIndex).Value = FormatNumber(DgvComponente.Item(15, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.True, TriState.UseDefault)
                                    Me.DgvComponente.Item(9, e.RowIndex).Value = FormatNumber(DgvComponente.Item(14, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.False, , TriState.UseDefault)
                                Else
                                    MsgBox("Has superado la cantidad requerida en los productos sustitutos", , )
                                    Me.DgvComponente.Item(7, e.RowIndex).Value = FormatNumber("0", OdbConnection.iDecimalesUnidades, TriState.False, , )
                                    Me.DgvComponente.Item(3, e.RowIndex).Value = FormatNumber(DgvComponente.Item(2, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.UseDefault)
                                End If
                            Else
                                ' For a substitute, success copies 17→18 and 4→5, and failure
                                ' zeroes column 20 and resets column 6 from column 5.
                                If iclsDevuelveDts.DevuelveValor("bautor", enlaceTabla, Where & Me.DgvComponente.Item("sustituto", e.RowIndex).Value & "' and ltrim(rtrim(str(orden)+folio))+'->'+LTRIM(RTRIM(tipodoc" & cadOrden & "))='" & CmbOrdPro.Text.Replace("'", "''") & "'", "S") Then
                                    Me.DgvComponente.Item(18, e.RowIndex).Value = FormatNumber(DgvComponente.Item(17, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.UseDefault)
                                    Me.DgvComponente.Item(5, e.RowIndex).Value = FormatNumber(DgvComponente.Item(4, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.False)
                                Else
                                    MsgBox("Has superado la cantidad requerida en los productos sustitutos", , )
                                    Me.DgvComponente.Item(20, e.RowIndex).Value = FormatNumber("0", OdbConnection.iDecimalesUnidades, TriState.False, , TriState.UseDefault)
                                    Me.DgvComponente.Item(6, e.RowIndex).Value = FormatNumber(DgvComponente.Item(5, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.False, , TriState.UseDefault)
                                End If
                            End If
                        End If
                        Exit Sub
                    End If

                    ' A suggested amount (column 9) below the required one (column 7) is checked
                    ' against the plan row, then the method returns either way.
                    If (CDbl(DgvComponente.Item(9, e.RowIndex).Value) < CDbl(DgvComponente.Item(7, e.RowIndex).Value)) Then
                        Dim cModuloValida As String = Nothing
                        If sSerie = 1 Then
                            ' sSerie selects the source: planea_produccion by the id in column 11
                            ' when it is 1, otherwise planeaseries by the id in column 30.
                            cModuloValida = iclsDevuelveDts.DevuelveValor("Bautor", "planea_produccion", "WHERE ident=" & DgvComponente.Item(11, e.RowIndex).Value, "S")
                        Else
                            cModuloValida = iclsDevuelveDts.DevuelveValor("Bautor", "planeaseries", "WHERE ident=" & DgvComponente.Item(30, e.RowIndex).Value, "S").Trim
                        End If

                        ' Only the exact text "False" zeroes column 17. Any other result leaves
                        ' the row unchanged.
                        If cModuloValida = "False" Then
                            MsgBox("La cantidad sugerida es mayor a lo requerido", vbInformation)
                            Me.DgvComponente.Item(17, e.RowIndex).Value = FormatNumber("0", OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.True, TriState.False)
                        End If
                        Exit Sub
                    End If

                    ' Column 28 equal to zero ends processing here.
                    If DgvComponente.Item(28, e.RowIndex).Value = 0 Then
                        Exit Sub
                    End If


                    ' Processing also ends when column 19 exceeds column 12.
                    If CDbl(DgvComponente.Item(19, e.RowIndex).Value) > CDbl(DgvComponente.Item(12, e.RowIndex).Value) Then
                        Exit Sub
                    End If

                    ' For "P-Mz" rows, the share supplied (column 22) over the total (column 11)
                    ' is applied to later rows whose column 0 equals this row's column 1. With 25
                    ' of 100 supplied, that is 25%, and a later row with 40 in column 23 gets 10
                    ' in column 17.
                    If DgvComponente.Item(11, e.RowIndex).Value.ToString.Contains("P-Mz") Then
                        Dim nTotalCant As Double = DgvComponente.Item(11, e.RowIndex).Value
                        Dim ncantSurtido As Double = DgvComponente.Item(22, e.RowIndex).Value
                        Dim nPorcentaje As Double
                        nPorcentaje = (ncantSurtido * 100) / nTotalCant
                        Dim cCodProd As String = DgvComponente.Item(1, e.RowIndex).Value
                        Dim y As Integer = e.RowIndex + 1
                        For i As Integer = y To Me.DgvComponente.RowCount - 2
                            If cCodProd = Me.DgvComponente.Item(0, i).Value Then
                                Me.DgvComponente.Item(17, i).Value = FormatNumber(((nPorcentaje / 100) * DgvComponente.Item(23, i).Value), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                            End If
                        Next
                    Else
                        ' DarkSalmon rows keep their column 2 value. Other rows get column 2
                        ' copied from column 3.
                        If DgvComponente.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.DarkSalmon Then
                            Exit Sub
                        End If
                        Me.DgvComponente.Item(2, e.RowIndex).Value = (FormatNumber(DgvComponente.Item(3, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, , , ))
                    End If


                Else
                    Dim nSalidas As Double
                    ' For non-"Salida" movements, Salida_act is read from the plan row whose id is
                    ' in column 21.
                    nSalidas = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & DgvComponente.Item(21, e.RowIndex).Value, "S").Trim

                    ' Nothing may come back for an order with no recorded exits, so column 13 is
                    ' reset.
                    If nSalidas = 0 Then
                        MsgBox("Lo sentimos no se puede ingresar materia prima ya que no hay salidas de este material de esta orden ", MsgBoxStyle.OkOnly, )
                        DgvComponente.Item(13, e.RowIndex).Value = "0.00"
                        Exit Sub
                    Else
                        ' With 3 recorded exits and 5 in column 8, the first test applies. If
                        ' column 5 holds 4 and column 2 holds 6, then 6 < 4 + 3, so the message
                        ' shows and column 4 is reset.
                        If nSalidas < DgvComponente.Item(8, e.RowIndex).Value Then
                            If DgvComponente.Item(2, e.RowIndex).Value < CDbl(DgvComponente.Item(5, e.RowIndex).Value) + nSalidas Then


                                MsgBox("Lo devuelto es mayor a lo requerido la cantidad sugerida para la Devolucion es: " & CDbl(DgvComponente.Item(6, e.RowIndex).Value) - nSalidas, MsgBoxStyle.Critical)
                                DgvComponente.Item(4, e.RowIndex).Value = "0.00"
                            End If
                        Else
                            If CDbl(DgvComponente.Item(2, e.RowIndex).Value) < CDbl(DgvComponente.Item(5, e.RowIndex).Value) Then
                                MsgBox("No se puede devolver mas de los requerido")
                                DgvComponente.Item(10, e.RowIndex).Value = "0.00"
                            End If

                        End If
                    End If
                    ' Runs for every non-"Salida" edit that gets past the zero-exits check, even
                    ' after a warning.
                    DgvComponente.Item(3, e.RowIndex).Value = FormatNumber(DgvComponente.Item(6, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.UseDefault)
                End If


            ElseIf e.ColumnIndex = 16 Then
                'Else--------------------if debia tener pero si lo cambio se sustituira en pollo
                Dim cAlmacen As String = Nothing

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Builds the "cidalmacen=" filter used below from the warehouse code. AdminPAQ
                    ' reads it from column 15 and LORLEREL from column 22. Any other system leaves
                    ' cAlmacen as Nothing.
                    cAlmacen = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE Ccodigoa01='" & Me.DgvComponente.Item(15, e.RowIndex).Value & "'", "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    cAlmacen = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE Ccodigoalmacen='" & Me.DgvComponente.Item(22, e.RowIndex).Value & "'", "S").Trim
                Else
                    'De SAE
                End If


                Dim CantExistenciasMP As Decimal
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Dim nProd As String
                    nProd = iclsDevuelveDts.DevuelveValor("Cidprodu01", "mgw10005", "WHERE Ccodigop01='" & Convert.ToString(Me.DgvComponente.Item(1, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim
                    ' For AdminPAQ the product id comes from column 1, and ExistenciasAdmin
                    ' computes the stock for that product and warehouse filter.
                    CantExistenciasMP = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(nProd, cAlmacen), iDecimal, , , )
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Dim nIdProducto As Integer
                    nIdProducto = iclsDevuelveDts.DevuelveValor("Cidproducto", "admProductos", "WHERE Ccodigoproducto='" & Convert.ToString(Me.DgvComponente.Item(0, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim
                    ' Stock is the sum of movements up to dtpfechaMov. cAfectaExistencia 1 adds
                    ' units, 2 subtracts them, and anything else adds 0. Only inventory-affecting
                    ' movements in the warehouse count, so receipts of 10 and 4 with an issue of 3
                    ' give 11.
                    CantExistenciasMP = FormatNumber(iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )", "admMovimientos", "where cIdProducto=" & nIdProducto & " And (cAfectadoInventario = 1) and cfecha<='" & dtpfechaMov.Value.ToString("yyyyMMdd") & "' and " & cAlmacen, "I"), OdbConnection.iDecimalesUnidades, , , )
                Else

                End If

                Dim intIdOrden As Integer
                Dim dtsOrden As DataTable
                ' Column 29 may carry a suffix after "-". For "125-3" the order id is 125, and a
                ' value without "-" is converted whole.
                If Me.DgvComponente.Item(29, e.RowIndex).Value.ToString.Contains("-") Then
                    intIdOrden = CInt(Me.DgvComponente.Item(29, e.RowIndex).Value.ToString.Substring(0, Me.DgvComponente.Item(29, e.RowIndex).Value.ToString.IndexOf("-")))
                Else
                    intIdOrden = CInt(Me.DgvComponente.Item(29, e.RowIndex).Value)
                End If
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Each query returns the product's base unit and the order's unit in the first
                    ' two columns, which the comparison below relies on.
                    dtsOrden = iclsDevuelveDts.DevuelveDTS("cidunida01,unidad", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01", "WHERE ident=" & intIdOrden, 0).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtsOrden = iclsDevuelveDts.DevuelveDTS("CIDUNIDADBASE,unidad", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01 = admProductos.cidproducto", "WHERE ident=" & intIdOrden, 0).Tables(0)
                Else
                    'DE SAE
                    dtsOrden = iclsDevuelveDts.DevuelveDTS("engRefCombo.ComboID, planea_produccion.unidad", "planea_produccion INNER JOIN orgProduct ON planea_produccion.idprodu01 = orgProduct.ProductID inner join engRefCombo on orgProduct.Unit = engRefCombo.ItemValue", "WHERE ident=" & intIdOrden, 5).Tables(0)
                End If
                ' Only the first row of dtsOrden is compared. Equal units skip the per-product
                ' conversion factor.
                If dtsOrden(0).Item(0) <> dtsOrden(0).Item(1) Then
                    Dim factconv As String = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & Me.DgvComponente.Item(2, e.RowIndex).Value & "'", "S")

                    If factconv <> "NULL" Then
                        ' Stock is divided by the unit factor keyed by the code in column 2. A
                        ' factor of 12 turns 24 units into 2.
                        Dim nCantidad As Double = FormatNumber((1 / CDbl(factconv) * Convert.ToDouble(CantExistenciasMP)), iDecimal, True, False, True)
                        CantExistenciasMP = nCantidad
                    ElseIf iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=" & 42 & " and ctipodoc=" & 102, "S") = 2 Then
                        Dim nfactconv As Decimal
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            nfactconv = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOP01='" & Convert.ToString(Me.DgvComponente.Item(0, e.RowIndex).Value).Replace("'", "''") & "'", "I")
                        Else

                            nfactconv = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOPRODUCTO='" & Me.DgvComponente.Item(20, e.RowIndex).Value & "'", "I")
                        End If
                        ' A zero or negative factor leaves the stock unconverted and avoids
                        ' dividing by zero.
                        If nfactconv > 0 Then
                            Dim auxCantExistenciasMP As Decimal = FormatNumber(CantExistenciasMP / nfactconv, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
                            CantExistenciasMP = auxCantExistenciasMP
                        End If
                    End If
                Else
                    ' Even with equal units, mode 2 still converts through the parent product's
                    ' factor when one is greater than zero.
                    If iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=" & 42 & " and ctipodoc=" & 102, "S") = 2 Then

                        Dim nfactconv As Double
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            nfactconv = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOP01='" & Convert.ToString(Me.DgvComponente.Item(0, e.RowIndex).Value).Replace("'", "''") & "'", "I")
                            If nfactconv > 0 Then
                                nfactconv = FormatNumber(1 / nfactconv * Convert.ToDouble(CantExistenciasMP), iDecimal, True, False, False)
                                CantExistenciasMP = nfactconv
                            End If
                        Else

                            ' In this branch the substitute code comes from column 13 rather than
                            ' column 0.
                            nfactconv = iclsDevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where CCODIGOPRODUCTO='" & Me.DgvComponente.Item(13, e.RowIndex).Value & "'", "I")
                            If nfactconv > 0 Then
                                nfactconv = FormatNumber(1 / nfactconv * Convert.ToDouble(CantExistenciasMP), iDecimal, TriState.UseDefault, TriState.True, TriState.UseDefault)
                                CantExistenciasMP = nfactconv
                            End If
                        End If

                    End If
                End If
                ' Other systems never write column 17, so the computed stock is discarded for
                ' them.
                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    DgvComponente.Item(17, e.RowIndex).Value = FormatNumber(CantExistenciasMP, OdbConnection.iDecimalesUnidades, , , TriState.False)

                End If
            End If
        Catch ex As Exception
            ' Any failed conversion or lookup ends the edit here with its message, and cells
            ' changed before the failure keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
