' Captures operator work against production coupons and saves it to tblcapturaoper. The operator
' or capture-clerk search fills the code boxes and the shared iIdOper, and the mold search fills
' idOperacion and the activity list. tsbGrabar then walks dgvAsignacion and inserts new coupon
' rows or updates the times of rows saved before, using column 8 as the saved flag and column 16
' as the row ident. ToolStripButton2 starts a new capture by clearing the form and taking the next
' folio. Status messages go to LblInfo and PicMsg, and they clear when PicMsg loses focus.
Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the operator search and copies the chosen code and name into the operator boxes when
    ''' captura is 0, or into the capture-clerk boxes otherwise; any exception is shown in a message
    ''' box.
    ''' </summary>
    Private Sub buscaOperador(ByVal txtCodigo As System.Windows.Forms.TextBox, Optional ByVal captura As Byte = 0)
        Try
            GCampo1 = "distinct codoper"
            GCampo2 = "nomoper"
            GCampo3 = "codoper"
            Gtabla = "tbloperarios"
            GCondicion = "where "
            ' The result is read back from FrmGen002_Busquedas.GCodigo, and an empty code means
            ' nothing below runs, so the form is left unchanged.
            iclsConfiguraControl.BuscaF3(txtCodigo, 8, 9, iCLSdevuelveDts.DevuelveDTS("distinct codoper codigo,nomoper descripcion,codoper identificador", "tbloperarios", "").Tables(0))
            If Not FrmGen002_Busquedas.GCodigo = "" Then
                If captura = 0 Then 'Es operador
                    Me.txtCodOper.Text = FrmGen002_Busquedas.GCodigo.Trim
                    Me.txtNomOper.Text = FrmGen002_Busquedas.GDescripcion.Trim
                    iIdOper = CInt((iCLSdevuelveDts.DevuelveValor("min(idoperario) idoperario", "tbloperarios", "where codoper='" & Me.txtCodOper.Text.Replace("'", "''") & "' ORDER BY idoperario", "S")).Trim)
                    Me.txtCodOper.Enabled = False

                    ' Fills the process list with only the processes linked to this operator code.
                    Me.cmbProceso.DataSource = iCLSdevuelveDts.DevuelveDTS("nombre,clave", "tbloperarios inner join procesos on tbloperarios.idproces=procesos.id_pross", "where codoper='" & Me.txtCodOper.Text.Replace("'", "''") & "'").Tables(0)

                Else 'Es capturista
                    Me.txtOpeCap.Text = FrmGen002_Busquedas.GCodigo.Trim
                    Me.txtNombreCap.Text = FrmGen002_Busquedas.GDescripcion.Trim
                    ' Both branches write iIdOper, so the search run last decides which idoperador
                    ' tsbGrabar stores.
                    iIdOper = CInt((iCLSdevuelveDts.DevuelveValor("min(idoperario) idoperario", "tbloperarios", "where codoper='" & Me.txtOpeCap.Text.Replace("'", "''") & "' ORDER BY idoperario", "S")).Trim)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOperacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOperacion.Click
        catOperaciones(txtCodOpe)
    End Sub
    ''' <summary>
    ''' Runs the mold search and always writes to txtCodOpe and txtNomOpe, whatever box is passed
    ''' in.
    ''' </summary>
    Private Sub catOperaciones(ByVal txtCodigo As System.Windows.Forms.TextBox)
        GCampo1 = "cve_molde"
        GCampo2 = "nombre"
        GCampo3 = "id_molde"
        Gtabla = "moldes"
        GCondicion = "WHERE "
        iclsConfiguraControl.BuscaF3(txtCodigo, 0, 1, Nothing)
        If Not FrmGen002_Busquedas.GCodigo = "" Then
            Me.txtCodOpe.Text = FrmGen002_Busquedas.GCodigo.Trim
            Me.txtNomOpe.Text = FrmGen002_Busquedas.GDescripcion.Trim
            idOperacion = CInt(FrmGen002_Busquedas.Gidentificador.Trim)
            Me.txtCodOpe.Enabled = False
            Dim ds As DataTable
            ' idOperacion is an Integer from CInt, so it is concatenated into the SQL without
            ' quotes.
            ds = iCLSdevuelveDts.DevuelveDTS("distinct nomactiv,idactivid", "tblasignacion inner join tblActividades on tblasignacion.idactivida=tblActividades.idactivid", "where idmolde=" & idOperacion).Tables(0)
            Me.cmbActividad.DataSource = ds

        End If
    End Sub
    Private Sub cmbProceso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProceso.SelectedIndexChanged
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reads the single configuration row with ctipodoc 661, which holds the meal minutes.
        Dim sValor As String = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=" & 661, "S").Trim
        ' "NULL" is the text DevuelveValor gives when no row exists, so the first save inserts and
        ' later saves update.
        If sValor = "NULL" Then
            Dim VSiguiente As String = iCLSdevuelveDts.DevuelveValor("max (ident)+1", "tblconfiguraciontk", "", "S").Trim
            ' Val reads the leading number of the text, so "45" stores 45 and an entry with no
            ' leading digits stores 0.
            iClsManttoTablas.operacion("insert into tblconfiguraciontk(ident,valor,descrip,validar,ctipodoc) values(" & VSiguiente &
                                       "," & Val(Me.txtMinComida.Text) & ",'Total de minutos para comedor',0,661)")
            MsgBox("El registro se guardo de forma correcta")
        Else
            iClsManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & Val(Me.txtMinComida.Text) & " WHERE ctipodoc=661")
            MsgBox("El registro se actualizo de la forma correcta")
        End If
    End Sub
    Private Sub txtMinComida_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinComida.TextChanged
    End Sub

    Private Sub txtMinComida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinComida.KeyPress
        iCLSLlenaControl.numeros(e, txtMinComida, 2, iDecimalesUnidades)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Nuevo clears the form before Folios writes the next folio into txtFolio, so the new
        ' folio is not wiped.
        Nuevo()
        Folios()
        ToolStripButton3.Enabled = True
        dtpFechaLab.Value = Now
        txtCodPrin.Enabled = True
        tsbGrabar.Enabled = True
        lblEstatus.Text = ""


    End Sub

    Private Sub tsbGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGrabar.Click
        Try
            If dgvAsignacion.RowCount > 0 Then
                ToolStripButton3.Enabled = True
                Dim cadena As String = Nothing
                Dim fechamov As DateTime = dtpfechaMov.Value
                Dim fechalab As DateTime = dtpFechaLab.Value

                For i As Integer = 0 To dgvAsignacion.RowCount - 1
                    cadena &= dgvAsignacion.Item(0, i).Value.ToString.Trim & ","
                Next
                cadena = cadena.Substring(0, cadena.Length - 1)
                Dim fechamov2, fechalab2, horaJ, horaJF As String
                fechamov2 = Nothing
                fechalab2 = Nothing
                horaJ = Nothing
                horaJF = Nothing

                ' Builds "H:MM am/pm" without turning the hour into 12-hour form: 9 and 5 give
                ' "9:05 am", and 14 and 30 give "14:30 pm".
                horaJ &= nudHora.Value & ":"
                horaJF &= nudHoraF.Value & ":"

                If nudMin.Value < 10 Then
                    horaJ &= "0" & nudMin.Value
                Else
                    horaJ &= nudMin.Value
                End If

                If nudMinF.Value < 10 Then
                    horaJF &= "0" & nudMinF.Value
                Else
                    horaJF &= nudMinF.Value
                End If

                If nudHora.Value < 12 Then
                    horaJ &= " am"
                Else
                    horaJ &= " pm"
                End If

                If nudHoraF.Value < 12 Then
                    horaJF &= " am"
                Else
                    horaJF &= " pm"
                End If

                ' idOperacion is reset to 0 here, so every row inserted below stores 0 in idmolde.
                idOperacion = 0
                Dim sMovOmitido As String
                ' sMovOmitido becomes the cancela value: ".F." is a FoxPro logical false for
                ' AdminPAQ, and "0" is used for the other database.
                If sTipoSistema = "AdminPAQ" Then
                    sMovOmitido = ".F."
                Else
                    sMovOmitido = "0"
                End If

                For j As Integer = 0 To dgvAsignacion.RowCount - 1
                    cadena &= dgvAsignacion.Item(0, j).Value.ToString.Trim & ","
                    ' The cell text is converted to DateTime, replacing the picker values read
                    ' above. A cell that is not a date throws, the Catch shows the message, and
                    ' the remaining rows are not processed.
                    fechamov = dgvAsignacion.Item(11, j).Value.ToString.Trim
                    fechalab = dgvAsignacion.Item(12, j).Value.ToString.Trim

                    If sTipoSistema = "AdminPAQ" Then
                        ' The {^yyyy/MM/dd} form is the Visual FoxPro strict date literal, and the
                        ' other database gets a quoted string in the same order.
                        fechamov2 = "{^" & fechamov.ToString("yyyy/MM/dd") & "}"
                        fechalab2 = "{^" & fechalab.ToString("yyyy/MM/dd") & "}"
                    Else
                        fechamov2 = "'" & fechamov.ToString("yyyy/MM/dd") & "'"
                        fechalab2 = "'" & fechalab.ToString("yyyy/MM/dd") & "'"
                    End If

                    ' Column 8 = "0" means the coupon row was never saved, so a full row is
                    ' inserted. Any other value only rewrites the work date, minutes and shift
                    ' times of the existing row, found by the ident in column 16.
                    If dgvAsignacion.Item(8, j).Value.ToString.Trim = "0" Then
                        'Grabado totalmente
                        Dim VSiguiente As String = iCLSdevuelveDts.DevuelveValor("Id_act", "tblCupones", "where id=" & NumeroSql(dgvAsignacion.Item(0, j).Value.ToString), "S").Trim
                        ' Id_act is read from tblCupones for the coupon id in column 0 and stored
                        ' as idactivida. Columns 6, 13 and 14 supply horacap, cost_act and
                        ' minu_act.
                        iClsManttoTablas.operacion("insert into tblcapturaoper(folio,idoperador,idmolde,idactivida,porceprod,totalpza,fecha,cupones,fechatra,jornamin,comidmin,horajor,horacap,cancela,horajorf,cost_act,minu_act)values(" & NumeroSql(txtFolio.Text) & "," & iIdOper & "," & idOperacion & "," & VSiguiente &
                        "," & Val(txtPorcenProd.Text) & "," & Val(txtTotPza.Text) &
                        "," & fechamov2 & "," & NumeroSql(dgvAsignacion.Item(0, j).Value.ToString) &
                        "," & fechalab2 & "," & Val(txtMinJornadas.Text) & "," & Val(txtMinComida.Text) &
                        ",'" & horaJ & "','" & dgvAsignacion.Item(6, j).Value.ToString.Trim.Replace("'", "''") & "'," & sMovOmitido & ",'" & horaJF &
                        "'," & NumeroSql(dgvAsignacion.Item(13, j).Value.ToString) & "," & NumeroSql(dgvAsignacion.Item(14, j).Value.ToString) & ")")
                        ' Column 8 is set to "1" only after the insert call has returned, and column 16
                        ' takes the new row's ident, by which a later Grabar updates it.
                        dgvAsignacion.Item(8, j).Value = "1"
                        ' CDec throws if the folio or the coupon cell is not numeric. MAX picks
                        ' the highest ident for this folio and coupon pair.
                        dgvAsignacion.Item(16, j).Value = ClsFuncionesTK.ConsultaParametros("SELECT MAX(ident) FROM tblcapturaoper WHERE folio=@p0 AND cupones=@p1", CDec(txtFolio.Text), CDec(dgvAsignacion.Item(0, j).Value)).Rows(0)(0)
                    Else
                        'Grabado parcialmente, solo actualiza horario
                        iClsManttoTablas.operacion("UPDATE tblcapturaoper set fechatra =" & fechalab2 _
                        & ",jornamin=" & Val(txtMinJornadas.Text) _
                        & ",comidmin=" & Val(txtMinComida.Text) _
                        & ",horajor='" & horaJ & "',horajorf='" & horaJF & "' WHERE ident=" & NumeroSql(dgvAsignacion.Item(16, j).Value.ToString))

                    End If

                Next
                ' Focusing PicMsg lets PicMsg_LostFocus clear the message once the user moves on.
                iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "La transacción se realizó de forma correcta", 4)
                Me.PicMsg.Focus()
            Else
                iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "No se puede realizar la operación. No hay registros que anexar!!!", 0)
                Me.PicMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub PicMsg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMsg.LostFocus
        iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", 3)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        'Cerrar los cupones
        Try
            ' Closes the capture-clerk panel. It clears the clerk fields and dgvAsigna, then
            ' re-enables the header and the menu, but only when dgvAsignacion has rows.
            If dgvAsignacion.RowCount > 0 Then
                txtOpeCap.Text = ""
                txtNombreCap.Text = ""
                txtCuponCap.Text = ""
                dgvAsigna.Rows.Clear()
                plnAsigna.Visible = False
                grbEncabezado.Enabled = True
                tstMenu.Enabled = True
            Else
                iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "Dedes de elegir un folio de cupón capturado", 1)
                Me.PicMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmGen22_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' The form disposes itself when its window handle is destroyed, unless disposal is already
        ' under way.
        If Not Disposing Then Me.Dispose()
    End Sub

    ''' <summary>
    ''' Guards values placed into SQL text. It returns the trimmed original text only when that text
    ''' parses as an invariant-culture decimal with an optional sign and a decimal point. Example: "
    ''' -12.5 " returns "-12.5", while "1,000", "1e3" and "" throw FormatException.
    ''' </summary>
    Private Function NumeroSql(ByVal sValor As String) As String
        Dim sTexto As String = sValor.Trim
        Dim dValor As Decimal
        If Not Decimal.TryParse(sTexto, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, dValor) Then
            Throw New FormatException("Valor numérico no válido: " & sTexto)
        End If
        Return sTexto
    End Function

    Private Sub Folios()
        ' Takes the next folio as one more than the highest stored folio. "41" becomes 42, and an
        ' empty table, read as "NULL" or "", starts at 1.
        txtFolio.Text = iCLSdevuelveDts.DevuelveValor("max(folio) folio", "tblcapturaoper", "", "S").Trim
        If txtFolio.Text = "NULL" Or txtFolio.Text = "" Then
            txtFolio.Text = "1"
        Else
            txtFolio.Text = CInt(txtFolio.Text) + 1
        End If

    End Sub

    ''' <summary>
    ''' Resets the capture to zero totals, an empty grid, cleared operator and mold codes, start and
    ''' end times of 1:00, and today's dates.
    ''' </summary>
    Private Sub Nuevo()
        dTotalMinCup = 0
        txtTotPza.Text = FormatNumber(0, iDecimalesUnidades)
        dgvAsignacion.Rows.Clear()
        txtCodOpe.Text = ""
        txtCodOper.Text = ""
        txtNomOpe.Text = ""
        txtNomOper.Text = ""
        nudHora.Value = 1
        nudHoraF.Value = 1
        nudMin.Value = 0
        nudMinF.Value = 0
        txtPorcenProd.Text = FormatNumber(0, iDecimalesUnidades)
        txtTotPza.Text = FormatNumber(0, iDecimalesUnidades)
        txtTotalMin.Text = FormatNumber(0, iDecimalesUnidades)
        dtpFechaLab.Value = Now
        dtpfechaMov.Value = Now
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        obtenFolio()

    End Sub

End Class
