' Loads a purchase order from the dtPedido table into the form. Header boxes, totals and status
' labels come from the first row, and each row becomes one line in DgvCompras. The code then
' checks the order's "Seguimiento" state and whether the customer is still active. The reference
' panel opens centred on the form over the other groups. llenar needs dtPedido, decPrecio and
' decCantidad set before it runs, and the grid lines assume every row shares the same header
' columns.
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    Private Sub llenar()
        limpiar()

        If dtPedido.Rows.Count > 0 Then

            TxtCodigo.Text = dtPedido(0)("Ccodigoc01").ToString.Trim
            TxtNombre.Text = dtPedido(0)("Crazonso01").ToString.Trim
            txtMoneda.Text = dtPedido(0)("Cnombrem01").ToString.Trim
            ' Shows the exchange rate with four decimals, no leading zero, no parentheses and no
            ' grouping. For example, "17.5" becomes "17.5000" and 0.5 becomes ".5000".
            txtTipo.Text = FormatNumber(dtPedido(0)("Ctipocam01").ToString.Trim, 4, False, False, False)

            dtpFechaPed.Value = dtPedido(0)("Cfecha").ToString.Trim
            dtpfechaVen.Value = dtPedido(0)("Cfechave01").ToString.Trim
            dtpFechaEnt.Value = dtPedido(0)("Cfechaen01").ToString.Trim
            Txtserie.Text = dtPedido(0)("Cseriedo01").ToString.Trim
            ' The order id is taken from the first row only, since every row belongs to the same
            ' document.
            dIdPedido = dtPedido(0)("Ciddocum01").ToString.Trim

            txtobserv.Text = dtPedido(0)("Cobserva01").ToString.Trim

            txtRef.Text = dtPedido(0)("Creferen01").ToString.Trim
            txtExt1.Text = dtPedido(0)("Ctextoex01").ToString.Trim
            txtExt2.Text = dtPedido(0)("Ctextoex02").ToString.Trim
            txtExt3.Text = dtPedido(0)("Ctextoex03").ToString.Trim
            txtImp1.Text = dtPedido(0)("Cimporte01").ToString.Trim
            txtImp2.Text = dtPedido(0)("Cimporte02").ToString.Trim
            txtImp3.Text = dtPedido(0)("Cimporte03").ToString.Trim


            Dim sConsultarLista As String() = New String(7) {}
            sConsultarLista(0) = dtPedido(0)("Ctextoex01").ToString.Trim
            sConsultarLista(1) = dtPedido(0)("Ctextoex02").ToString.Trim
            sConsultarLista(2) = dtPedido(0)("Cfechaex01").ToString.Trim
            sConsultarLista(3) = dtPedido(0)("Creferen01").ToString.Trim

            sConsultarLista(4) = dtPedido(0)("Ctextoex01").ToString.Trim
            sConsultarLista(5) = dtPedido(0)("Cimporte01").ToString.Trim
            sConsultarLista(6) = dtPedido(0)("Cimporte02").ToString.Trim
            sConsultarLista(7) = dtPedido(0)("Ctextoex03").ToString.Trim

            ' The reference icon shows only when at least one of these eight fields has text. For
            ' example, Creferen01 = "A1" with the rest empty joins to "A1", so picRef is shown; if
            ' all eight are empty the result is "" and the icon is hidden.
            Dim sConsulta As String = String.Concat(sConsultarLista)
            If CStr(sConsulta) <> "" Then
                picRef.Visible = True
            Else
                picRef.Visible = False
            End If

            txtSub.Text = FormatNumber(dtPedido(0)("Cneto").ToString.Trim, decPrecio, False, False, False)
            ' Unlike the subtotal and total, the tax amount keeps the leading zero, puts negatives
            ' in parentheses and groups thousands.
            txtIva.Text = FormatNumber(dtPedido(0)("Cimpuesto1").ToString.Trim, decPrecio, True, True, True)
            txtTotal.Text = FormatNumber(dtPedido(0)("Ctotal").ToString.Trim, decPrecio, False, False, False)
            txtDesc.Text = FormatNumber(dtPedido(0)("Cdescuen01").ToString.Trim, decPrecio, False, False, False)

            lblEstado.Visible = False
            ' Any value other than "1", including an empty string, clears the label text.
            If dtPedido(0)("CIMPRESO").ToString.Trim = "1" Then
                lblEstado.Text = "Impreso/"
            Else
                lblEstado.Text = ""
            End If

            ' Total less subtotal, as the boxes above show them. CDbl throws if either column is
            ' DBNull.
            Dim diferencia As Double = CDbl(dtPedido(0)("Ctotal")) - CDbl(dtPedido(0)("Cneto"))

            ' A cancelled document replaces any "Impreso/" text set above, because this check runs
            ' after it.
            If CDbl(dtPedido(0)("CCANCELADO")) = 1 Then
                lblEstado.Text = "Documento Cancelado"
            ElseIf diferencia = 0 Then

            ElseIf CDbl(dtPedido(0)("CIMPRESO")) = 0 Then

            End If

            ' The total units use decCantidad rather than the price decimals used by the money
            ' boxes.
            txtTotalProd.Text = FormatNumber(dtPedido(0)("CTOTALUN01"), decCantidad, False, False, False)

            Dim j As Integer
            Dim sid As String

            If dtPedido.Rows.Count > 0 Then
                ' Adding Rows.Count rows in one call gives index j a row for every line of
                ' dtPedido, so the loop can write cells by position.
                DgvCompras.Rows.Add(dtPedido.Rows.Count)
                For j = 0 To dtPedido.Rows.Count - 1

                    DgvCompras(Ccodigo.Index, j).Value = dtPedido(j)("CCODIGOP01").ToString.Trim

                    DgvCompras(Cnombre.Index, j).Value = dtPedido(j)("CNOMBREP01").ToString.Trim
                    DgvCompras(Ccantidad.Index, j).Value = FormatNumber(dtPedido(j)("Cunidades").ToString.Trim, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False)


                    DgvCompras(Cprecio.Index, j).Value = FormatNumber(dtPedido(j)("CPRECIO").ToString.Trim, decPrecio, TriState.UseDefault, TriState.True, TriState.False)

                    DgvCompras(Calmacen.Index, j).Value = dtPedido(j)("Ccodigoa01").ToString.Trim
                    DgvCompras(Cunidad.Index, j).Value = dtPedido(j)("CNOMBREU01").ToString.Trim

                    DgvCompras(Cneto.Index, j).Value = FormatNumber(dtPedido(j)("Cneto1").ToString.Trim, decPrecio, TriState.UseDefault, TriState.False, TriState.UseDefault)
                    DgvCompras(CIva.Index, j).Value = FormatNumber(dtPedido(j)("Cimpuesto11").ToString.Trim, decPrecio, TriState.True, TriState.True, TriState.True)
                    DgvCompras(Ctotal.Index, j).Value = FormatNumber(dtPedido(j)("Ctotal1").ToString.Trim, decPrecio, TriState.UseDefault, TriState.False, TriState.True)


                    sid = dtPedido(j)("Ciddocum01").ToString.Trim
                    DgvCompras(CidMov.Index, j).Value = dtPedido(j)("Cidmovim01").ToString.Trim
                    ' CDate throws if Cfechaex01 is empty or can't be read as a date, which stops
                    ' the fill partway through.
                    DgvCompras(Cfechaext.Index, j).Value = FormatDateTime(CDate(dtPedido(j)("Cfechaex01").ToString.Trim), DateFormat.ShortDate)
                    DgvCompras(Cobserv.Index, j).Value = dtPedido(j)("Cobserva011").ToString.Trim
                    DgvCompras(Cdescuento2.Index, j).Value = FormatNumber(dtPedido(j)("Cdescuen011").ToString.Trim, decPrecio, TriState.True, TriState.UseDefault, TriState.UseDefault)
                    ' The line discount percent uses the unit decimals and gets a "%" suffix. For
                    ' example, 5 with two decimals becomes "5.00%".
                    DgvCompras(Cdescuento1.Index, j).Value = FormatNumber(dtPedido(j)("Cporcent06").ToString.Trim, OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.UseDefault) & "%"
                    ' The tax rate is shown with no decimals, so 16 becomes "16%".
                    DgvCompras(CporcenIva.Index, j).Value = FormatNumber(dtPedido(j)("Cporcent01").ToString.Trim, 0, TriState.True, TriState.False, TriState.True) & "%"

                Next
            Else
                DgvCompras.Rows.Add()
                btnGrid.Visible = False

            End If

            dtpfechaVen.Enabled = True
            dtpFechaEnt.Enabled = True

            ' Val turns the folio text into a number for the WHERE clause, so "12abc" becomes 12
            ' and a non-numeric folio becomes 0.
            estado = ICLSdevuelveDts.DevuelveValor("Estado", "Seguimiento", "WHERE Cfolio=" & Val(txtFolio.Text), "S")

            ' A result of the literal "NULL" marks the order as unreleased. estado is then reset
            ' to 0, so the numeric comparisons that follow still work.
            If estado = "NULL" Then
                LblEdo.Text = "Sin liberar"

                estado = 0

                DgvCompras.Focus()
                ' Gives the grid one blank row after the loaded lines, and the grid has just
                ' received focus.
                DgvCompras.Rows.Add()


            ElseIf estado < 5 Then

            ElseIf estado = 5 Or estado = 6 Then

            ElseIf estado > 9 Then

            End If

            btnGrid.Visible = False
            grbDetalle.Enabled = True

            Dim STATUS_DEL_CLIENTE As String = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Doubling single quotes keeps a customer code that contains ' inside the SQL
                ' string literal. The table and column names depend on which system sTipoSistema
                ' reports.
                STATUS_DEL_CLIENTE = ICLSdevuelveDts.DevuelveValor("Cestatus", "mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            Else
                STATUS_DEL_CLIENTE = ICLSdevuelveDts.DevuelveValor("CESTATUS", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            End If


            ' The string result is compared with the number 0, so Visual Basic converts it before
            ' comparing. A status of "0" shows the inactive-customer warning, type 3, and moves
            ' focus to the message box.
            If STATUS_DEL_CLIENTE = 0 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El cliente esta dado de baja... favor de consultar al administrador de sistemas", 3)
                picMensajes.Focus()
            End If


        End If

    End Sub

    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        ' Clears any message on screen (empty text, type 0) before the panel opens.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
        ' The panel is positioned before it is made visible, so it first appears already centred.
        ubicaPanel(pnlRef)
        pnlRef.Visible = True
        EstadoGrp(False)

    End Sub

    Private Sub ubicaPanel(ByRef pnlDatos As System.Windows.Forms.Panel)

        Dim YPositionCenter As Double
        Dim XPositionCenter As Double

        ' The panel is centred in the form's outer Width and Height. For example, a width of 800
        ' with a 300-wide panel gives X = 250.
        XPositionCenter = (Width - pnlDatos.Width) / 2

        YPositionCenter = (Height - pnlDatos.Height) / 2

        ' CType rounds a half to the nearest even integer, so 250.5 becomes 250. A panel larger
        ' than the form gets a negative position.
        pnlDatos.Location = New System.Drawing.Point(CType(XPositionCenter, Integer), CType(YPositionCenter, Integer))
    End Sub


End Class
