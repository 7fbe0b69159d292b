' Splits an entered amount across production-order movements in proportion to their captured cost
' times units, or to their units alone. The click handler first selects production-plan rows by
' folio range, by date range or from a hand-picked list. For each plan row it then finds the
' movements on type-32 documents whose extra text equals the plan row's folio text and whose
' product matches, and adds one grid row per movement. While rows are added it keeps a running
' total of their weights, and a second pass turns each weight into a share, with the last row
' taking whatever remains. Queries and literals are written in two dialects, chosen by
' OdbConnection.sTipoSistema, and the two helper functions format numbers and quoted text for
' whichever dialect is active.
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole calculation on one click: validation, the plan-row query, one movement query
    ''' per plan row, then the share pass. Any exception in these steps ends the work with its
    ''' message shown, and rows already added to the grid stay. Examples are a FormatException from
    ''' NumeroSql or a failed conversion of the amount text.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click

        Dim vCriterio As String
        Dim vFechaI As Date
        Dim vFechaF As Date
        Dim dts As DataTable
        Dim dtsdocs As DataTable
        ' Sum of the weights of all grid rows, and the divisor of every share.
        Dim Sumatotal As Double

        CON10.AbrirBD()
        ''proporción
        Try
            Dim vIdConcepto As String
            vIdConcepto = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
            Dim cadfolioini, CadFolioFin As String

            cadfolioini = cmbFolioInicio.Text : CadFolioFin = cmbFolioFin.Text

            ' The folio text ("9081A->OP") starts with the order number, its leading digits (Val reads "5501D01" as 55010).
            cadfolioini = NumeroSql(Val(ClsFuncionesTK.NumeroDeOrden(cadfolioini)))
            ' Val never fails, so text with no leading digits becomes order 0. NumeroSql then
            ' writes the number with a dot as the decimal separator, whatever the user's culture.
            CadFolioFin = NumeroSql(Val(ClsFuncionesTK.NumeroDeOrden(CadFolioFin)))

            ''validar texto vacío
            If txtImporte.Text = "" Then
                ' Only an empty amount is caught here. Text that is not a number passes this check
                ' and fails later, in the share division.
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Debes de introducir el importe a Prorratear!!!", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                LblInfo.Focus()
                Me.PnlRango.Visible = True : Me.pnlMenu.Enabled = True : Me.grbDocto.Enabled = True : Me.grbProrra.Enabled = True
                Exit Sub
            End If
            '' Fin de validar
            vCriterio = Nothing
            ' Going through a short-date string drops the time of day, so both bounds become
            ' midnight values.
            vFechaI = CDate(FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate))
            vFechaF = CDate(FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate))
            If rdbFolio.Checked = True Then
                ' The folio range is inclusive at both ends.
                vCriterio = "WHERE seccion=1 AND padre='0' and ent_prod>0 and (orden>=" & cadfolioini & " and orden<=" & CadFolioFin & ")"
            ElseIf rdbFecha.Checked = True Then 'si está con opcion de fecha
                If OdbConnection.sTipoSistema = "AdminPAQ" Then 'Pregunta si el sistema es AdminPAQ para buscar las fechas de acuerdo a microsip
                    ' For AdminPAQ, dates are written as FoxPro strict date literals, {^...}. The
                    ' other back end gets quoted date strings.
                    vCriterio = "WHERE seccion=1 and bcierrecos=0 AND padre='0' and ent_prod>0 and cfechaex01 between" & vFechaI.ToString("{^yyyy/MM/dd}") & " and " & vFechaF.ToString("{^yyyy/MM/dd}")
                Else
                    vCriterio = "WHERE seccion=1 and bcierrecos=0 AND padre='0' and ent_prod>0 and cfechaex01 between '" & vFechaI.ToString("yyyy/MM/dd") & "' and '" & vFechaF.ToString("yyyy/MM/dd") & "'"
                End If

            ElseIf rdbLibre.Checked = True Then 'si está con opcion libre
                If Me.dgvDestino.RowCount > 0 Then ''Verificamos que no esté vacío
                    For iCont As Integer = 0 To Me.dgvDestino.RowCount - 1
                        ' Each selected destination adds the id from its column 1 as "ident=n OR
                        ' ".
                        vCriterio = vCriterio & "ident=" & NumeroSql(dgvDestino.Item(1, iCont).Value) & " OR "
                    Next
                    ' Cutting the last three characters removes "OR " and leaves a trailing space.
                    ' For ids 5 and 7, "ident=5 OR ident=7 OR " becomes "ident=5 OR ident=7 ",
                    ' which the next line wraps in parentheses.
                    vCriterio = vCriterio.Substring(0, vCriterio.Length - 3)
                    vCriterio = "WHERE seccion=1 AND padre='0' and ent_prod>0 and (" & vCriterio & ")"
                Else
                    MsgBox("No existe ningún elemento seleccionado")
                    ' With no destinations chosen, the handler leaves without touching the grid.
                    Exit Sub
                End If
            End If
            ' Date mode builds its own filters instead of vCriterio. One query takes plan rows of
            ' type P, filtered by the date of their type-2 document. The other takes plan rows of
            ' type OP, filtered by the text date in transacciodocto.
            If rdbFecha.Checked = True Then ''Si está seleccionado el rdbFecha se buscan los movimientos de planea con esas fechas en las ordenes de producción
                Dim dtOP As DataTable

                If OdbConnection.sTipoSistema = "AdminPAQ" Then ''Si es AdminPaq
                    dtOP = iCLSdevuelveDts.DevuelveDTS("IIF((seriedoc='' or seriedoc=NULL),TRIM(STR(orden)+folio)+'->'+TRIM(tipodoc),TRIM(STR(orden))+TRIM(folio)+'->'+TRIM(tipodoc)+'_'+TRIM(seriedoc)) as folio,ent_prod,CCODIGOP01,M05.CNOMBREP01,M05.CIDPRODU01", "planea_produccion PP inner join MGW10005 M05 on PP.idprodu01=M05.CIDPRODU01 inner join MGW10008 M08 on PP.orden=M08.CFOLIO", "WHERE seccion=1 and bcierrecos=.F. AND padre='0' and ent_prod>0 and CIDDOCUM02=2 and PP.tipodoc='P' and M08.CFECHA BETWEEN " & vFechaI.ToString("{^yyyy/MM/dd}") & " and " & vFechaF.ToString("{^yyyy/MM/dd}"), 0).Tables(0)
                    ' Here the date in transacciodocto is text. The FoxPro expression swaps its
                    ' first two two-character fields before CTOD reads it, while the SQL branch
                    ' parses it with style 103 (day/month/year).
                    dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',ALLTRIM(STR(orden)+PP.folio)+'->'+ALLTRIM(tipodoc),ALLTRIM(STR(orden)+PP.folio)+'->'+ALLTRIM(tipodoc)+'_'+ALLTRIM(seriedoc)) as folio,ent_prod,ccodigop01,M05.cnombrep01,M05.cidprodu01", "planea_produccion PP inner join MGW10005 M05 on PP.idprodu01=M05.CIDPRODU01 inner join transacciodocto TD on PP.orden=TD.FOLIO", "WHERE seccion=1 and bcierrecos=.F. AND padre='0' and ent_prod>0 and concep='OP' and PP.tipodoc='OP' AND CTOD(SUBSTR(fecha,4,2) + '/' + SUBSTR(fecha,1,2) + '/' + SUBSTR(fecha,7,4)) BETWEEN " & vFechaI.ToString("{^yyyy/MM/dd}") & " and " & vFechaF.ToString("{^yyyy/MM/dd}"), 0).Tables(0)
                Else
                    dtOP = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(PP.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ent_prod,M05.CCODIGOPRODUCTO,M05.CNOMBREPRODUCTO,M05.CIDPRODUCTO", "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO inner join admDocumentos M08 on PP.orden=M08.CFOLIO", "WHERE seccion=1 and bcierrecos=0 AND padre='0' and ent_prod>0 and CIDDOCUMENTODE=2 and PP.tipodoc='P' and convert(date,M08.CFECHA,103) between '" & vFechaI.ToString("yyyy/MM/dd") & "' and '" & vFechaF.ToString("yyyy/MM/dd") & "'", 0).Tables(0)
                    dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(PP.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ent_prod,M05.CCODIGOPRODUCTO,M05.CNOMBREPRODUCTO,M05.CIDPRODUCTO", "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO inner join transacciodocto TD on PP.orden=TD.folio", "WHERE seccion=1 and bcierrecos=0 AND padre='0' and ent_prod>0 and concep='OP' and PP.tipodoc='OP' and CONVERT(date,fecha,103) between '" & vFechaI.ToString("yyyy/MM/dd") & "' and '" & vFechaF.ToString("yyyy/MM/dd") & "'", 0).Tables(0)
                End If
                ' The table has no primary key, so Merge appends the type-P rows after the OP rows
                ' instead of matching them.
                dts.Merge(dtOP) ''Se añaden los datos dt, osea los movimientos de planea con fecha seleccionada
            Else ''Si se selecciona otro destino que no sea el de rdbFecha
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',ALLTRIM(STR(orden)+folio)+'->'+ALLTRIM(tipodoc),ALLTRIM(STR(orden)+folio)+'->'+ALLTRIM(tipodoc)+'_'+ALLTRIM(seriedoc)) as folio,ent_prod,ccodigop01,mgw10005.cnombrep01,mgw10005.cidprodu01", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01", vCriterio, 0).Tables(0)
                Else
                    ' Outside date mode, the plan rows come from a single query filtered by
                    ' vCriterio.
                    dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ent_prod,M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M5.CIDPRODUCTO", "planea_produccion inner join admProductos M5 on planea_produccion.idprodu01=M5.CIDPRODUCTO", vCriterio, 0).Tables(0)
                End If

            End If
            ' The grid is rebuilt from scratch on each click, and the weight total restarts at
            ' zero.
            Me.dgvProrrateo.Rows.Clear()
            Sumatotal = 0
            For i As Integer = 0 To dts.Rows.Count - 1
                Dim vCUnidades As Double : Dim vFolio As String = Nothing
                Dim vSerieDoc As String = Nothing
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Sorting by newest folio first sets the grid order. The row that takes the
                    ' remainder is therefore the oldest movement of the last plan row.
                    dtsdocs = iCLSdevuelveDts.DevuelveDTS("cidmovim01,CCOSTOCA01,mgw10008.ciddocum01,cfolio,CUNIDADES", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE mgw10010.ctextoex01=" & TextoSql(dts(i)(0).ToString.Trim) & " AND mgw10008.ciddocum02=32 AND cidprodu01=" & NumeroSql(dts(i)(4)) & " ORDER BY cfolio desc", 0).Tables(0)
                Else
                    dtsdocs = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO,CCOSTOCAPTURADO,M8.CIDDOCUMENTO,cfolio,CUNIDADES", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO", "WHERE M10.CTEXTOEXTRA1 =" & TextoSql(dts(i)(0).ToString.Trim) & " AND M8.CIDDOCUMENTODE=32 AND CIDPRODUCTO=" & NumeroSql(dts(i)(4)) & " ORDER BY cfolio desc", 1).Tables(0)
                End If
                ' A plan row with no matching movements adds no grid row, so it gets no share.
                For ii As Integer = 0 To dtsdocs.Rows.Count - 1 ''contamos los movimientos de la orden
                    vCUnidades = 0
                    ' This is always true inside the loop, because the loop only runs when rows
                    ' exist.
                    If dtsdocs.Rows.Count > 0 Then ''Validamos que hay más de 0 dtsdocs para no generar errores
                        ' Units are rounded to iNumDecimal and the string is converted back to
                        ' Double. As a result, both the weights and the total are built from
                        ' rounded values.
                        vCUnidades = FormatNumber(CDbl(dtsdocs(ii)(4)), iNumDecimal)
                        ' vFolio receives column 2, the document id, rather than the cfolio
                        ' column.
                        vFolio = dtsdocs(ii)(2)
                        vSerieDoc = dtsdocs(ii)(4)
                    End If
                    ' Column 4, the share, starts at zero and is filled by the loop below.
                    ' Columns 3 and 2 are the weights that loop reads, and column 9 keeps the
                    ' movement id.
                    Me.dgvProrrateo.Rows.Add(dts(i)(0).ToString.Trim, FormatNumber(CDbl(dtsdocs(ii)(1).ToString.Trim), iNumDecimal), FormatNumber(vCUnidades, iNumDecimal), FormatNumber((dtsdocs(ii)(1).ToString.Trim * vCUnidades), iNumDecimal), FormatNumber(0, iNumDecimal), dts(i)(2).ToString.Trim, dts(i)(3).ToString.Trim, vFolio, vSerieDoc, dtsdocs(ii)(0).ToString.Trim)
                    If rdbCosto.Checked = True Then ''Si es es el rdbCosto, el segunda operación depende del costo capturado (dtsdocs.Rows(ii)(1))
                        ' Cost mode adds the same rounded cost times units that the grid shows in
                        ' column 3, so the total matches the column the share pass reads.
                        Sumatotal += FormatNumber(dtsdocs(ii)(1).ToString.Trim * vCUnidades, iNumDecimal)
                    Else
                        Sumatotal += vCUnidades ''Se toma como la segunda operación, las unidades de almacen
                    End If
                Next

            Next
            Me.dgvProrrateo.PerformLayout()
            ' Holds the running sum of the shares given so far, and then the remainder for the
            ' last row.
            Dim ValorRestante As Double : ValorRestante = 0
            For Cont As Integer = 0 To dgvProrrateo.Rows.Count - 1
                Dim vValor As String
                If rdbCosto.Checked = True Then ''Si es por el rdbCosto 
                    vValor = CDbl(dgvProrrateo.Item(3, Cont).Value)
                    ' Share = amount / total × weight, rounded to iNumDecimal. Example: amount 100
                    ' with weights 1, 1 and 1 (total 3) at two decimals gives 33.33 and 33.33.
                    dgvProrrateo.Item(4, Cont).Value = FormatNumber(((txtImporte.Text / Sumatotal) * vValor), iNumDecimal)
                Else
                    dgvProrrateo.Item(4, Cont).Value = FormatNumber(((txtImporte.Text / Sumatotal) * CDbl(dgvProrrateo.Item(2, Cont).Value)), iNumDecimal)
                End If
                ' Every row except the last adds its rounded share to the running sum. The last
                ' row is overwritten with the amount minus that sum, so the shares add up exactly:
                ' in the example above the third row gets 100 − 66.66 = 33.34. With a single row,
                ' Rows.Count − 2 is −1, so that row takes the whole amount.
                If Cont <= dgvProrrateo.Rows.Count - 2 Then ''Se van sumando en un ciclo for los campos desde la posición 0 hasta <x> para no exceder el total
                    ValorRestante = ValorRestante + CDbl(dgvProrrateo.Item(4, Cont).Value)
                Else ''Se toma el último valor de la lista para no dejar que exceda a lo total
                    ValorRestante = txtImporte.Text - ValorRestante
                    dgvProrrateo.Item(4, Cont).Value = FormatNumber(ValorRestante, iNumDecimal)

                End If
            Next

            ' Re-enables the panels and groups. This line is reached only when no exception
            ' occurred.
            Me.PnlRango.Visible = True : Me.pnlMenu.Enabled = True : Me.grbDocto.Enabled = True : Me.grbProrra.Enabled = True

        Catch ex As Exception
            ' Any failure in the steps above lands here, and its message is the only feedback
            ' shown.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Formats a value as a SQL number with a dot as the decimal separator. Surrounding spaces are
    ''' trimmed, and the text must be a plain, optionally signed decimal. Thousands separators,
    ''' exponent forms, Nothing and DBNull (the last two become an empty string) make Decimal.Parse
    ''' throw. Decimal keeps the written scale, so "12.50" stays "12.50".
    ''' </summary>
    Private Function NumeroSql(valor As Object) As String
        Dim vTexto As String = Convert.ToString(valor, System.Globalization.CultureInfo.InvariantCulture).Trim
        Return Decimal.Parse(vTexto, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Wraps text in single quotes for the active back end. For AdminPAQ, each embedded quote
    ''' closes the literal and is added back through CHR(39), so a'b becomes 'a'+CHR(39)+'b'.
    ''' Otherwise the quote is doubled, giving 'a''b'. Passing Nothing throws.
    ''' </summary>
    Private Function TextoSql(valor As String) As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Return "'" & valor.Replace("'", "'+CHR(39)+'") & "'"
        End If
        Return "'" & valor.Replace("'", "''") & "'"
    End Function

End Class
