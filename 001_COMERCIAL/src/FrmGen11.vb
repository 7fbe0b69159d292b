' Prints product labels. The user picks a product by F3 search, by the search button, or by typing
' a code and leaving the box. The form then fills the name, factor and internal id from Mgw10005
' or admProductos, depending on sTipoSistema. Printing reads the first catalog-type-4 address row
' and adds one DtsReportes row per copy. Each copy becomes an Excel sheet that is saved as .xlsx
' and exported to PDF. The idprod field is shared by the lookups and by the print step, which
' re-queries the extra text with it, so a product must be looked up before printing. Hovering the
' documents button lists company files whose name before the last underscore equals the current
' code, and a double click opens one.
Imports System.IO

Public Class FrmGen11

    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iclsLlenaControl As New CLSLlenaControl
    Dim IClsDevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' Internal product id from the last lookup. It is set to Nothing when a typed code is not
    ''' found, and it is concatenated unquoted into later WHERE clauses.
    ''' </summary>
    Dim idprod As String
    Private Sub FrmGen11_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Me.Disposing Then Me.Dispose()
        If Not Me.Disposing AndAlso Not Me.IsDisposed Then Me.Close()
    End Sub

    Private Sub FrmGen11_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Reportes")
            Me.BackColor = SystemColors.Control
            Call iclsLlenaControl.BloqueaControl(Me, 0)
            Call iclsLlenaControl.Mensaje(LblInfo, PictureBox2)
            ' If TxtProd already holds text when the form loads, that product is looked up at
            ' once.
            If TxtProd.Text <> "" Then
                Call buscaCodProducto(TxtProd.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TxtProd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtProd.KeyPress
        ' Enter is turned into Tab so focus leaves TxtProd, which fires LostFocus and with it the
        ' code lookup.
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub TxtProd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtProd.KeyUp
        If e.KeyCode = Keys.F3 Then
            Call buscaProd()
        End If
    End Sub

    Private Sub TxtProd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProd.GotFocus
        Call iclsLlenaControl.Mensaje(LblInfo, PictureBox2)
    End Sub
    Private Sub Txtprod_LostFocus(sender As Object, e As EventArgs) Handles TxtProd.LostFocus
        Try
            ' Runs every time the code box loses focus. An empty code returns without clearing the
            ' name or factor boxes.
            Call buscaCodProducto(TxtProd.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub buscaProd()
        Try
            ' Each branch names the code, name and id columns, the table and the filter for the
            ' system type in use, and they are set before BuscaF3 is called. The filter keeps
            ' product types below 3 with status 1, and GCondicion ends in a trailing AND, so it is
            ' not a complete clause by itself.
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "Ccodigop01"
                GCampo2 = "Cnombrep01"
                GCampo3 = "Cidprodu01"
                Gtabla = "Mgw10005"
                GCondicion = "WHERE (Ctipopro01<3) AND CSTATUSP01=1  AND "
            Else
                GCampo1 = "CCODIGOPRODUCTO"
                GCampo2 = "CNOMBREPRODUCTO"
                GCampo3 = "CIDPRODUCTO"
                Gtabla = "admProductos"
                GCondicion = "WHERE (CTIPOPRODUCTO<3) AND CSTATUSPRODUCTO=1  AND "
            End If
            iclsConfiguraControl.BuscaF3(TxtProd, AsciiConverter.CODE_F3, AsciiConverter.CODE_Enter)
            ' After BuscaF3 returns, the code, description and id are read from
            ' FrmGen002_Busquedas.
            TxtProd.Text = FrmGen002_Busquedas.GCodigo
            txtNomProd.Text = FrmGen002_Busquedas.GDescripcion
            idprod = FrmGen002_Busquedas.Gidentificador
            ' VB string comparison treats Nothing as empty, so when the search yields no id the
            ' factor query is skipped and txtFactor keeps its old value.
            If idprod > "" Then
                If sTipoSistema = "AdminPAQ" Then
                    txtFactor.Text = IClsDevuelveDts.DevuelveValor("cimporte01", "MGW10005", "WHERE Cidprodu01 =" & idprod, "S")
                Else
                    txtFactor.Text = IClsDevuelveDts.DevuelveValor("CIMPORTEEXTRA1", "admProductos", "WHERE CIDPRODUCTO =" & idprod, "S")
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnCodProd_Click(sender As System.Object, e As System.EventArgs) Handles btnCodProd.Click
        Call iclsLlenaControl.Mensaje(LblInfo, PictureBox2)
        Call buscaProd()
    End Sub

    Private Sub nupCopias_ValueChanged(sender As Object, e As EventArgs) Handles nupCopias.ValueChanged

    End Sub

    Private Sub tsbImprimir_Click(sender As Object, e As EventArgs) Handles tsbImprimir.Click
        Try
            Dim rpt As String = Nothing
            If chkEtiquetaGrande.Checked = True Then
                rpt = "rptGen12.rdlc"
            Else
                rpt = "rptGen11.rdlc"
            End If


            Dim rs As DataTable
            Dim Ccalle, CNumInt, CNumExt, Ccolonia, Cciudad, CCp, Cestado As String
            ' Both branches select seven columns in the same order from the catalog-type-4 address
            ' rows, and only the first row is read.
            If sTipoSistema = "AdminPAQ" Then
                rs = IClsDevuelveDts.DevuelveDTS("Cnombrec01,Ccolonia,Ccodigop01,Cestado,Cmunicipio,Ctelefono1,Cdirecci01", "mgw10011", "WHERE ctipocat01=4").Tables(0)
            Else
                rs = IClsDevuelveDts.DevuelveDTS("CNOMBRECALLE,Ccolonia,CCODIGOPOSTAL,Cestado,Cmunicipio,Ctelefono1,CDIRECCIONWEB", "admDomicilios", "WHERE CTIPOCATALOGO=4").Tables(0)
            End If


            If rs.Rows.Count > 0 Then
                ' The variables are filled by column position, so the sixth selected column, a
                ' phone column, lands in Cestado, which is why Cestado follows "Tel." in Col5. The
                ' seventh column lands in CCp.
                Ccalle = Trim(rs(0)(0))
                CNumInt = Trim(rs(0)(1))
                CNumExt = Trim(rs(0)(2))
                Ccolonia = Trim(rs(0)(3))
                Cciudad = Trim(rs(0)(4))
                Cestado = Trim(rs(0)(5))
                CCp = Trim(rs(0)(6))
            Else
                ' With no address row, every part becomes "N/A", so Col5 reads "N/A N/A N/A N/A
                ' N/A" followed by "Tel.N/A".
                Ccalle = "N/A"
                CNumInt = "N/A"
                CNumExt = "N/A"
                Ccolonia = "N/A"
                Cciudad = "N/A"
                Cestado = "N/A"
                CCp = "N/A"
            End If

            Dim dts As New DtsReportes
            ' Convert.ToInt32 rounds the Decimal to the nearest even integer, so 2.5 would give 2
            ' copies.
            Dim CantCopias As Integer = Convert.ToInt32(nupCopias.Value)
            If TxtProd.Text <> "" Then
                ' With the default of 4 copies this loop runs four times, and a value of 0
                ' skips it. Each pass opens its own Excel instance and saves under a
                ' day-based file name with the time and copy number.
                For index As Integer = 1 To CantCopias
                    ' Every pass adds another row to the same dts table, so after three copies it
                    ' holds three identical rows. The sheet below is filled from the current row
                    ' only.
                    Dim rwCO As DtsReportes.dttReportesRow
                    rwCO = dts.dttReportes.NewdttReportesRow
                    rwCO.Col1 = Convert.ToString(TxtProd.Text) 'codigo
                    rwCO.Col2 = Convert.ToString(txtNomProd.Text) 'Nombre
                    rwCO.Col3 = Convert.ToString(txtFactor.Text) 'Factor
                    rwCO.Col4 = Convert.ToString(FrmPrincipal.PNomEmpresa)
                    ' The address parts are joined with single spaces, and a carriage return puts
                    ' the "Tel." part on its own line.
                    rwCO.Col5 = Ccalle & " " & CNumInt & " " & CNumExt & " " & Ccolonia & " " & Cciudad & vbCr & "Tel." & Cestado
                    rwCO.Col6 = txtCant.Text
                    If sTipoSistema = "AdminPAQ" Then
                        ' The extra text is queried again on every copy, using the idprod left by
                        ' the last lookup.
                        rwCO.Col7 = IClsDevuelveDts.DevuelveValor("Ctextoex01", "Mgw10005", "WHERE Cidprodu01=" & idprod, "S")
                    Else
                        rwCO.Col7 = IClsDevuelveDts.DevuelveValor("CTEXTOEXTRA1", "admProductos", "WHERE CIDPRODUCTO=" & idprod, "S")
                    End If
                    ' A literal "NULL" text or an empty value is shown as "N/A".
                    If rwCO.Col7 = "NULL" Or rwCO.Col7 = "" Then rwCO.Col7 = "N/A"
                    rwCO.Col8 = CCp
                    dts.dttReportes.AdddttReportesRow(rwCO)

                    Dim oApp As New Microsoft.Office.Interop.Excel.Application
                    Dim oWorkbook As Microsoft.Office.Interop.Excel.Workbook
                    Dim oWorksheet As Microsoft.Office.Interop.Excel.Worksheet
                    oWorkbook = oApp.Workbooks.Add()
                    oWorksheet = New Microsoft.Office.Interop.Excel.Worksheet
                    ' The returned sheet is cast so it can be renamed and activated as the only
                    ' sheet this code writes to.
                    oWorksheet = DirectCast(oWorkbook.Worksheets.Add(), Microsoft.Office.Interop.Excel.Worksheet)
                    oWorksheet.Name = "Etiqueta"
                    oWorksheet.Activate()

                    oApp.ActiveWindow.DisplayGridlines = True
                    ' Cells.Item takes the row first and then the column, so (5, 2) is cell B5 and
                    ' (7, 5) is E7.
                    oWorksheet.Cells.Item(5, 2) = FrmPrincipal.PNomEmpresa
                    With oWorksheet.Range("A2:G2")
                        .MergeCells = True
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                        .Font.Size = 11
                        .Font.Bold = True
                        .WrapText = True
                    End With
                    oWorksheet.Cells.Item(5, 4) = "Código:"
                    oWorksheet.Cells.Item(6, 2) = rwCO.Col1

                    oWorksheet.Cells.Item(7, 5) = "Cantidad:"
                    oWorksheet.Cells.Item(7, 7) = rwCO.Col6

                    oWorksheet.Cells.Item(8, 1) = "No. Parte:"
                    oWorksheet.Cells.Item(9, 3) = "N/A"

                    oWorksheet.Cells.Item(10, 1) = "Descripción:"
                    oWorksheet.Cells.Item(11, 2) = rwCO.Col2

                    oWorksheet.Cells.Item(15, 1) = "Dirección:"
                    oWorksheet.Cells.Item(16, 5) = rwCO.Col5
                    With oWorksheet.Range("A4:A8")
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        .Font.Bold = True
                    End With
                    With oWorksheet.Range("B4:B8")
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                    End With
                    With oWorksheet.Range("D4")
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignGeneral
                        .Font.Bold = True
                    End With

                    With oWorksheet.Range("E4")
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

                    End With

                    oWorksheet.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait
                    ' Zoom must be False for the FitToPages settings to apply. The sheet then
                    ' prints one page wide, and a height of 0 sets no page limit.
                    oWorksheet.PageSetup.Zoom = False
                    oWorksheet.PageSetup.FitToPagesWide = 1
                    oWorksheet.PageSetup.FitToPagesTall = 0


                    ' Day and month are not zero-padded, so day 5 of month 3 gives "Etiqueta5-3-"
                    ' plus the year. The time and the copy number keep each label's name apart.
                    Dim fecha = "Etiqueta" & Now.Day & "-" & Now.Month & "-" & Now.Year & "_" & Now.ToString("HHmmssfff") & "_" & index
                    ' Alerts stay on while saving so Excel can still ask the user, for example
                    ' before replacing a file, and are turned off afterwards.
                    oApp.Application.DisplayAlerts = True
                    oWorkbook.SaveAs("C:\ReportesProduccion\" & fecha & ".xlsx", Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault)
                    ' OpenAfterPublish is True, so each copy's PDF opens in the default viewer
                    ' once it is exported, and three copies open three PDFs.
                    oWorkbook.ExportAsFixedFormat(Type:=Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF,
                                                  Filename:="C:\ReportesProduccion\" & fecha & ".pdf",
                                                  Quality:=Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard,
                                                  IncludeDocProperties:=True,
                                                  IgnorePrintAreas:=False,
                                                  OpenAfterPublish:=True)
                    oApp.Application.DisplayAlerts = False
                    ' Clearing the three references does not quit Excel, so each copy leaves a
                    ' visible Excel instance open with its workbook.
                    oApp.Application.Visible = True
                    oWorksheet = Nothing
                    oWorkbook = Nothing
                    oApp = Nothing
                Next
            Else
                ' With no product code, a message is shown and no file is produced.
                Call iclsLlenaControl.Mensaje(LblInfo, PictureBox2, "Debé de inserta el código del producto", AsciiConverter.CODE_Ast)
                LblInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Encodes the image in its own RawFormat, so a PNG image gives PNG bytes.
    ''' </summary>
    Function ImageToByte(ByVal pImagen As Image) As Byte()

        Dim RawData As Byte() = Nothing


        If Not IsNothing(pImagen) Then

            Dim MS As New MemoryStream
            pImagen.Save(MS, pImagen.RawFormat)
            ' ToArray returns only the bytes written. A Nothing image returns Nothing.
            RawData = MS.ToArray
            MS.Close()

        End If

        Return RawData

    End Function
    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub buscaCodProducto(codigo As String)
        Try
            ' An empty code returns without touching the name, factor or idprod.
            If codigo <> "" Then
                Dim comp As DataTable
                Dim Buscacodprd As String
                If sTipoSistema = "AdminPAQ" Then
                    ' The code is wrapped in quotes with each quote doubled, so O'R becomes 'O''R'
                    ' in the filter.
                    Buscacodprd = IClsDevuelveDts.DevuelveBand("Ccodigop01", "Mgw10005", "WHERE Ccodigop01 =" & "'" & codigo.Replace("'", "''") & "'")
                Else
                    Buscacodprd = IClsDevuelveDts.DevuelveBand("CCODIGOPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO =" & "'" & codigo.Replace("'", "''") & "'")
                End If

                ' A result of 0 means no product has that code, so the name, factor and idprod are
                ' cleared and the lookup stops.
                If Buscacodprd = 0 Then
                    Call iclsLlenaControl.Mensaje(LblInfo, PictureBox2, "El código del Producto no existe", AsciiConverter.CODE_Enter)
                    txtNomProd.Text = ""
                    txtFactor.Text = ""
                    idprod = Nothing
                    Exit Sub
                Else
                    If sTipoSistema = "AdminPAQ" Then
                        ' The same quoted filter is reused, and the first row supplies the name,
                        ' id and factor by column position.
                        comp = IClsDevuelveDts.DevuelveDTS("Cnombrep01,Cidprodu01,cimporte01", "Mgw10005", " WHERE Ccodigop01 =" & "'" & codigo.Replace("'", "''") & "'").Tables(0)
                    Else
                        comp = IClsDevuelveDts.DevuelveDTS("CNOMBREPRODUCTO,CIDPRODUCTO,CIMPORTEEXTRA1", "admProductos", " WHERE CCODIGOPRODUCTO =" & "'" & codigo.Replace("'", "''") & "'").Tables(0)
                    End If
                    txtNomProd.Text = comp.Rows(0)(0)
                    idprod = comp.Rows(0)(1)
                    txtFactor.Text = comp.Rows(0)(2)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbDoctos_MouseMove(sender As Object, e As MouseEventArgs) Handles tsbDoctos.MouseMove
        Try
            ' For one sTipoSistema value the path is built under Application.StartupPath and has
            ' no trailing backslash. DirectoryInfo accepts either form.
            Dim ruta As String = (FrmPrincipal.PRutaEmpresa + "\Documentos\EstrucProducto\")
            If sTipoSistema = "LORLEREL I COMERCIAL" Then
                ruta = (Application.StartupPath() + "\" + FrmPrincipal.PRutaEmpresa + "\Documentos\EstrucProducto")
            End If
            ' The list is rebuilt only while the panel is hidden, so further mouse moves over the
            ' button do nothing. The panel is hidden again by Button5 and by hovering over the
            ' print button, the exit button or GroupBox1.
            If pnlArchivos.Visible = 0 Then
                pnlArchivos.Visible = 1
                ListView1.Items.Clear()
                Dim dirInfo As New IO.DirectoryInfo(ruta)
                ' A random name under the system temp path gives each scan its own staging folder.
                Dim temporal As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                Directory.CreateDirectory(temporal)
                For Each archivoOrigen In dirInfo.GetFiles
                    ' A file must contain both "-" and "_" to be compared, so "ABC_1.pdf" is
                    ' skipped.
                    If archivoOrigen.Name.Contains("-") AndAlso archivoOrigen.Name.Contains("_") Then
                        ' A file named "ABC-1_plano.pdf" matches code "ABC-1", since only the part
                        ' before the last "_" is compared. A name with "-" but no "_" is
                        ' skipped.
                        If archivoOrigen.Name.Substring(0, archivoOrigen.Name.LastIndexOf("_")) = TxtProd.Text Then
                            ' The folder is new for each scan, so it holds no older file of
                            ' that name.
                            archivoOrigen.CopyTo(Path.Combine(temporal, archivoOrigen.Name))
                        End If
                    End If
                Next

                ' Only the files copied in this pass are listed, since the folder is new.
                Dim dirInfof As New IO.DirectoryInfo(temporal)
                For Each archivo In dirInfof.GetFiles
                    ' WinLogo is only a placeholder, because the list item shows the icon stored
                    ' under its extension key.
                    Dim icono As Icon = System.Drawing.SystemIcons.WinLogo
                    Dim ElemenList As ListViewItem
                    ElemenList = New ListViewItem(archivo.Name, 0)
                    ' The ImageList is keyed by extension, so the associated icon is extracted
                    ' from the temp copy only once per extension.
                    If (Me.ImageList1.Images.ContainsKey(archivo.Extension) = 0) Then
                        icono = Icon.ExtractAssociatedIcon(archivo.FullName)
                        ImageList1.Images.Add(archivo.Extension, icono)
                    End If
                    ElemenList.ImageKey = archivo.Extension
                    ListView1.Items.Add(ElemenList)
                Next
                ' The staging folder is deleted by a hidden cmd rmdir once the list is filled, and
                ' Shell returns without waiting for it. The list keeps only the file names.
                Shell("cmd.exe /c rmdir /s /q """ & temporal & """", vbHide)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the files whose name matches "Eti_" plus the current code and returns that count plus
    ''' one, creating the folder first if it is missing. For example, "ABCDEFGEti_P01-3.xlsx" has
    ''' its last "-" at 14, so Substring(7, 7) gives "Eti_P01", and code P01 returns 2.
    ''' </summary>
    Public Function buscarArchivos()
        Dim rutaA = (FrmPrincipal.PRutaEmpresa + "\Documentos\EstrucProducto\")
        If Directory.Exists(rutaA) = 0 Then
            Directory.CreateDirectory(rutaA)
        End If
        Dim dirInfof As New IO.DirectoryInfo(rutaA)
        Dim rad As Integer = 1
        For Each archivo In dirInfof.GetFiles
            If archivo.Name.LastIndexOf("-") >= 7 Then
                ' Substring uses 7 as the start and reads up to the last "-". Names whose last
                ' "-" comes before position 7 are skipped.
                Dim Resul As String = archivo.Name.Substring(7, archivo.Name.LastIndexOf("-") - 7)
                If Resul = "Eti_" & TxtProd.Text Then
                    rad += 1
                End If
            End If
        Next
        Return rad
    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        pnlArchivos.Visible = 0
    End Sub

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        Try
            ' The path is rebuilt from the item's name and points at the company folder, not the
            ' deleted staging copy. With no selected item, SelectedItems(0) throws and the message
            ' box shows the error.
            Dim pr As String = FrmPrincipal.PRutaEmpresa + "\Documentos\EstrucProducto\" + ListView1.SelectedItems(0).Text
            If sTipoSistema = "LORLEREL I COMERCIAL" Then
                pr = Application.StartupPath() + "\" + pr
            End If
            ' Process.Start on a file path opens the file with the application associated with its
            ' extension.
            System.Diagnostics.Process.Start(pr)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tsbImprimir_MouseMove(sender As Object, e As MouseEventArgs) Handles tsbImprimir.MouseMove, tsbSalir.MouseMove
        ' Moving over the print or exit buttons hides the file panel, so the next hover over the
        ' documents button lists the files again.
        pnlArchivos.Visible = 0
    End Sub
    Private Sub GroupBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles GroupBox1.MouseMove
        pnlArchivos.Visible = 0
    End Sub

    Private Sub tsbDoctos_Click(sender As Object, e As EventArgs) Handles tsbDoctos.Click

    End Sub
End Class
