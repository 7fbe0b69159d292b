' Marks production-plan orders in planea_produccion as reopened, deactivated or activated,
' depending on the title text shown in lblTitulo. The click handler first gathers a list of order
' keys from one of three sources: a range between two combo boxes, a date range queried from the
' database, or the items of a destination list box. It then issues one UPDATE per key. Every query
' and update is written in two dialects: Visual FoxPro syntax when OdbConnection.sTipoSistema is
' "AdminPAQ", and SQL Server syntax otherwise. The two Literal helpers quote each key for the
' dialect in use, and the key text must match the expression each UPDATE rebuilds from orden,
' folio, tipodoc and seriedoc.
Imports System.Text

Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the key list, applies the update chosen by lblTitulo to each key, then restores the
    ''' menu buttons and calls llenarFiltros. Any exception is shown in a message box and skips the
    ''' rest of the Try block, including the button reset, while keys already updated stay updated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GC.Collect()

        Try
            Dim cadenaMenor() As Char = cmbAbrir1.Text.Trim().ToCharArray()
            Dim cadenaMayor() As Char = cmbAbrir2.Text.Trim().ToCharArray()

            Dim folio1 As New StringBuilder
            Dim folio2 As New StringBuilder
            Dim folio As New List(Of String)
            Dim seriedoc As String = ""
            Dim valor As String = "0"
            Dim dt As DataTable
            Dim dt2 As DataTable

            ' The upper bound of the folio range is the untrimmed text of cmbAbrir2, and when both
            ' combo texts are equal only that single key is used.
            Dim hltvar As String = cmbAbrir2.Text
            Select Case rdbFolioAct.Checked
                Case True
                    If cmbAbrir1.Text = hltvar Then
                        folio.Add(hltvar)
                    Else
                        ' Walks cmbAbrir1's items from its selected index but uses cmbAbrir2's
                        ' item count as the bound, so both combos are expected to hold the same
                        ' ordered list.
                        For y = cmbAbrir1.SelectedIndex To cmbAbrir2.Items.Count - 1
                            ' The comparison is between strings, not numbers. Items sorting before
                            ' the upper bound are added, and the first item that does not is added
                            ' too and ends the loop. Example: items "1A->OP", "2A->OP", "3A->OP",
                            ' start index 0, bound "2A->OP": "1A->OP" is added, then "2A->OP" is
                            ' added and the loop exits, giving two keys.
                            If hltvar > cmbAbrir1.Items(y).ToString Then
                                folio.Add(cmbAbrir1.Items(y).ToString.Trim)
                            Else
                                folio.Add(cmbAbrir1.Items(y).ToString.Trim)
                                Exit For
                            End If
                        Next

                    End If
                ' Covers both date mode and list mode, chosen by rdbFechaAct.
                Case Else
                    ' The picker values are formatted as dates only, so time of day plays no part
                    ' in the BETWEEN bounds.
                    If rdbFechaAct.Checked = True Then
                        Dim dtp1 As DateTime = Me.dtpFechaAct1.Value
                        Dim dtp2 As DateTime = Me.dtpFechaAct2.Value
                        ' FoxPro branch: {^yyyy/MM/dd} is a strict date literal and .T./.F. are
                        ' logical values, while "/" in the .NET format string becomes the current
                        ' culture's date separator. The text column fecha is rearranged by SUBSTR
                        ' from day/month/year to month/day/year order before CTOD converts it.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Each title runs two queries, one through transacciodocto rows with
                            ' concept 'OP' and one through the documents table with document type
                            ' 2, and both yield the same key expression. For example, orden 15,
                            ' folio "A", tipodoc "OP" gives "15A->OP", and with seriedoc "X" it
                            ' gives "15A->OP_X".
                            If lblTitulo.Text = "Abrir Órdenes de Producción" Then
                                dt = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bactiva=.F. and PP.bcierrecos=.T. and TD.concep='OP' AND CTOD(SUBSTR(fecha,4,2)+'/'+SUBSTR(fecha,1,2)+'/'+SUBSTR(fecha,7,4)) BETWEEN {^" & dtp1.ToString("yyyy/MM/dd") & "} AND {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)
                                dt2 = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join MGW10008 M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDO01", "where seccion=1 AND padre='0' and PP.bactiva=.F. and PP.bcierrecos=.T. and M08.CIDDOCUM02=2 and M08.CFECHA between {^" & dtp1.ToString("yyyy/MM/dd") & "} and {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)

                            ElseIf lblTitulo.Text = "Desactivar Órdenes de Producción" Then
                                ' "Desactivar" picks the same orders as "Abrir": rows with bactiva
                                ' false and bcierrecos true.
                                dt = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bcierrecos=.T. and PP.bactiva=.F. and TD.concep='OP' AND CTOD(SUBSTR(fecha,4,2)+'/'+SUBSTR(fecha,1,2)+'/'+SUBSTR(fecha,7,4)) BETWEEN {^" & dtp1.ToString("yyyy/MM/dd") & "} AND {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)
                                dt2 = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join MGW10008 M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDO01", "where seccion=1 AND padre='0' and PP.bcierrecos=.T. and PP.bactiva=.F. and M08.CIDDOCUM02=2 and M08.CFECHA between {^" & dtp1.ToString("yyyy/MM/dd") & "} and {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)

                            Else
                                ' Any other title selects orders whose bactiva is true, whatever
                                ' their bcierrecos value.
                                dt = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bactiva=.T. and TD.concep='OP' AND CTOD(SUBSTR(fecha,4,2)+'/'+SUBSTR(fecha,1,2)+'/'+SUBSTR(fecha,7,4)) BETWEEN {^" & dtp1.ToString("yyyy/MM/dd") & "} AND {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)
                                dt2 = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='' or seriedoc=NULL,ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc),ALLTRIM(str(orden,50))+ALLTRIM(PP.folio)+'->'+ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc))", "planea_produccion PP inner join MGW10008 M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDO01", "where seccion=1 AND padre='0' and PP.bactiva=.T. and M08.CIDDOCUM02=2 and M08.CFECHA between {^" & dtp1.ToString("yyyy/MM/dd") & "} and {^" & dtp2.ToString("yyyy/MM/dd") & "}").Tables(0)

                            End If
                        Else
                            ' SQL Server branch: CONVERT with style 103 reads fecha as dd/mm/yyyy,
                            ' and the bounds are passed as dd/MM/yyyy strings compared against
                            ' that date.
                            If lblTitulo.Text = "Abrir Órdenes de Producción" Then
                                dt = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bactiva=0 and PP.bcierrecos=1 and TD.concep='OP' and CONVERT(date,fecha,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                                dt2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join admDocumentos M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDOCUMENTO ", "where seccion=1 AND padre='0' and PP.bactiva=0 and PP.bcierrecos=1 and M08.CIDDOCUMENTODE=2 and CONVERT(date,M08.CFECHA,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                            Else
                                If lblTitulo.Text = "Desactivar Órdenes de Producción" Then
                                    dt = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bcierrecos=1 and PP.bactiva=0 and TD.concep='OP' and CONVERT(date,fecha,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                                    dt2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join admDocumentos M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDOCUMENTO ", "where seccion=1 AND padre='0' and PP.bcierrecos=1 and PP.bactiva=0 and M08.CIDDOCUMENTODE=2 and CONVERT(date,M08.CFECHA,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                                Else
                                    dt = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join transacciodocto TD on PP.orden=TD.folio and PP.SERIEDOC=TD.serie", "where seccion=1 AND padre='0' and PP.bactiva=1 and TD.concep='OP' and CONVERT(date,fecha,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                                    dt2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+PP.folio+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+seriedoc)) END", "planea_produccion PP inner join admDocumentos M08 on PP.orden=M08.CFOLIO and PP.SERIEDOC=M08.CSERIEDOCUMENTO ", "where seccion=1 AND padre='0' and PP.bactiva=1 and M08.CIDDOCUMENTODE=2 and CONVERT(date,M08.CFECHA,103) between '" & dtp1.ToString("dd/MM/yyyy") & "' and '" & dtp2.ToString("dd/MM/yyyy") & "'").Tables(0)
                                End If
                            End If
                        End If

                        ' DataTable.Merge with no primary key appends dt2's rows, so an order
                        ' found by both queries appears twice and is updated twice with the same
                        ' values.
                        dt.Merge(dt2)
                        For y = 0 To dt.Rows.Count - 1
                            ' Reads the column named Orden from each merged row.
                            folio.Add(dt(y).Item("Orden"))
                        Next
                    Else
                        ' List mode takes keys straight from ltbDestino, and an empty list shows a
                        ' warning and leaves before any update or UI change.
                        If ltbDestino.Items.Count > 0 Then
                            For y = 0 To ltbDestino.Items.Count - 1
                                folio.Add(ltbDestino.Items(y))
                            Next
                        Else
                            MsgBox("No hay elementos a procesar", vbExclamation)
                            Exit Sub
                        End If
                    End If

            End Select
            ' Holds the boolean literal for the dialect: ".F."/".T." for FoxPro, "0"/"1" for SQL
            ' Server.
            Dim condicion As String = "0"
            ' Each key is updated by a separate operacion call. The WHERE clause rebuilds the key
            ' expression for every row and compares it with the quoted key, so only rows whose
            ' rebuilt text matches exactly are touched.
            For reg = 0 To folio.Count - 1
                If lblTitulo.Text = "Abrir Órdenes de Producción" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        condicion = ".F."
                        ' "Abrir" resets bestatus to 0 and sets bcierrecos to false.
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bestatus=0,bcierrecos=" + condicion + " WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))=" & LiteralFox(folio(reg)))
                    Else
                        condicion = "0"
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bestatus=0,bcierrecos=" + condicion + " WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+folio+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+folio+'->'+(LTRIM(planea_produccion.tipodoc))+'_'+seriedoc)) END=" & LiteralSql(folio(reg)))
                    End If
                ElseIf lblTitulo.Text = "Activar Órdenes de Producción" Then
                    ' Title "Activar Órdenes de Producción" sets bactiva to false.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        condicion = ".F."
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bactiva=" + condicion + " WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))=" & LiteralFox(folio(reg)))
                    Else
                        condicion = "0"
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bactiva=" + condicion + " WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+folio+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+folio+'->'+(LTRIM(planea_produccion.tipodoc))+'_'+seriedoc)) END=" & LiteralSql(folio(reg)))
                    End If
                Else
                    ' Any other title, including "Desactivar Órdenes de Producción", sets bactiva
                    ' to true.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        condicion = ".T."
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bactiva=" + condicion + " WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))=" & LiteralFox(folio(reg)))
                    Else
                        condicion = "1"
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET bactiva=" + condicion + " WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+folio+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)))) ELSE LTRIM(RTRIM(str(orden,50)+folio+'->'+(LTRIM(planea_produccion.tipodoc))+'_'+seriedoc)) END=" & LiteralSql(folio(reg)))
                    End If
                End If
            Next

            ' Returns the form to its menu state after processing, which is reached only when
            ' every update succeeded.
            pnlAbrir.Visible = False
            pnlMenu.Enabled = True
            grbproceso.Enabled = False
            btnTerminar.Enabled = False
            btnCerrar.Enabled = False
            btnAbrir.Enabled = False
            btnActivar.Enabled = True
            btnDesactivar.Enabled = True
            btnCerrar.Enabled = True
            btnSalir.Enabled = True
            llenarFiltros()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Quotes a key for FoxPro by splitting it at each apostrophe and concatenating CHR(39): "A'B"
    ''' becomes 'A'+CHR(39)+'B', and Nothing becomes ''.
    ''' </summary>
    Private Shared Function LiteralFox(valor As String) As String
        If valor Is Nothing Then valor = ""
        Return "'" & valor.Replace("'", "'+CHR(39)+'") & "'"
    End Function

    ''' <summary>
    ''' Quotes a key for SQL Server by doubling apostrophes: "A'B" becomes 'A''B', and Nothing
    ''' becomes ''.
    ''' </summary>
    Private Shared Function LiteralSql(valor As String) As String
        If valor Is Nothing Then valor = ""
        Return "'" & valor.Replace("'", "''") & "'"
    End Function
End Class
