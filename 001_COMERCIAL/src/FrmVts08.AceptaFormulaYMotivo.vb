' Handles the formula panel and the suspension request of FrmVts08. Accepting the panel evaluates
' each row's formula with the values typed in the grid. It writes the result back to
' estruc_producto and keeps a colon-separated entry per formula in lstFrmDocto, using
' buscarFormula to choose between adding and replacing. Cancelling only hides the panel and
' re-enables the header, detail and toolbar. Every event handler calls fraEstado first. The
' suspension request checks the state, motive and password, sends an e-mail and then logs a row in
' Seguimientolog whatever the e-mail result.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

#Region "Manipulacion de Formulas"
    ''' <summary>
    ''' Closes the panel without touching estruc_producto or lstFrmDocto.
    ''' </summary>
    Private Sub TsbCalncelaForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbCalncelaForm.Click
        Call fraEstado()
        pnlFormulas.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        ToolStrip1.Enabled = True
    End Sub

    Private Sub TsbAceptaForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbAceptaForm.Click
        Call fraEstado()
        Dim oScript As New MSScriptControl.ScriptControl()
        oScript.UseSafeSubset = True
        oScript.Language = "VBScript"
        ' ReDim without Preserve sizes sArrFormula to one slot per row and clears its previous
        ' contents.
        ReDim sArrFormula(dgvValorFormula.Rows.Count - 1)
        For fila As Integer = 0 To dgvValorFormula.Rows.Count - 1
            Dim sResul As String
            Dim sResula As String

            ' The last grid column holds the structure code. Its stored formula reads "id:text",
            ' and only the part before the last colon is kept as the id used to look up
            ' tblFormulas.
            Dim sFormula As String = IClsDevuelveDts.DevuelveValor("formula", "estruc_producto", "where codigo='" & Me.dgvValorFormula.Item(dgvValorFormula.Columns.Count - 1, fila).Value & "'", "S")
            'Migración 2017
            sFormula = sFormula.Substring(0, sFormula.LastIndexOf(":"))
            sResul = IClsDevuelveDts.DevuelveValor("formula", "tblFormulas", "where idformula=" & sFormula, "S")
            sResula = sResul
            ' From column 8 on, even columns hold a variable name and the next column holds its
            ' value, and the last column is excluded. Example: name "L" with value "2.5" turns
            ' "[L]*2" into "[L=2.5]*2" in sResul, which is kept as a record, and into "2.5*2" in
            ' sResula, which is evaluated.
            For columna As Integer = 8 To Me.dgvValorFormula.Columns.Count - 2
                If columna Mod 2 = 0 Then
                    ' Rows with an empty name are skipped, so their placeholders stay in both
                    ' strings.
                    If dgvValorFormula.Item(columna, fila).Value <> "" Then
                        Dim sReemplazo As String
                        sReemplazo = "[" & dgvValorFormula.Item(columna, fila).Value & "=" & dgvValorFormula.Item(columna + 1, fila).Value & "]"
                        sResul = sResul.Replace("[" & dgvValorFormula.Item(columna, fila).Value & "]", sReemplazo)
                        sResula = sResula.Replace("[" & dgvValorFormula.Item(columna, fila).Value & "]", dgvValorFormula.Item(columna + 1, fila).Value)
                    End If
                End If
            Next
            Dim dRes As Double
            If sResula.Contains("Round") Then
                If sResula.Contains(",") Then
                    'Limpiar expresión en Round
                    Dim lResul() As Char = sResula.ToArray
                    Dim cv As Byte = 0
                    Dim sQuitaDecimales As String = Nothing
                    Dim sNum As String = Nothing
                    ' The scan starts at index 4, past "Roun". cv is 0 until the first "(", then 1
                    ' while the expression is collected into sNum, then 2 after the comma while
                    ' the decimals spec goes into sQuitaDecimales, with ")" dropped. Example:
                    ' "Round(5/2,0-)" gives sNum "5/2" and sQuitaDecimales "0-".
                    For i As Integer = 4 To lResul.Length - 1
                        If lResul(i) = "(" And cv = 0 Then
                            cv = 1
                        ElseIf lResul(i) = "," And cv = 1 Then
                            cv = 2
                        ElseIf lResul(i) <> ")" And cv = 2 Then
                            sQuitaDecimales += lResul(i)
                        Else
                            If cv = 1 Then
                                sNum += lResul(i)
                            End If
                        End If
                    Next
                    dRes = oScript.Eval(sNum)
                    ' A trailing "+" rounds halves away from zero, a trailing "-" rounds them to
                    ' even, and no suffix rounds away from zero. With 2.5, "0+" gives 3 and "0-"
                    ' gives 2.
                    If sQuitaDecimales.Contains("+") Then
                        Dim nPosDec As Integer = sQuitaDecimales.Substring(0, sQuitaDecimales.IndexOf("+"))
                        dRes = Math.Round(dRes, nPosDec, MidpointRounding.AwayFromZero)
                    ElseIf sQuitaDecimales.Contains("-") Then
                        Dim nPosDec As Integer = sQuitaDecimales.Substring(0, sQuitaDecimales.IndexOf("-"))
                        dRes = Math.Round(dRes, nPosDec, MidpointRounding.ToEven)
                    Else
                        Dim nPosDec As Integer = sQuitaDecimales
                        dRes = Math.Round(dRes, nPosDec, MidpointRounding.AwayFromZero)
                    End If
                End If
            Else
                ' Without Round, the whole substituted expression is evaluated by the script
                ' engine.
                dRes = oScript.Eval(sResula)
            End If

            ' Saves the annotated formula under the same id together with the computed result as
            ' the structure row's cantidad.
            Call IClsManttoTablas.operacion("update estruc_producto set formula='" & sFormula & ":" & sResul & "',cantidad=" & dRes & " where codigo='" & dgvValorFormula.Item(dgvValorFormula.Columns.Count - 1, fila).Value & "'")
            Dim sParaBusFrm As String
            ' Entry fields: 0 formula id, 1 annotated text, 2 product id looked up from the code
            ' in column 2, 3 one-based DgvPedidos row, 4 result, 5 structure code. buscarFormula
            ' matches on fields 0, 3 and 5.
            sParaBusFrm = sFormula & ":" & sResul & ":" & IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admproductos"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01='", "ccodigoproducto='") & dgvValorFormula.Item(2, fila).Value & "'", "S") & ":" & DgvPedidos.CurrentRow.Index + 1 & ":" & dRes & ":" & dgvValorFormula.Item(dgvValorFormula.Columns.Count - 1, fila).Value
            Dim posFrm As Integer
            Dim pos As Integer
            posFrm = buscarFormula(sParaBusFrm, pos)
            ' 0 means no matching entry. Both 1 and -1 replace the entry at pos, so a changed text
            ' overwrites the old one.
            If posFrm = 0 Then
                'añade formula
                lstFrmDocto.Add(sFormula & ":" & sResul & ":" & IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admproductos"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01='", "ccodigoproducto='") & dgvValorFormula.Item(2, fila).Value & "'", "S") & ":" & DgvPedidos.CurrentRow.Index + 1 & ":" & dRes & ":" & dgvValorFormula.Item(dgvValorFormula.Columns.Count - 1, fila).Value)
            Else
                'modifica formula
                lstFrmDocto.Item(pos) = sParaBusFrm
            End If
        Next
        pnlFormulas.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        ToolStrip1.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Returns 0 when nothing matches and leaves iPosicion unchanged. It returns 1 on a match with
    ''' the same text and -1 when field 1 differs. Every entry is checked, so the last match sets
    ''' both the result and iPosicion. Both strings need at least six colon-separated fields.
    ''' </summary>
    Public Function buscarFormula(ByVal scadena As String, ByRef iPosicion As Integer) As Integer
        Call fraEstado()
        buscarFormula = 0
        Dim cadSplit() As String = scadena.Split(":")
        Dim posFrm As Integer = 0
        For Each cadena As String In lstFrmDocto
            Dim cadSplitlst() As String = cadena.Split(":")
            If cadSplit(0) = cadSplitlst(0) And cadSplit(3) = cadSplitlst(3) And cadSplit(5) = cadSplitlst(5) Then
                buscarFormula = 1
                If cadSplit(1) <> cadSplitlst(1) Then
                    buscarFormula = -1
                End If
                iPosicion = posFrm
            End If
            posFrm = posFrm + 1
        Next
    End Function

    Private Sub dtpFechaEnt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaEnt.ValueChanged
        Call fraEstado()
    End Sub

    Private Sub BtnCanPedido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCanPedido.Click
        Call fraEstado()
        Try
            ' cancelar runs between iniciaSDK and terminaSDK, and any exception is shown in a
            ' message box.
            iClsFuncionesSDK.iniciaSDK()
            cancelar()
            iClsFuncionesSDK.terminaSDK()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lswDoctos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lswDoctos.SelectedIndexChanged
        Call fraEstado()
    End Sub

    Private Sub BtnSolicitud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSolicitud.Click
        Call fraEstado()
        Try
            Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
            ' VB evaluates this as (estado < 3) = 0. True converts to -1, so the warning shows
            ' when estado is 3 or more, and the request goes on only below 3.
            If estado < 3 = 0 Then
                MsgBox("El pedido no se encuentra en el área de responsabilidad")
            Else
                If CmbMotivo.Text = "" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Debes selecionar un motivo para la suspención del documento", 3)
                    Exit Sub
                Else
                    ' 36 asks with Yes/No buttons and a question icon. Any answer but Yes ends the
                    ' handler silently.
                    If MsgBox("Verifica si tu motivo de petición de suspención es el correcto!!", 36, "Solicitud de suspención") = MsgBoxResult.Yes Then
                        ' A wrong password clears the box and stops before any e-mail is sent or
                        ' any row is logged.
                        If Not txtPwd.Text = claveUser Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 5)
                            txtPwd.Text = ""
                            LblInfo.Focus()
                            Exit Sub
                        End If
                        Dim sdepto As String
                        ' The department comes from the concept matching the current estado for
                        ' document type 10.
                        sdepto = Trim(IClsDevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=" & estado & " AND ctipodoc=10", "S"))
                        Dim nResul As Byte = 255
                        nResul = IClsAutomatizacionOffice.EnvioCorreoElectronico(973, vbCr & "Solicitud de suspención el pedido: " & vbCr & "Folio:                     " & Trim(txtFolio.Text) & vbCr & "Motivo de suspensión:      " & Trim(CmbMotivo.Text) & vbCr & "De la manera más atenta, solicito la supensión del pedido antes mencionado ", txtFolio.Text)
                        ' A result of 0 shows nothing, 1 reports that Outlook is missing, and any
                        ' other value reports an error. The log row below is written in all three
                        ' cases.
                        If nResul = 0 Then
                        ElseIf nResul = 1 Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 6)
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 2)
                        End If
                        Dim stiposuspencion As String
                        stiposuspencion = CmbMotivo.SelectedValue
                        Dim sEti As String
                        ' ".T." and ".F." are used only by the AdminPAQ insert, as literals inside
                        ' the SQL text. The other branch passes 1 or 0 as parameters.
                        If ChkEtiqueta.Checked = True Then
                            sEti = ".T."
                        Else
                            sEti = ".F."
                        End If
                        Dim sReEti As String
                        If ChkReetiqueta.Checked = True Then
                            sReEti = ".T."
                        Else
                            sReEti = ".F."
                        End If
                        Dim dfecha As Date = ICLSLlenaControl.FechaServer
                        ' The AdminPAQ branch writes the date as a braced literal, and the other
                        ' branch writes it as a quoted string. The folio goes in through Val, so
                        ' only its leading number is stored.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            Call ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc)values(@p0," & estado & ",@p1," & sEti & "," & sReEti & "," & stiposuspencion & "," & dfecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P')", Val(txtFolio.Text), Trim(sdepto))
                        Else
                            Call ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc)values(@p0," & estado & ",@p1,@p2,@p3," & stiposuspencion & ",'" & dfecha.ToString("yyyy/MM/dd HH:mm:ss") & "','P')", Val(txtFolio.Text), Trim(sdepto), If(ChkEtiqueta.Checked, 1, 0), If(ChkReetiqueta.Checked, 1, 0))
                        End If
                        ' Clearing the folio and password means another request needs both entered
                        ' again.
                        txtFolio.Text = ""
                        txtPwd.Text = ""
                        txtFolio.Focus()
                        Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Se ha enviado la solicitud de suspención", 7)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
