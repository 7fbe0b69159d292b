' Adds administrative entries and generates serial numbers for FrmApt01. btnAdmon_Click appends a
' row to dgvEntradas2 only when the order has a planning row with a start date, and cargaMovAdmin
' later subtracts each row from lot stock and empties that grid. generaSerie fills dgvSeries with
' consecutive serials built from txtSerieIni. The two toolbar handlers ask for a privileged
' password when the count exceeds txtCantRes. TextBox1 carries a 0/1 flag between them:
' ToolStripButton9 sets it to 1 after an authorized generation, and the panel buttons reset it to
' 0.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub btnAdmon_Click(sender As Object, e As EventArgs) Handles btnAdmon.Click
        Try
            ventana(False, pnlAdmon)
            ' Quotes in both texts are doubled before being placed in the query. res is "NULL"
            ' when no planning row with a start date matches the order and product code.
            Dim res As String = iclsDevuelveDts.DevuelveValor("ident", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01", "WHERE ALLTRIM(STR(orden)) + ALLTRIM(folio)='" & Me.CmbOrdPro.Text.Replace("'", "''") & "' AND ccodigop01='" & Me.TxtProd.Text.Replace("'", "''") & "' AND finicial<>{/ /}", "S")
            If res.Trim = "NULL" Then
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El producto que intenta agregar no tiene fecha de inicio de producción", IMAGEN_ERROR)
                limpiaCampos()
                PicMsg.Focus()
            Else
                Dim Unidad As String
                ' The unit id is looked up by name from MaskedTextBox1, passed as a query
                ' parameter rather than joined into the text.
                Unidad = iclsDevuelveDts.DevuelveValorParametros("SELECT Cidunidad FROM Mgw10026 WHERE Cnombreu01 = @p0", "S", MaskedTextBox1.Text)
                dgvEntradas2.Rows.Add(TxtProd.Text, txtDescrip.Text, cmbAlmAdmon.SelectedValue, FormatNumber(txtAdmincant.Text, 2), CmbOrdPro.Text.Trim, idprod, idAlmacen, Unidad, identif, movExtra)
                tsbGuardar.Enabled = True
            End If
            ' limpiaCampos runs after either branch, so the error branch clears the fields a
            ' second time.
            limpiaCampos()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cargaMovAdmin()
        iclsFuncionesSDK.AcumuladoExistencias(dgvEntradas2)

        ' The configured key text is replaced by "Z" in every lot code before lookup. With a key
        ' "AB", the lot "AB12" is looked up as "Z12".
        Dim tipoportomar As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=3", "S").Trim

        ' The last grid row is not processed.
        For filagridsalidas As Integer = 0 To dgvEntradas2.RowCount - 2
            Dim lote As String = dgvEntradas2.Item(19, filagridsalidas).Value
            lote = lote.Replace(tipoportomar, "Z")
            Dim stockLotes As Double = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Lote='" & lote & "' AND Cidprodu01=" & dgvEntradas2.Item(6, filagridsalidas).Value, "S").Trim
            ' The stock is written back as an absolute value: a stock of 30 minus a quantity of 12
            ' in column 4 stores 18.
            Dim resta As Double = stockLotes - CDbl(dgvEntradas2.Item(4, filagridsalidas).Value)
            iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & resta & " WHERE Lote='" & lote & "' AND Cidprodu01=" & dgvEntradas2.Item(6, filagridsalidas).Value)
        Next
        ' The grid is emptied only after every row has been applied.
        dgvEntradas2.Rows.Clear()
    End Sub

    Private Sub chkAgrupado_Click(sender As Object, e As EventArgs) Handles chkAgrupado.Click
        ' llenarTablas has to run first so that dtOrdProd is refreshed before the combo is rebound
        ' to it.
        llenarTablas()
        CmbOrdPro.DataSource = dtOrdProd
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ' With the subproduct panel showing, the series panel opens over it. Otherwise the series
        ' panel closes and the header, detail and menu are re-enabled. Both branches reset the
        ' authorization flag in TextBox1.
        If pnlSubProd.Visible = True Then
            pnlSubProd.Enabled = False
            pnlSeries.Visible = True
            TextBox1.Text = 0
        Else
            pnlSeries.Visible = False
            TextBox1.Text = 0
            grbDetalle.Enabled = True
            grbEncabezado.Enabled = True
            tstMenu.Enabled = True
        End If

    End Sub

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Cancels mass generation. It empties the series grid and its inputs, unlocks ToolStrip1,
        ' hides the panel and resets the flag.
        dgvSeries.Rows.Clear()
        txtCanSerie.Text = ""
        txtSerieIni.Text = ""
        ToolStrip1.Enabled = True
        pnlGenMasi.Visible = False
        TextBox1.Text = 0
    End Sub

    Private Sub ToolStripButton11_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ToolStrip1.Enabled = False
        pnlGenMasi.Visible = True
    End Sub

    Private Sub txtCant_TextChanged(sender As Object, e As EventArgs) Handles txtCant.TextChanged
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Try
            ' Empty or non-numeric text in either box makes CDbl throw, and the Catch shows the
            ' message.
            If CDbl(txtCanSerie.Text) > CDbl(txtCantRes.Text) Then
                Select Case iclsLlenaControl.AutorizaProceso(txtPwd.Text, PRIVILEGIO_ENTRADAS)
                    Case TIENE_PRIVILEGIO
                        generaSerie()
                        ' The flag set to 1 lets ToolStripButton6 accept the excess count later
                        ' without asking for the password again.
                        TextBox1.Text = 1

                    Case NO_TIENE_PRIVILEGIO
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", IMAGEN_ERROR)
                        PicMsg.Focus()

                    Case Else
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", IMAGEN_ERROR)
                        PicMsg.Focus()

                End Select
                ' The password box is cleared whatever the result.
                txtPwd.Text = ""

            Else
                generaSerie()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub generaSerie()
        If txtCanSerie.Text <> "" Then
            Dim SerieIni As String = ""
            Dim ca As String = ""
            ' Digits collect in SerieIni. Each non-digit moves the pending digits and that
            ' character into the prefix ca, so only the trailing run of digits is counted.
            ' "A12B034" gives the prefix "A12B" and the start "034".
            For i As Integer = 1 To txtSerieIni.Text.Length
                If Mid(txtSerieIni.Text, i, 1) Like "#" Then
                    SerieIni = SerieIni & Mid(txtSerieIni.Text, i, 1)
                Else
                    ca = ca & SerieIni & Mid(txtSerieIni.Text, i, 1)
                    SerieIni = ""
                End If
            Next
            ' When there are no trailing digits, numbering starts at 1: "LOT" gives LOT1, LOT2 and
            ' so on.
            If SerieIni = "" Then SerieIni = "1"
            If txtSerieIni.Text <> "" Then
                ' New rows are added after any rows already in dgvSeries, and the numbering loop
                ' below renumbers every row, including the old ones.
                For a As Integer = 0 To CInt(txtCanSerie.Text) - 1
                    dgvSeries.Rows.Add()
                Next
                For Ren As Integer = 0 To dgvSeries.RowCount - 1
                    dgvSeries.Item(0, Ren).Value = ca & SerieIni
                    ' PadLeft keeps the width of the previous number: "034" becomes "035" and
                    ' "099" becomes "100". "999" becomes "1000", which widens the number.
                    SerieIni = (CInt(SerieIni) + 1).ToString().PadLeft(SerieIni.Length, "0"c)
                Next
                ToolStrip1.Enabled = True
                pnlGenMasi.Visible = True
            Else
                MsgBox("Introdu la serie inicial")
            End If
        Else
            MsgBox("Introduce la cantidad")
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' EndEdit commits a cell still being edited, so the count below includes it.
        dgvSeries.EndEdit()

        Dim contSe As Integer
        For filas As Integer = 0 To dgvSeries.Rows.Count - 1
            ' Only rows with a non-empty column 1 are counted.
            If dgvSeries.Item(1, filas).Value <> "" Then contSe += 1
        Next

        ' When the flag in configuration ident=47, ctipodoc=102 is set, the count must equal
        ' txtCantRes exactly, neither more nor fewer.
        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S") Then
            If contSe <> CDbl(txtCantRes.Text) Then
                MsgBox("No se permite capturar un valor diferente a: " + FormatNumber(txtCantRes.Text, iDecimalesUnidades))
                Exit Sub
            End If
        End If

        ' Capturing more rows than remain needs the password unless TextBox1 already holds 1 from
        ' an authorized generation. Within the limit, the rows are taken directly.
        If contSe > CDbl(txtCantRes.Text) Then
            If TextBox1.Text = 0 Then
                Select Case iclsLlenaControl.AutorizaProceso(txtPwd.Text, PRIVILEGIO_ENTRADAS)
                    Case TIENE_PRIVILEGIO
                        llenaSerie()
                        txtCant.Enabled = False
                    Case NO_TIENE_PRIVILEGIO
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", IMAGEN_ERROR)
                        PicMsg.Focus()
                    ' Any other result from AutorizaProceso skips llenaSerie and only clears the
                    ' password.
                    Case ERROR_CONTRASEÑA
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", IMAGEN_ERROR)
                        PicMsg.Focus()
                End Select
                txtPwd.Text = ""

            Else
                llenaSerie()
                txtCant.Enabled = True
            End If
        Else
            llenaSerie()
            txtCant.Enabled = True
        End If
    End Sub

End Class
