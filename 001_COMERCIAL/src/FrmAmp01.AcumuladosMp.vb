' Works over the rows of DgvEntradas: it sums quantities by product, warehouse and order criteria,
' merges rows by code into dgvCopia for an accumulated report, and keeps the distributed
' quantities of substitute components in lSustitutos within a required total. tsbAcumulados_Click
' drives the report: each entry row goes through buscaElemento, which either adds to an existing
' dgvCopia row or tells the caller to add a new one, and dgvCopia is then copied into a
' DtsReportes table and shown in FrmReportes02. Other handlers toggle a planning flag in a
' configuration table, take the document series from the selected order text, and open or reset
' the panel for adding raw materials.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds column 2 over every row whose column 0 matches the product and column 11 matches the
    ''' warehouse, and returns 0 when none match; for example, two matching rows of 3 and 4.5 give
    ''' 7.5.
    ''' </summary>
    Public Function buscaCodigo(ByRef sCodProd As String, ByVal sCodAlm As String) As Double
        Dim dTotal As Double = 0
        For iRen As Integer = 0 To DgvEntradas.RowCount - 1
            If sCodProd = DgvEntradas(0, iRen).Value And sCodAlm = DgvEntradas(11, iRen).Value Then
                dTotal += DgvEntradas(2, iRen).Value
            End If
        Next
        Return dTotal
    End Function

    ''' <summary>
    ''' A row counts only when all seven conditions hold, including the trimmed order being
    ''' contained in column 4 and txtOrdProd matching the upper-cased column 3; iPos ends as the
    ''' index of the last matching row and keeps its incoming value if nothing matches.
    ''' </summary>
    Public Function buscaRequerido(ByRef sCodProd As String, ByRef sComponente As String, ByRef sOrden As String, ByRef sTipo As String, ByRef sNombre As String, Optional ByRef iPos As Integer = 0) As Double
        Dim dTotal As Double = 0
        For iRen As Integer = 0 To DgvEntradas.RowCount - 1
            If sCodProd = DgvEntradas(0, iRen).Value And DgvEntradas(4, iRen).Value.ToString().Contains(Trim(sOrden)) And sComponente = DgvEntradas(13, iRen).Value And DgvEntradas(24, iRen).Value = sTipo And DgvEntradas(cseries.Index, iRen).Value = sSerMov And sNombre = DgvEntradas(15, iRen).Value And txtOrdProd.Text = UCase(DgvEntradas(3, iRen).Value) Then
                dTotal += DgvEntradas(2, iRen).Value
                iPos = iRen
            End If
        Next
        Return dTotal
    End Function

    Private Sub tsbAcumulados_Click(sender As Object, e As EventArgs) Handles tsbAcumulados.Click
        Try
            ' Both accumulators are cleared first so that repeated clicks do not add onto the
            ' previous totals.
            lAcumulado.Clear()
            dgvCopia.Rows.Clear()
            Dim sTexto As String = Nothing
            Dim oDts As DtsReportes
            Dim oFrmRep As FrmReportes02
            For iRen As Integer = 0 To DgvEntradas.RowCount - 1
                Dim sCodigo As String = CStr(DgvEntradas(0, iRen).Value)
                Dim dCantidad As Double = CDbl(DgvEntradas(2, iRen).Value)
                ' A result of 0 means the code is not yet in dgvCopia, so a new row is added with
                ' the quantity in column 2 and column 5 of the entry placed in column 6.
                If buscaElemento(sCodigo, dCantidad) = 0 Then
                    dgvCopia.Rows.Add(DgvEntradas(0, iRen).Value, DgvEntradas(1, iRen).Value, dCantidad, "", "", "", DgvEntradas(5, iRen).Value)
                    ' Each distinct code is listed once, at its first occurrence; for example,
                    ' codes A and B give "A --> x, B --> y, ".
                    sTexto = sTexto & DgvEntradas(0, iRen).Value.ToString().Trim() & " --> " & DgvEntradas(12, iRen).Value & ", "
                End If
            Next
            oDts = New DtsReportes
            For iRen As Integer = 0 To dgvCopia.Rows.Count - 1
                Dim oRow As DtsReportes.dttReportesRow = oDts.dttReportes.NewdttReportesRow()
                oRow.Col1 = Convert.ToString(dgvCopia(0, iRen).Value)
                oRow.Col2 = Convert.ToString(dgvCopia(1, iRen).Value)
                ' Shows the quantity with iDecimal decimals, a leading zero and digit grouping.
                oRow.Col3 = Convert.ToString(FormatNumber(dgvCopia(2, iRen).Value, iDecimal, TriState.True, TriState.UseDefault, TriState.True))
                oRow.Col4 = Convert.ToString(dgvCopia(6, iRen).Value)
                ' Every report row carries the whole sTexto list, not just its own code.
                oRow.Col5 = sTexto
                oDts.dttReportes.AdddttReportesRow(oRow)
            Next
            oFrmRep = New FrmReportes02("rptAmp01.rdlc", "dtsReportes_dttReportes", oDts.Tables(0), "DtsReportes_dttImagen", Nothing)
            oFrmRep.addParametros("NombreEmp", My.Forms.FrmPrincipal.PNomEmpresa)
            oFrmRep.Show(Me)
        Catch ex As Exception
            ' Any failure is shown to the user instead of being propagated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The search stops at the first row whose column 0 matches, adds the quantity to that row's
    ''' column 2 in place and returns 1; it returns 0 when no row matches.
    ''' </summary>
    Public Function buscaElemento(ByRef sCodigo As String, ByRef cantidad As Double) As Byte
        Dim bEncontrado As Byte = 0
        For iRen As Integer = 0 To dgvCopia.RowCount - 1
            If sCodigo = dgvCopia(0, iRen).Value Then
                dgvCopia(2, iRen).Value = dgvCopia(2, iRen).Value + cantidad
                bEncontrado = 1
                Exit For
            End If
        Next
        Return bEncontrado
    End Function

    Private Sub CmbOrdPro_SelectedValueChanged(sender As Object, e As EventArgs) Handles CmbOrdPro.SelectedValueChanged
        Dim sOrden As String = CmbOrdPro.Text
        ' Only the text after the first underscore is kept, so "OP_A_B" gives "A_B".
        If sOrden.Contains("_") Then
            sOrden = sOrden.Trim()
            txtSerieDoc.Text = sOrden.Substring(sOrden.IndexOf("_") + 1).Trim()
        Else
            txtSerieDoc.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Leaving the message picture clears the message shown by other handlers.
    ''' </summary>
    Private Sub picMsg_LostFocus(sender As Object, e As EventArgs) Handles picMsg.LostFocus
        ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "", 4)
    End Sub

    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Dim cCaracter As Char = e.KeyChar
        ' Only columns 2, 6 and 28 are limited to digits, backspace and a period; other columns
        ' accept any key.
        If iColum = 6 Or iColum = 28 Or iColum = 2 Then
            If Char.IsDigit(cCaracter) Or cCaracter = ControlChars.Back Or cCaracter = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCant_TextChanged(sender As Object, e As EventArgs) Handles txtCant.TextChanged
    End Sub

    Private Sub chkPlanea_CheckedChanged(sender As Object, e As EventArgs) Handles chkPlanea.CheckedChanged
        Dim sValor As String = Nothing
        If chkPlanea.Checked Then
            ' AdminPAQ stores logical values as ".T."/".F.", while other systems use 1/0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sValor = ".T."
            Else
                sValor = "1"
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sValor = ".F."
            Else
                sValor = "0"
            End If
        End If
        iclsManttoTablas.operacion("UPDATE tblconfiguraciontk SET Validar=" & sValor & " WHERE valor=99 and ctipodoc=101")
        ' The tables are reloaded and the combo is rebound so the order list reflects the changed
        ' setting.
        llenarTablas()
        CmbOrdPro.DataSource = dtOrdProd
    End Sub

    ''' <summary>
    ''' Sums the other substitutes of the same parent for the current order and adds dCant; with a
    ''' required 10 and others of 4 and 3, dCant 2 gives 9 and is stored, while dCant 4 gives 11 and
    ''' returns 0. It also returns 0 if no entry has sCodProdH.
    ''' </summary>
    Private Function totalLista(ByRef sCodProdP As String, ByRef sCodProdH As String, ByRef dCant As Double, ByRef dTotalReq As Double) As Byte
        Dim dTotal As Double = 0
        For Each oSust As cSustitutos In lSustitutos
            If oSust.sCodigoP = sCodProdP Then
                If oSust.sCodigoH <> sCodProdH And oSust.sOrdProd = txtOrdProd.Text Then
                    dTotal = Math.Round(dTotal, OdbConnection.iDecimalesUnidades) + Math.Round(oSust.dCantidad, OdbConnection.iDecimalesUnidades)
                End If
            End If
        Next
        dTotal = Math.Round(dTotal + dCant, OdbConnection.iDecimalesUnidades)
        If dTotal <= dTotalReq Then
            For Each oSust As cSustitutos In lSustitutos
                If oSust.sCodigoH = sCodProdH Then
                    oSust.dCantidad = dCant
                    oSust.sOrdProd = txtOrdProd.Text
                    totalLista = 1
                    Exit For
                End If
            Next
        Else
            totalLista = 0
        End If
    End Function

    Private Function dTotalDistri(ByRef sCodP As String) As Double
        Dim dTotal As Double = 0
        For Each oSust As cSustitutos In lSustitutos
            ' Unlike totalLista, this total counts entries of every order.
            If oSust.sCodigoP = sCodP Then
                dTotal += oSust.dCantidad
            End If
        Next
        Return dTotal
    End Function

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' picMsg gets focus so that its LostFocus handler clears the message afterwards.
        If TxtCodigo.Text = "" Then
            ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Debe existir un código de componente para poder agregar nuevos insumos", 3)
            picMsg.Focus()
        Else
            PnlAgregaMp.Location = New Point(120, 256)
            PnlAgregaMp.Visible = True
            ' banAgregaMp stays 1 while the add panel is open and is reset to 0 on cancel.
            banAgregaMp = 1
            limpiaMp(False)
            cmbAlmMp.Text = ""
            ' Preselects the first warehouse with an ID above 0, read from the table that matches
            ' the system type.
            cmbAlmMp.SelectedText = iclsDevuelveDts.DevuelveValor("top(1) CIDALMACEN", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes"), "where CIDALMACEN>0", "I")
            almacenes()
        End If
    End Sub

    ''' <summary>
    ''' A false opcion disables the main panels while a raw material is being added, and true
    ''' enables them again.
    ''' </summary>
    Private Sub limpiaMp(ByRef opcion As Boolean)
        txtCodMp.Text = ""
        txtMpDescrip.Text = ""
        txtMpExis.Text = "0.0"
        txtMpCant.Text = "0.0"
        Panel1.Enabled = opcion
        grbMovMp.Enabled = opcion
        grbDetalle.Enabled = opcion
    End Sub

    Private Sub tsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click
        PnlAgregaMp.Visible = False
        banAgregaMp = 0
        limpiaMp(True)
    End Sub

    Private Sub btnMp_Click(sender As Object, e As EventArgs) Handles btnMp.Click
        buscaMP()
    End Sub

    Private Sub txtCodMp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodMp.KeyPress
    End Sub

    Private Sub txtCodMp_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodMp.KeyUp
    End Sub

End Class
