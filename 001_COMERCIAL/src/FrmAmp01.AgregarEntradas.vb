' Moves the component rows of DgvComponente into DgvEntradas as entry lines for the production
' order shown in the form, then clears the component grid and code fields. When configuration
' requires it, the parent product's order is first checked in planea_produccion, and the whole
' move is cancelled if that check fails. Each component row is then accepted, merged into an
' existing entry line, expanded into one line per matching entry in OdbConnection.lstCapas, or
' added as a single line, depending on quantities, order data and the product's control value.
' Rows that are not accepted may instead have their movement id queued in lIdentMov.
Partial Public Class FrmAmp01
    Inherits Form

    ''' <summary>
    ''' Every query here builds its SQL by concatenation, doubling single quotes in user text; any
    ''' exception ends the method through the Catch, which leaves the lines already added in
    ''' DgvEntradas and skips the clearing at the end.
    ''' </summary>
    Private Sub agregar()
        Dim iIdProd As Integer
        Dim exist As Integer
        Try
            ' With nothing to move, the message is shown and the method returns before any
            ' database query runs.
            If DgvComponente.RowCount = 0 Then
                ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "No hay datos que agregar", 6)
                picMsg.Focus()
                Exit Sub
            End If

            ' The substitute check runs only when this configuration value is true; iIdProd is
            ' passed to buscarSusti and then used as the product id filter below.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S") Then
                If Me.buscarSusti(iIdProd) Then

                    ' Both branches build the same key, orden and folio trimmed, then "->" and
                    ' tipodoc, plus "_" and seriedoc when the series is present, e.g. orden 15,
                    ' folio "A", tipodoc "OP", no series gives "15A->OP", and series "X" gives
                    ' "15A->OP_X"; AdminPAQ uses iif where the other database uses CASE WHEN.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Dim bProd As Boolean = iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "where iif(seriedoc='' or seriedoc IS NULL,RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & txtOrdProd.Text.Replace("'", "''") & "' and idprodu01=" & iIdProd, "I")
                        ' A false bautor stops the whole method before any row is moved, so the
                        ' component grid stays filled for correction.
                        If Not bProd Then
                            MsgBox("El total de los subproductos no es igual al requerido del producto padre", MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If
                    Else
                        Dim bProd As Boolean = iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END = '" & txtOrdProd.Text.Replace("'", "''") & "' and idprodu01=" & iIdProd, "I")
                        If Not bProd Then
                            MsgBox("El total de los subproductos no es igual al requerido del producto padre", MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If
                    End If

                End If
            End If
            ' Column 11 holds the required quantity that column 10 is compared against and that is
            ' reused when merging into an existing entry line.
            For i As Integer = 0 To DgvComponente.RowCount - 1
                Dim Req As Double = DgvComponente.Item(11, i).Value
                Dim bExistCap As Boolean = DgvComponente.Item(9, i).Value.ToString.Contains("-")
                Dim idOrden As Integer
                If bExistCap Then
                    ' When column 9 contains a dash, the order id is the prefix of column 2 whose
                    ' length is the dash position in column 9, e.g. column 9 "12-3" has the dash
                    ' at 2, so the first two characters of column 2 are taken.
                    idOrden = DgvComponente.Item(2, i).Value.ToString.Substring(0, CInt(DgvComponente.Item(9, i).Value.ToString.IndexOf("-")))
                Else
                    idOrden = DgvComponente.Item(2, i).Value
                End If
                ' A row whose order has bautor set is accepted even when column 10 is below the
                ' requirement.
                Dim esProd As Boolean = iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & idOrden, "S")

                If DgvComponente.Item(10, i).Value >= Req Or esProd Then
                    ' Accepted rows with a zero or negative column 6 quantity are skipped without
                    ' any entry line.
                    If CDbl(DgvComponente.Item(6, i).Value) > 0 Then
                        ' exist, declared in this method and passed here, is used as the
                        ' DgvEntradas row index when the required quantity is positive.
                        Dim Reque As Double = buscaRequerido(DgvComponente.Item(0, i).Value, TxtCodigo.Text, CmbOrdPro.Text, DgvComponente(12, i).Value, exist, 0)
                        If Reque > 0 Then
                            ' Merging replaces the quantity cell with column 11 plus the returned
                            ' amount, e.g. 5 plus 3 gives 8, instead of adding a second line.
                            DgvEntradas.Item(2, exist).Value = DgvComponente.Item(11, i).Value + Reque
                        Else
                            Dim SubRep As String = Nothing
                            Dim OP As String = Nothing
                            If bMoldeInt Then
                                Dim origen As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident =3 AND ctipodoc = 1000", "S").Trim()
                                ' The sub-order is the text before the first occurrence of origen,
                                ' e.g. "120MX5" with origen "MX" gives "120"; if origen is absent,
                                ' IndexOf returns -1 and Mid throws, ending in the Catch.
                                Dim subOrden As String = Mid(CmbOrdPro.Text, 1, CmbOrdPro.Text.IndexOf(origen))
                                ' Long.Parse throws on a non-numeric prefix, which also ends the
                                ' method through the Catch.
                                Dim iSubOrden As Long = Long.Parse(subOrden.Trim())
                                Dim dtsOrdenes As DataTable = iclsDevuelveDts.DevuelveDTS("ALLTRIM(STR(orden) + folio)", "planea_produccion", "WHERE orden=" & iSubOrden & " AND padre='0'", 0).Tables(0)
                                For j As Integer = 0 To dtsOrdenes.Rows.Count - 1
                                    ' SubRep becomes a comma list of the order+folio keys of the
                                    ' top-level rows (padre '0') of that sub-order, and the
                                    ' trailing comma is cut next.
                                    SubRep = SubRep & dtsOrdenes(j)(0).ToString.Trim() & ","
                                Next j
                                SubRep = Mid(SubRep, 1, Len(SubRep) - 1)


                                ' OP collects, comma separated, the planea_produccion idents of
                                ' that sub-order whose product code matches this component.
                                dtsOrdenes = iclsDevuelveDts.DevuelveDTS("ident", "planea_produccion INNER JOIN Mgw10005 ON planea_produccion.idprodu01 = Mgw10005.Cidprodu01",
                                                                       "WHERE orden=" & iSubOrden & " AND Ccodigop01='" & Convert.ToString(DgvComponente.Item(0, i).Value).Replace("'", "''") & "'").Tables(0)
                                For j As Integer = 0 To dtsOrdenes.Rows.Count - 1
                                    OP = OP & dtsOrdenes(j)(0).ToString.Trim() & ","
                                Next j
                                ' OP stays Nothing when no ident was found, so the trim only runs
                                ' on a non-empty list.
                                If Len(OP) > 0 Then OP = Mid(OP, 1, Len(OP) - 1)
                            Else
                                ' Without bMoldeInt, the combo text and the component's column 5
                                ' are used directly.
                                SubRep = CmbOrdPro.Text
                                OP = DgvComponente.Item(5, i).Value
                            End If
                            Dim existProd As String
                            ' The control value comes from mgw10005 under AdminPAQ and from
                            ' admProductos otherwise, looked up by the component code.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                existProd = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005",
                                  "where ccodigop01='" & Convert.ToString(DgvComponente.Item(0, i).Value).Replace("'", "''") & "'", "I")
                            Else
                                existProd = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos",
                                 "where CCODIGOPRODUCTO='" & Convert.ToString(DgvComponente.Item(0, i).Value).Replace("'", "''") & "'", "I")
                            End If

                            ' The listed control values each add one line per matching lstCapas
                            ' entry; they differ only in the quantity and in which component
                            ' columns fill the fourth and tenth cells.
                            If existProd = 4 Then
                                Dim dAcumSerie As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    ' An entry matches when its code equals the component code and
                                    ' its uppercased order equals txtOrdProd.Text as typed, so
                                    ' lowercase text in that box never matches.
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value Then
                                            With DgvEntradas.Rows

                                                ' Value 4 lines always carry quantity 1, so each
                                                ' matching entry yields a one-unit line.
                                                .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, 1, DgvComponente.Item(2, i).Value,
                                                    SubRep, TxtCodigo.Text, DgvComponente.Item(3, i).Value, DgvComponente.Item(4, i).Value,
                                                    OP, DgvComponente.Item(0, i).Value, sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                            End With
                                            dAcumSerie = OdbConnection.lstCapas.Item(j).sCostoCapa
                                            ' The entry is linked to its line by storing the
                                            ' grid's row count right after the add.
                                            OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                        End If
                                    End If
                                Next
                            ElseIf existProd = 17 Then
                                Dim dAcumPieza As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            ' From here on the quantity of each added line is the
                                            ' entry's dUnidades rather than a grid cell.
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades,
                                                 DgvComponente.Item(5, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(9, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumPieza = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            ElseIf existProd = 9 Then
                                Dim dAcumGrupo As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades, DgvComponente.Item(1, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente.Item(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(0, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumGrupo = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            ElseIf existProd = 28 Then
                                Dim dAcumComple As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades, DgvComponente.Item(4, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente.Item(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(8, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumComple = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            ElseIf existProd = 12 Then
                                Dim dAcumComple As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades, DgvComponente.Item(5, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(6, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumComple = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            ElseIf existProd = 20 Then
                                Dim dAcumComple As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades, DgvComponente.Item(6, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(8, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumComple = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            ElseIf existProd = 25 Then
                                Dim dAcumCapa As Double = Nothing
                                For j As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                    If OdbConnection.lstCapas.Item(j).sCodigoP = DgvComponente.Item(0, i).Value And UCase(OdbConnection.lstCapas.Item(j).sOrdProd) = txtOrdProd.Text Then
                                        With DgvEntradas.Rows
                                            .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, OdbConnection.lstCapas.Item(j).dUnidades, DgvComponente.Item(1, i).Value, SubRep,
                                                TxtCodigo.Text, DgvComponente(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(0, i).Value,
                                                sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                        End With
                                        dAcumCapa = OdbConnection.lstCapas.Item(j).sCostoCapa
                                        OdbConnection.lstCapas.Item(j).iPartida = DgvEntradas.Rows.Count * 1
                                    End If
                                Next
                            Else

                                ' Any other control value adds exactly one line with the column 6
                                ' quantity and ignores lstCapas.
                                With DgvEntradas.Rows
                                    .Add(DgvComponente.Item(0, i).Value, DgvComponente.Item(1, i).Value, DgvComponente.Item(6, i).Value, DgvComponente.Item(1, i).Value, SubRep,
                                                    TxtCodigo.Text, DgvComponente.Item(3, i).Value, DgvComponente.Item(4, i).Value, OP, DgvComponente.Item(0, i).Value, sSerMov, DgvComponente.Item(12, i).Value, DgvComponente("cObserv", i).Value)
                                End With

                            End If
                        End If
                    End If
                Else

                    ' Rows not accepted are only recorded when this configuration value is 2 and
                    ' column 3 reads "SP", in which case their column 16 id is appended to
                    ' lIdentMov.
                    If CDbl(iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 AND ctipodoc=102", "S").Trim) = 2 Then
                        If DgvComponente.Item(3, i).Value = "SP" Then
                            lIdentMov.Add(DgvComponente(16, i).Value)
                        End If
                    End If


                End If
            Next
            ' Clearing happens only after every row has been processed without an exception, so
            ' the same components cannot be moved twice.
            DgvComponente.Rows.Clear()
            TxtCodigo.Text = ""
            txtDescComp.Text = ""
        Catch exc As Exception
            ' The error text is the only feedback; no rollback of added entry lines or changed
            ' lstCapas entries takes place.
            MessageBox.Show(exc.Message)
        Finally

        End Try
    End Sub
End Class
