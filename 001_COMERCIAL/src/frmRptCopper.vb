Imports Microsoft.Office.Interop
Public Class frmRptCopper
    ''' <summary>
    ''' Helper instances shared by every handler on this form; the form only calls InicializaForm,
    ''' Mensaje and DevuelveDTS on them.
    ''' </summary>
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' dtTabla1, dtTabla3 and dtTabla5 hold the full order, process and product lists for the start
    ''' combos. dtTabla2, dtTabla4 and dtTabla6 hold the lists for the end combos, cut down to
    ''' values at or above the chosen start. The first three pass data from the background worker to
    ''' the UI thread.
    ''' </summary>
    Dim dtTabla1, dtTabla2, dtTabla3, dtTabla4, dtTabla5, dtTabla6 As DataTable
    ''' <summary>
    ''' Configures the form and shows the wait message, then starts the worker. The combo boxes stay
    ''' empty until RunWorkerCompleted binds them.
    ''' </summary>
    Private Sub frmRptCopper_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        iclsConfiguraControl.InicializaForm(Me, "Cierre de Órdenes de Producción por recosteo")
        Me.BackColor = SystemColors.Control

        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Espere un momento... proceso activo", Estatus.proceso)
        bkwReporte.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Close is called before Dispose, so the FormClosing and FormClosed handlers run while the
    ''' form is still alive.
    ''' </summary>
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it fills fields only and touches no control. Only top-level
    ''' planning rows (padre='0') are listed. The order label joins orden, folio and tipodoc, and
    ''' the trims strip the padding that STR adds in front of the number. For example, orden 15,
    ''' folio 'A' and tipodoc 'OP' give "15A-&gt;OP".
    ''' </summary>
    Private Sub bkwReporte_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bkwReporte.DoWork
        dtTabla1 = iCLSdevuelveDts.DevuelveDTS("ident,RTRIM(LTRIM(STR(orden)+folio+'->'+tipodoc)) folio", "planea_produccion", "WHERE padre='0' ORDER BY orden").Tables(0)
        dtTabla3 = iCLSdevuelveDts.DevuelveDTS("id_pross,nombre", "procesos", "").Tables(0)
        ' The product source depends on the system type. The second branch aliases its columns to
        ' cidprodu01 and cnombrep01, so both branches hand the combos the same column names.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtTabla5 = iCLSdevuelveDts.DevuelveDTS("distinct cidprodu01,M5.cnombrep01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "WHERE padre='0'").Tables(0)
        Else
            dtTabla5 = ClsFuncionesTK.ConsultaParametros("SELECT DISTINCT M5.CIDPRODUCTO cidprodu01,M5.CNOMBREPRODUCTO cnombrep01 FROM planea_produccion PP INNER JOIN admProductos M5 ON PP.idprodu01=M5.CIDPRODUCTO WHERE padre='0'")
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. If DoWork threw, the exception arrives in e.Error, its
    ''' message is shown, and the combos are left unbound.
    ''' </summary>
    Private Sub bkwReporte_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkwReporte.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, e.Error.Message, Estatus.Falso)
            Return
        End If
        ' Binding a start list selects its first row and raises its SelectedIndexChanged, which
        ' loads the matching end list.
        cmbOpInicio.DataSource = dtTabla1
        cmbProcesoIni.DataSource = dtTabla3
        cmbProdIni.DataSource = dtTabla5

        ' An empty text with Estatus.Vacio clears the wait message.
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", Estatus.Vacio)
    End Sub
    ''' <summary>
    ''' Builds the Excel report. It queries grouped planning rows in the three selected ranges and
    ''' opens the template workbook named by cmbArchivo. The first row goes into the template sheet
    ''' of the same name, and each later row goes into a new sheet. Excel is then shown with the
    ''' workbook open and unsaved.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click


        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Dim oApp As Excel.Application
        oSheet = New Excel.Worksheet

        ' Excel is started before the Try so the Catch block can quit it. It is quit on every path
        ' except success, where it is handed to the user.
        oApp = New Microsoft.Office.Interop.Excel.Application()

        Try

            Dim dtTabla, dtTablaD As DataTable
            ' The template folder is PRutaEmpresa, or the fixed relative folder "CompacWAdmin" for
            ' the other system type.
            Dim sruta As String = FrmPrincipal.PRutaEmpresa

            If OdbConnection.sTipoSistema <> "AdminPAQ" Then

                sruta = "CompacWAdmin"
            End If
            ' All three ranges are inclusive, and the selected values are placed straight into the
            ' SQL text. producir is summed per product, process, machine and orden. Column
            ' positions used below: 0 product name, 1 process name, 2 quantity, 3 machine name, 4
            ' orden. A combo with no selection makes ToString throw, and the Catch block shows the
            ' message.
            dtTabla = iCLSdevuelveDts.DevuelveDTS("cnombrep01,procesos.nombre,sum(producir) producir,maquinas.nombre,orden", "planea_produccion inner join procesos on planea_produccion.proceso=procesos.clave inner join maquinas on planea_produccion.maquina=maquinas.clave", "WHERE padre='0' and (ident>=" & cmbOpInicio.SelectedValue.ToString & " and ident<=" & cmbOpFin.SelectedValue.ToString & ") and (id_pross>=" & cmbProcesoIni.SelectedValue.ToString & " and id_pross<=" & cmbProcesoFin.SelectedValue.ToString & ") and (idprodu01>=" & cmbProdIni.SelectedValue.ToString & " and idprodu01<=" & cmbProdFin.SelectedValue.ToString & ") group BY cnombrep01,procesos.nombre,maquinas.nombre,orden").Tables(0)
            ' With no rows, no workbook is opened; Excel is quit and a message is shown instead.
            If dtTabla.Rows.Count > 0 Then
                ' For example, the other system type with "2-CONFORMADO" selected opens
                ' CompacWAdmin\ReportesExcel\2-CONFORMADO.xlsx.
                sruta = String.Concat(sruta, "\ReportesExcel\" & Me.cmbArchivo.Text.Trim & ".xlsx")
                oBook = oApp.Workbooks.Open(sruta)

                ' I = 0 writes into the template sheet itself, and every later row gets its own
                ' added sheet.
                For I = 0 To dtTabla.Rows.Count - 1
                    ' Looks up the client of the document whose folio equals the row's orden, with
                    ' document type 2. Both branches alias the columns, so Item(0) is the client
                    ' code and Item(1) is the business name. Every template except 1-OP CINTAS
                    ' reads row 0 of this result, so each order needs a matching document or the
                    ' loop ends in the Catch block.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtTablaD = iCLSdevuelveDts.DevuelveDTS("ccodigoc01,mgw10008.crazonso01", "mgw10008 INNER JOIN mgw10002 ON mgw10008.cidclien01=mgw10002.cidclien01", "WHERE cfolio=" & dtTabla(I).Item(4) & " AND ciddocum02=2").Tables(0)
                    Else
                        dtTablaD = ClsFuncionesTK.ConsultaParametros("SELECT C.CCODIGOCLIENTE ccodigoc01, D.CRAZONSOCIAL crazonso01 FROM admDocumentos D INNER JOIN admClientes C ON D.CIDCLIENTEPROVEEDOR=C.CIDCLIENTEPROVEEDOR WHERE D.CFOLIO=@p0 AND D.CIDDOCUMENTODE=2", dtTabla(I).Item(4))
                    End If
                    ' The combo text picks the cell layout and must equal a sheet name in the
                    ' opened workbook. Any other text writes no cells, but Excel is still shown.
                    If Me.cmbArchivo.Text.Trim = "1-OP CINTAS" Then
                        If I = 0 Then

                            ' oSheet keeps the template sheet so later iterations can copy its
                            ' layout.
                            oSheet = oBook.Worksheets.Item("1-OP CINTAS")
                            ' First-sheet cells: date B3, product C4, quantity F4, process I3,
                            ' machine I4.
                            oSheet.Range("B3").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheet.Range("C4").Value = dtTabla(I).Item(0).ToString
                            ' FormatNumber rounds to two decimals, so 1234.5 becomes 1234.50 with
                            ' the regional grouping applied.
                            oSheet.Range("F4").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("I3").Value = dtTabla(I).Item(1).ToString
                            oSheet.Range("I4").Value = dtTabla(I).Item(3).ToString

                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            ' Worksheets.Add inserts a blank sheet. The row index is appended to
                            ' its name, so I = 2 gives "1-OP CINTAS2". Index values are unique
                            ' within a run, so names do not repeat.
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("1-OP CINTAS", I)
                            ' The template block goes to the clipboard, but only column widths are
                            ' pasted. The new sheet gets widths, not values or formats, plus the
                            ' cells written below.
                            oSheet.Range("A1:Q72").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            ' Copies put the date in J4 instead of B3; the other cells match the
                            ' first sheet.
                            oSheetC.Range("J4").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("C4").Value = dtTabla(I).Item(0).ToString
                            oSheetC.Range("F4").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("I3").Value = dtTabla(I).Item(1).ToString
                            oSheetC.Range("I4").Value = dtTabla(I).Item(3).ToString
                            ' Releases this iteration's reference; oSheet still points at the
                            ' template.
                            oSheetC = Nothing
                        End If
                    ElseIf Me.cmbArchivo.Text.Trim = "2-CONFORMADO" Then
                        If I = 0 Then

                            oSheet = oBook.Worksheets.Item("2-CONFORMADO")
                            oSheet.Range("J4").Value = FormatDateTime(Now, DateFormat.ShortDate)

                            oSheet.Range("J5").Value = dtTablaD(0).Item(0).ToString
                            oSheet.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheet.Range("P5").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("I3").Value = dtTabla(I).Item(1).ToString
                            oSheet.Range("J10").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P6").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P8").Value = dtTabla(I).Item(1).ToString
                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("2-CONFORMADO", I)
                            oSheet.Range("A1:N43").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            oSheetC.Range("J4").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("J5").Value = dtTablaD(0).Item(0).ToString
                            oSheetC.Range("J6").Value = dtTablaD(0).Item(1).ToString

                            oSheetC.Range("P5").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("I3").Value = dtTabla(I).Item(1).ToString
                            oSheetC.Range("J10").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P6").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P8").Value = dtTabla(I).Item(1).ToString
                            oSheetC = Nothing
                        End If
                    ElseIf Me.cmbArchivo.Text.Trim = "3.-TREFILADO GRUESO" Then
                        If I = 0 Then

                            oSheet = oBook.Worksheets.Item("3.-TREFILADO GRUESO")
                            oSheet.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheet.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheet.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheet.Range("P9").Value = dtTabla(I).Item(1).ToString
                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("3.-TREFILADO GRUESO", I)
                            ' The width source for this template is A1:R73.
                            oSheet.Range("A1:R73").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            oSheetC.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheetC.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheetC.Range("P9").Value = dtTabla(I).Item(1).ToString
                            oSheetC = Nothing
                        End If
                    ElseIf Me.cmbArchivo.Text.Trim = "4-TREFILADO GRUESO (2)" Then
                        If I = 0 Then

                            oSheet = oBook.Worksheets.Item("4-TREFILADO GRUESO (2)")
                            oSheet.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheet.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheet.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheet.Range("P9").Value = dtTabla(I).Item(1).ToString
                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("4-TREFILADO GRUESO (2)", I)
                            oSheet.Range("A1:R73").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            oSheetC.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheetC.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheetC.Range("P9").Value = dtTabla(I).Item(1).ToString
                            oSheetC = Nothing
                        End If
                    ElseIf Me.cmbArchivo.Text.Trim = "5-TREFILADO INTERMEDIO" Then
                        If I = 0 Then

                            oSheet = oBook.Worksheets.Item("5-TREFILADO INTERMEDIO")
                            oSheet.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheet.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheet.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheet.Range("P9").Value = dtTabla(I).Item(1).ToString
                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("5-TREFILADO INTERMEDIO", I)
                            oSheet.Range("A1:Q89").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            oSheetC.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheetC.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheetC.Range("P9").Value = dtTabla(I).Item(1).ToString
                            oSheetC = Nothing
                        End If

                    ElseIf Me.cmbArchivo.Text.Trim = "6-CABLEADO1" Then
                        If I = 0 Then

                            oSheet = oBook.Worksheets.Item("6-CABLEADO1")
                            oSheet.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheet.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheet.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheet.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheet.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheet.Range("P9").Value = dtTabla(I).Item(1).ToString
                        Else

                            Dim oSheetC As Excel.Worksheet
                            oSheetC = New Excel.Worksheet
                            oSheetC = oBook.Worksheets.Add()
                            oSheetC.Name = String.Concat("6-CABLEADO1", I)
                            oSheet.Range("A1:Q76").Copy()
                            oSheetC.Range("A1").PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            oSheetC.Range("J5").Value = FormatDateTime(Now, DateFormat.ShortDate)
                            oSheetC.Range("J6").Value = dtTablaD(0).Item(1).ToString
                            oSheetC.Range("P11").Value = FormatNumber(dtTabla(I).Item(2).ToString, 2)
                            oSheetC.Range("J11").Value = dtTabla(I).Item(3).ToString
                            oSheetC.Range("P7").Value = dtTabla(I).Item(0).ToString
                            oSheetC.Range("P9").Value = dtTabla(I).Item(1).ToString
                            oSheetC = Nothing
                        End If
                    End If
                Next
                ' Excel is made visible and references are dropped without Save or Quit, so the
                ' user takes over the open workbook. The value 1 converts to True.
                oApp.Application.Visible = 1
                oSheet = Nothing
                oBook = Nothing
                oApp = Nothing
            Else
                ' Excel was started but no workbook was opened, so it is quit right away.
                oApp.Quit()
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "La combinacion de los filtros no arrojo ningún resultado", Estatus.Falso)
                ' Focus on the label makes its LostFocus handler clear this message once the user
                ' moves on.
                LblInfo.Focus()
            End If
        Catch ex As Exception
            oSheet = Nothing
            ' Alerts are turned off first, so Quit does not stop on a save prompt for a partly
            ' filled workbook.
            oApp.DisplayAlerts = False
            oApp.Quit()
            oApp = Nothing
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The end list holds only orders with ident at or above the chosen start, so the range cannot
    ''' run backwards. SelectedValue is converted to String on assignment.
    ''' </summary>
    Private Sub cmbOpInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOpInicio.SelectedIndexChanged
        Dim idInicio As String = cmbOpInicio.SelectedValue
        dtTabla2 = iCLSdevuelveDts.DevuelveDTS("ident,RTRIM(LTRIM(STR(orden)+folio+'->'+tipodoc)) folio", "planea_produccion", "WHERE padre='0' and ident>=" & idInicio & " ORDER BY orden").Tables(0)
        cmbOpFin.DataSource = dtTabla2

    End Sub

    ''' <summary>
    ''' Same rule for processes: the end list starts at the chosen id_pross.
    ''' </summary>
    Private Sub cmbProcesoIni_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProcesoIni.SelectedIndexChanged
        Dim idInicio As String = cmbProcesoIni.SelectedValue
        dtTabla4 = iCLSdevuelveDts.DevuelveDTS("id_pross,nombre", "procesos", "WHERE id_pross>=" & idInicio).Tables(0)
        cmbProcesoFin.DataSource = dtTabla4
    End Sub

    Private Sub cmbProdIni_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProdIni.SelectedIndexChanged
        Dim idInicio As String = cmbProdIni.SelectedValue
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtTabla6 = iCLSdevuelveDts.DevuelveDTS("distinct cidprodu01,M5.cnombrep01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "WHERE padre='0' and cidprodu01>=" & idInicio).Tables(0)
        Else
            dtTabla6 = ClsFuncionesTK.ConsultaParametros("SELECT DISTINCT M5.CIDPRODUCTO cidprodu01,M5.CNOMBREPRODUCTO cnombrep01 FROM planea_produccion PP INNER JOIN admProductos M5 ON PP.idprodu01=M5.CIDPRODUCTO WHERE padre='0' AND M5.CIDPRODUCTO>=@p0", CInt(idInicio))
        End If
        cmbProdFin.DataSource = dtTabla6
    End Sub

    ''' <summary>
    ''' Clears the status message once the label loses focus.
    ''' </summary>
    Private Sub LblInfo_LostFocus(sender As Object, e As EventArgs) Handles LblInfo.LostFocus
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", Estatus.Vacio)
    End Sub
End Class
