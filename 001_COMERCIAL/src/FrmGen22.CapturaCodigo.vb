' Captures scanned coupon barcodes for an operator and lists them in the assignment grid. Pressing
' Enter in the code box runs the checks in order: an operator code must be present, the text must
' be all digits, and the coupon must not already belong to an uncancelled operator capture or
' already be in the grid. The coupon's row is then read and rejected if it is cancelled or
' expired. A coupon that passes has its barcode drawn, its pieces and minutes passed to
' calculaValor, and a row added to the grid. Each query has two forms, chosen by sTipoSistema:
' AdminPAQ syntax or the other database's syntax.
Imports iTextSharp.text.pdf

Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

              ''' <summary>
              ''' Zeroes the minute and day boxes and groups the labels into lists. dTotalMinCup is
              ''' reset only after Nuevo and Folios have run, so the coupon-minute total starts at
              ''' zero whatever those calls leave behind.
              ''' </summary>
              Private Sub FrmGen22_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        iclsConfiguraControl.InicializaForm(Me, "Asignación de cupones a Operarios")
        Me.BackColor = System.Drawing.SystemColors.Control
        txtMinJornadas.Text = 0
        txtMinComida.Text = 0
        txtTotalJor.Text = 0
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 2)
        ' Each of the four lists holds eleven labels in suffix order. Index 0 is the label ending
        ' in 1 and index 10 is the label ending in 11.
        lblDst1 = crearLista(Of Label)(lblP11, lblP12, lblP13, lblP14, lblP15, lblP16, lblP17, lblP18, lblP19, lblP110, lblP111)
        lblDst2 = crearLista(Of Label)(lblP21, lblP22, lblP23, lblP24, lblP25, lblP26, lblP27, lblP28, lblP29, lblP210, lblP211)
        lblDst3 = crearLista(Of Label)(lblP31, lblP32, lblP33, lblP34, lblP35, lblP36, lblP37, lblP38, lblP39, lblP310, lblP311)
        lblFte1 = crearLista(Of Label)(lblCol1, lblCol2, lblCol3, lblCol4, lblCol5, lblCol6, lblCol7, lblCol8, lblCol9, lblCol10, lblCol11)

        dtpFechaLab.Value = Now
        lblEstatus.Text = ""
        Nuevo()
        Folios()
        dTotalMinCup = 0
    End Sub

    ''' <summary>
    ''' ParamArray gathers the arguments into an array, which is copied into a new list in the order
    ''' given. With no arguments the result is an empty list.
    ''' </summary>
    Private Function crearLista(Of T)(ParamArray valores() As T) As List(Of T)
        Dim lista As New List(Of T)
        lista.AddRange(valores)

        Return lista
    End Function

    Private Sub txtCodPrin_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodPrin.KeyPress
        Try
            ' The barcode object is built on every keypress from the current text. It is only
            ' drawn once a coupon passes every check. GenerateChecksum 0 converts to False, so no
            ' check character is added.
            Dim code As Barcode128 = New Barcode128()
            With code
                .BarHeight = 50
                .Code = txtCodPrin.Text
                .GenerateChecksum = 0
                .CodeType = Barcode.CODE128
            End With

            ' Only Enter triggers the lookup. Any other key leaves this handler without effect,
            ' and the character is typed normally.
            If e.KeyChar = ControlChars.Cr Then
                If txtCodOper.Text <> "" Then
                    ' The text is placed unquoted into numeric where clauses below, so only digit
                    ' strings go on.
                    If Not EsCodigoNumerico(txtCodPrin.Text) Then
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El código que intenta introducir no existe!!!", 4)
                        txtCodPrin.Text = ""
                        PicMsg.Focus()
                        Exit Sub
                    End If
                    ' When no coupon matches, the lookup result is compared with "NULL" and
                    ' replaced by 0. This keeps the following where clause numeric.
                    Dim idCupon As String = iCLSdevuelveDts.DevuelveValor("id", "tblCupones", "where Cod_barra=" & txtCodPrin.Text, "S").Trim()
                    Dim opCanc As String = ""
                    ' The Boolean literal differs by back end: .F. for AdminPAQ and 0 otherwise.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        opCanc = " and cancela=.F."
                    Else
                        opCanc = " and cancela=0"
                    End If
                    If idCupon = "NULL" Then
                        idCupon = "0"
                    End If
                    ' Looks for an uncancelled operator capture that already uses this coupon id.
                    ' Any match means the coupon was captured before.
                    Dim id_cap As String = iCLSdevuelveDts.DevuelveValor("ident", "tblcapturaoper", "where cupones =" & idCupon & " " & opCanc, "S").Trim()
                    ' Number of days a coupon stays valid, read from config ident 69. A value of 0
                    ' skips the expiry check.
                    Dim minCuponOp As Integer = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=69", "S")

                    If id_cap = "NULL" Or id_cap = "" Then
                        ' buscaCodigo returns 1 when the barcode is not yet in the grid and 2 when
                        ' it is.
                        If buscaCodigo() = 1 Then
                            Dim dtPro As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Both queries return the same columns in the same order. Column 0
                                ' is the product code. Ord_prod joins order, folio, "->" and
                                ' document type, with "_" and the series appended when a series
                                ' exists. Because every join is inner, a coupon missing a product,
                                ' activity, plan or label row returns nothing.
                                dtPro = iCLSdevuelveDts.DevuelveDTS("CCODIGOP01,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,IIF(seriedoc='', allTRIM(STR(PP.orden)) + allTRIM(folio) + '->' + PP.tipodoc,allTRIM(STR(PP.orden)) + allTRIM(folio) + '->' + allTRIM(PP.tipodoc)+'_'+allTRIM(seriedoc)) as Ord_prod,Fecha_crea,minactiv,tblCupones.id,estatus,Abrevia,orden,min_ci,COSTACTIV,orden", "tblcupones inner join mgw10005 on tblcupones.Id_prod=mgw10005.CIDPRODU01 inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblEtiqueta on tblCupones.Tipo_cupon=tblEtiqueta.Tipo", "WHERE Cod_barra=" & txtCodPrin.Text, 0).Tables(0)
                            Else
                                dtPro = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END Ord_prod,Fecha_crea,minactiv,tblCupones.id,estatus,Abrevia,orden,min_ci,COSTACTIV,orden", "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblEtiqueta on tblCupones.Tipo_cupon=tblEtiqueta.Tipo", "WHERE Cod_barra=" & txtCodPrin.Text, 3).Tables(0)
                            End If

                            If dtPro.Rows.Count > 0 Then
                                ' estatus 0 marks a cancelled coupon. The handler exits before the
                                ' text box is cleared, so the scanned text stays.
                                If CInt(dtPro.Rows(0).Item("estatus")) = 0 Then
                                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El código que intenta introducir está cancelado!!!", 3)
                                    PicMsg.Focus()
                                    Exit Sub
                                End If

                                If minCuponOp <> 0 Then
                                    Dim fecha As Date
                                    ' Format 2 is the short date, so the time of day is dropped
                                    ' before adding days. For example, created on day 1 with 5
                                    ' days gives day 6 at 00:00, and any labour date on day 6 is
                                    ' already too late.
                                    fecha = FormatDateTime(dtPro.Rows(0).Item("Fecha_crea"), 2)
                                    fecha = fecha.AddDays(minCuponOp)
                                    If fecha <= dtpFechaLab.Value Then
                                        MsgBox("El cupón que intenta introducir ya caducó", MsgBoxStyle.Exclamation)
                                        Exit Sub
                                    End If
                                End If

                                Dim Img As Bitmap
                                ' Renders the bars black on white, then copies them onto a white
                                ' bitmap of the same size, 4 pixels from the top. Img is created
                                ' outside the Using blocks, so it survives them and is handed to
                                ' picCodigo.
                                Using imgCodigo As Drawing.Image = code.CreateDrawingImage(Drawing.Color.Black, Drawing.Color.White), bm As New Bitmap(imgCodigo)
                                    Img = New Bitmap(bm.Width, bm.Height)
                                    Using consonantG As Graphics = Graphics.FromImage(Img), brochaBlanca As New SolidBrush(Color.White)
                                        consonantG.FillRectangle(brochaBlanca, 0, 0, bm.Width, bm.Height)
                                        consonantG.DrawImage(bm, 0, 4)
                                    End Using
                                End Using
                                picCodigo.Image = Img

                                ' Column 0 is the product code. A coupon passes its pieces and the
                                ' activity's minutes per piece; C.I. coupons pass 1 and the coupon's min_ci.
                                If dtPro.Rows(0).Item(0).ToString().Trim() = "C.I." Then
                                    calculaValor(1, dtPro.Rows(0).Item("min_ci"), CInt(dtPro.Rows(0).Item("orden")), dtPro.Rows(0).Item("Ord_prod").ToString().Trim())
                                Else
                                    calculaValor(dtPro.Rows(0).Item("Num_piezas"), dtPro.Rows(0).Item("minactiv"), CInt(dtPro.Rows(0).Item("orden")), dtPro.Rows(0).Item("Ord_prod").ToString().Trim())
                                End If

                                ' Takes the same minutes column that was passed to calculaValor,
                                ' as a Double.
                                Dim min_ci As Double = dtPro.Rows(0).Item(If(dtPro.Rows(0).Item(0).ToString().Trim() = "C.I.", "min_ci", "minactiv"))
                                ' The activity's minutes (min_ci for C.I. coupons): orders flagged with
                                ' muestra=1 raise them by the percentage in config ident 70. For
                                ' example, 12 minutes with 25 gives 15. C.I. coupons keep the base value.
                                If CDbl(iCLSdevuelveDts.DevuelveValor("muestra", "transacciodocto", "where folio=" & dtPro.Rows(0).Item("orden").ToString().Trim() & " and concep='OP'", "S")) = 1 Then
                                    Dim sMuest As Double = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "S").Trim()
                                    If dtPro.Rows(0).Item(0).ToString().Trim() <> "C.I." Then
                                        min_ci = min_ci + ((min_ci * sMuest) / 100)
                                    End If
                                End If

                                ' Column 1 holds the barcode that buscaCodigo compares. The base
                                ' min_ci goes in column 10 and the adjusted minutes in column 14.
                                dgvAsignacion.Rows.Add(dtPro.Rows(0).Item("id"), txtCodPrin.Text, dtPro.Rows(0).Item(0), dtPro.Rows(0).Item("nomactiv"), dtPro.Rows(0).Item("Num_piezas"), dtPro.Rows(0).Item("Num_bulto"), Now.ToString("hh:mm:ss tt"), dtPro.Rows(0).Item("codactiv"), "0", dtPro.Rows(0).Item("Abrevia"), dtPro.Rows(0).Item("min_ci"), FormatDateTime(dtpfechaMov.Value, 2), FormatDateTime(dtpFechaLab.Value, 2), dtPro.Rows(0).Item("costactiv"), min_ci, dtPro.Rows(0).Item("orden"))
                            Else
                                ' Reached when the barcode matches no coupon that has all the
                                ' joined rows.
                                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El código que intenta introducir no existe!!!", 4)
                                PicMsg.Focus()
                            End If
                        Else
                            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El código que intenta introducir ya existe!!!", 2)
                            PicMsg.Focus()
                        End If
                        ' Clears the box after a grid duplicate, after a not-found result and
                        ' after success. It is not cleared after the cancelled or expired exits.
                        txtCodPrin.Text = ""
                    Else
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El código de barras que intenta introducir ya fue capturado!!!", 6)
                        txtCodPrin.Text = ""
                        PicMsg.Focus()
                    End If
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Faltan datos por capturar!!!", 16)
                    txtCodPrin.Text = ""
                    PicMsg.Focus()
                End If
            End If
        Catch ex As Exception
            ' Any failure in the lookups or conversions only shows its message. The grid and the
            ' text box are left as they were at that point.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the ASCII digits 0 to 9 pass, and an empty string fails. For example, "00123" passes,
    ''' while "12 3" or "-5" fail.
    ''' </summary>
    Private Function EsCodigoNumerico(texto As String) As Boolean
        If texto = "" Then Return False
        For Each c As Char In texto
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Scans grid column 1, where the handler stores each scanned barcode, and returns 2 at the
    ''' first row equal to the current text, otherwise 1. An empty grid gives 1.
    ''' </summary>
    Function buscaCodigo() As Byte
        Dim _resulta As Byte = 1
        For i = 0 To dgvAsignacion.RowCount - 1 Step 1
            If txtCodPrin.Text = dgvAsignacion.Item(1, i).Value Then
                _resulta = 2
                Exit For
            End If
        Next
        Return _resulta
    End Function

    Private Sub btnProducto_Click(sender As System.Object, e As System.EventArgs) Handles btnProducto.Click
        buscaOperador(txtCodOper, 0)
    End Sub
End Class
