' Fills a start/end folio range from production-plan records, lets the user pick a concept and a
' start folio through a search dialog, and writes the report grid to a new Excel worksheet.
' Choosing a concept in btnConcep_Click stores its id in sIdConcep, which llenaFiltroOP and
' btnFolioIni_Click both splice into their queries, so the concept should be chosen before the
' folio lookups. Each lookup merges 'P' rows joined to documents of that concept with unjoined
' 'OP' rows. The SQL dialect (IIF or CASE), the table names and the trailing number passed to
' DevuelveDTS all switch on sTipoSistema. exportarExcel reads DgvReporte and lblTitulo directly
' and adds its sheet to a workbook supplied by the caller.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the default range to the lowest and highest Identificador across both row sets. The
    ''' merged table is sorted ascending and descending, and the first row of each copy is used, so
    ''' ids 3, 7 and 12 give start 3 and end 12.
    ''' </summary>
    Private Sub llenaFiltroOP()
        Try
            Dim Dts, DtsOP As New DataTable
            Dim DtsUnido, DtsOrd As New DataTable

            ' "AdminPAQ" queries the MGW tables with IIF. Any other system queries the adm tables
            ' with CASE, which also treats a NULL series as empty.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Codigo is order number plus folio, trimmed, then "->" and tipodoc, with "_" and
                ' the series appended only when seriedoc is not empty. For example: 1, A, P and X
                ' give "1A->P_X".
                Dts = iCLSdevuelveDts.DevuelveDTS("distinct p.ident as Identificador, IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo",
                                 "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01",
                                 "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " ORDER BY p.ident asc", 0).Tables(0)

                DtsOP = iCLSdevuelveDts.DevuelveDTS("distinct p.ident as Identificador, IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo",
                                      "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident asc", 0).Tables(0)
            Else
                Dts = iCLSdevuelveDts.DevuelveDTS("distinct p.ident as Identificador, CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo",
                                                  "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO",
                                                  "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " ORDER BY p.ident asc", 3).Tables(0)

                DtsOP = iCLSdevuelveDts.DevuelveDTS("distinct p.ident as Identificador, CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo",
                                                  "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident asc", 3).Tables(0)
            End If

            ' Merge appends the concept-filtered 'P' rows to the 'OP' rows, so the range spans
            ' both document types.
            DtsOP.Merge(Dts)

            ' With no rows at all, the four range boxes are cleared instead of keeping values from
            ' an earlier concept.
            If DtsOP.Rows.Count > 0 Then

                'Ordenando Ascendente
                Dim dataView1 As DataView = New DataView(DtsOP)
                dataView1.Sort = " Identificador ASC"
                DtsUnido = dataView1.ToTable()
                'Ordenando Descendente
                Dim dataView2 As DataView = New DataView(DtsOP)
                dataView2.Sort = " Identificador DESC"
                DtsOrd = dataView2.ToTable()


                ' Item(0) is Identificador and Item(1) is Codigo, following the column order of
                ' the SELECT above.
                txtFolioIniId.Text = DtsUnido(0).Item(0).ToString
                txtFolioIni.Text = DtsUnido(0).Item(1).ToString
                txtFolioFinId.Text = DtsOrd(0).Item(0).ToString
                txtFolioFin.Text = DtsOrd(0).Item(1).ToString
            Else
                txtFolioIniId.Text = ""
                txtFolioIni.Text = ""
                txtFolioFinId.Text = ""
                txtFolioFin.Text = ""
            End If
        Catch ex As Exception
            ' On any query error the message is shown and the range boxes keep whatever they held
            ' before.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new sheet and assigns it to the ByRef Hoja so the caller gets it back. Row 1 holds
    ''' the print date and row 2 a title band. From row 3 the grid rows follow, with a header row
    ''' inserted wherever the operator changes. The layout has two variants: four columns when
    ''' lblTitulo reads "Nómina General", eight columns otherwise.
    ''' </summary>
    Private Sub exportarExcel(ByRef libro As Excel.Workbook, ByRef Hoja As Excel.Worksheet, ByRef sNomHoja As String)
        Try
            Dim iR, iC As Integer
            Dim Folio As Double
            ' filas starts at 3 because rows 1 and 2 are taken by the date and the title.
            Dim filas As Integer = 3

            'agrega pestaña de renglones
            Hoja = libro.Worksheets.Add
            ' An empty name leaves Excel's default sheet name in place.
            If sNomHoja <> "" Then
                Hoja.Name = sNomHoja
            End If

            iC = 1
            Folio = 0

            If lblTitulo.Text = "Nómina General" Then
                Hoja.Cells(2, 4) = "Reporte Nómina General"
                With Hoja.Range("A2:D2")
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 12
                    .Font.Bold = True
                    ' ColorIndex 2 is white in Excel's default palette, shown over the dark blue
                    ' fill.
                    .Font.ColorIndex = 2
                    .Interior.Color = RGB(31, 73, 125)
                End With
                ' Only row 3, which receives the first header row, gets the border and bold.
                ' Header rows written later for other operators are left unstyled.
                Hoja.Range(Hoja.Cells(filas, iC), Hoja.Cells(filas, iC + 3)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                Hoja.Range(Hoja.Cells(filas, iC), Hoja.Cells(filas, iC + 3)).Font.Bold = True
            Else
                Hoja.Cells(2, 8) = "Reporte Nómina por Operario"
                With Hoja.Range("A2:H2")
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 12
                    .Font.Bold = True
                    .Font.ColorIndex = 2
                    .Interior.Color = RGB(217, 150, 148)
                End With
                Hoja.Range(Hoja.Cells(filas, iC), Hoja.Cells(filas, iC + 7)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                Hoja.Range(Hoja.Cells(filas, iC), Hoja.Cells(filas, iC + 7)).Font.Bold = True
            End If

            ' The date uses the system's short-date format and is preceded by two spaces.
            Hoja.Cells(1, 1) = "Fecha de impresión de Reporte:" & New String(" "c, 2) & FormatDateTime(Now, DateFormat.ShortDate)

            'carga los encabezados de Folio
            For iR = 0 To DgvReporte.RowCount - 1
                iC = 1

                ' A header row is written each time the operator (grid column 0, idoperario)
                ' changes, so every operator gets its own headers. Grid column iEnc+2 goes to
                ' sheet column iEnc+3, over its values.
                If Folio <> DgvReporte.Item(0, iR).Value Then
                    ' Header rows leave sheet columns A and B blank.
                    For iEnc As Integer = 0 To DgvReporte.ColumnCount - 3
                        Hoja.Cells(filas, iEnc + 3) = DgvReporte.Columns(iEnc + 2).HeaderText
                    Next
                    Folio = DgvReporte.Item(0, iR).Value
                    filas = filas + 1
                End If
                'columnaas Cantidad
                For iCol As Integer = 0 To DgvReporte.ColumnCount - 1
                    ' Data rows copy every grid column starting at column A, so grid column k
                    ' lands in sheet column k+1. This lines the values up under the offset
                    ' headers.
                    Hoja.Cells(filas, iC) = DgvReporte.Item(iCol, iR).Value
                    iC = iC + 1
                Next
                filas = filas + 1
            Next

            'autoajusta
            Hoja.Range("A1:X1000").EntireColumn.AutoFit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the shared OdbConnection search settings (code, name and id fields, table, condition)
    ''' for the current system type, then opens the search. GCondicion ends in "and " because the
    ''' search appends further criteria to it.
    ''' </summary>
    Private Sub btnConcep_Click(sender As Object, e As EventArgs) Handles btnConcep.Click
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            OdbConnection.GCampo1 = "ccodigoc01"
            OdbConnection.GCampo2 = "cnombrec01"
            OdbConnection.GCampo3 = "cidconce01"
            OdbConnection.Gtabla = "mgw10006"
            OdbConnection.GCondicion = "WHERE ciddocum01=2 and "
        Else
            OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
            OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
            OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
            OdbConnection.Gtabla = "admConceptos"
            OdbConnection.GCondicion = "where CIDDOCUMENTODE=2 and "
        End If

        ICLSConfiguraControl.BuscaF3(txtCodConcep, 3, 0, Nothing)
        ' The chosen code, description and id are read back from FrmGen002_Busquedas after BuscaF3
        ' returns.
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        ' An empty id becomes 0, so the later queries still receive a number after the "=".
        sIdConcep = IIf(FrmGen002_Busquedas.Gidentificador = "", 0, FrmGen002_Busquedas.Gidentificador)

        ' Recomputes the default folio range for the newly chosen concept.
        llenaFiltroOP()
    End Sub

    ''' <summary>
    ''' Builds the same 'P' plus 'OP' union as llenaFiltroOP, adding a Descripcion column. It sorts
    ''' the union by Identificador and hands it to BuscaF3 as the list to pick the start folio from.
    ''' Unlike llenaFiltroOP, this handler has no Try, so a query error is not caught here.
    ''' </summary>
    Private Sub btnFolioIni_Click(sender As Object, e As EventArgs) Handles btnFolioIni.Click
        Dim sfolio As String = Nothing
        Dim sid As String = Nothing
        Dim DtsOP, Dts, DtsUnido As New DataTable
        Dim dataView1 As DataView

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            DtsOP = iCLSdevuelveDts.DevuelveDTS("distinct IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador",
                                             "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01",
                                             "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " ORDER BY p.ident asc", 0).Tables(0)
            Dts = iCLSdevuelveDts.DevuelveDTS("distinct IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador",
                               "planea_produccion p",
                               "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident asc", 17).Tables(0)
        Else
            DtsOP = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador",
                                         "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO",
                                         "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " ORDER BY p.ident asc", 14).Tables(0)
            Dts = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador",
                                              "planea_produccion p",
                                              "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident asc", 15).Tables(0)
        End If
        DtsOP.Merge(Dts)

        dataView1 = New DataView(DtsOP)
        dataView1.Sort = " Identificador ASC"
        DtsUnido = dataView1.ToTable()
        ICLSConfiguraControl.BuscaF3(txtFolioIni, 33, 1, DtsUnido)
        sfolio = Trim(FrmGen002_Busquedas.GCodigo)
        sid = Trim(FrmGen002_Busquedas.Gidentificador)

        ' A blank code leaves the start folio, its id and incidencia unchanged.
        If sfolio <> "" Then
            txtFolioIni.Text = sfolio
            txtFolioIniId.Text = sid
            ' The range is checked only when an end folio is shown. The check compares numeric
            ' ids, not codes, and an empty id counts as 0. For example, end id 5 with start id 8
            ' is rejected. incidencia is 1 for a bad range and 0 for a valid one.
            If txtFolioFin.Text <> "" Then
                ' A non-numeric id text makes CInt throw here, because the handler catches
                ' nothing.
                If CInt(IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 0)) < CInt(IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El folio final no puede ser menor al inicial", 1)
                    incidencia = 1
                Else
                    ' A valid range clears the message area through style 5.
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 5)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

End Class
