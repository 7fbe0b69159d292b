' Updates the production plan after goods are entered and closes orders that have reached their
' planned quantity. sacarMp goes through the entry grid and, for Entrada movements, recomputes
' ent_prod for each component row of the order (seccion above 2) in planea_produccion. It also
' updates the planeaseries row at the same position. cerrarOrden compares delivered against
' planned for each grid row, stamps the closing date and Estado=1 on the matching rows, passes
' rows with seccion below 2 to cerrarHijo, and mails a summary of the closed orders. The remaining
' handlers move focus or record which text box has it. Both procedures stop at the first exception
' and show its message.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.ServiceModel
Imports Newtonsoft.Json
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each grid row, the order's keys are read from planea_produccion by ident. The movement
    ''' type is global, so when it is not Entrada the loop updates nothing.
    ''' </summary>
    Private Sub sacarMp()
        Try
            For h = 0 To DgvEntradas.RowCount - 1
                If OdbConnection.tipoMovimiento = "Entrada" Then
                    Dim sCodigo, sSerie, sOrden, sTipoDoc, sSerieDoc, sIdprodu01, sPrc As String
                    sIdprodu01 = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(0, h).Value, "S").Trim
                    sSerie = iclsDevuelveDts.DevuelveValor("serie", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(4, h).Value, "S").Trim
                    sOrden = iclsDevuelveDts.DevuelveValor("orden", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(7, h).Value, "S").Trim
                    sTipoDoc = iclsDevuelveDts.DevuelveValor("tipodoc", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(5, h).Value, "S").Trim
                    sSerieDoc = iclsDevuelveDts.DevuelveValor("seriedoc", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(8, h).Value, "S").Trim
                    Dim Sgrupo = iclsDevuelveDts.DevuelveValor("subgrupo", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(2, h).Value, "S").Trim
                    Dim Cant = CDbl(DgvEntradas.Item(1, h).Value)
                    If sSerie = "NULL" Then
                        sSerie = "1"
                    End If
                    Dim dtsRM As DataTable = iclsDevuelveDts.DevuelveDTS("ident,salida_act,seccion,Ent_prod,cantidad_u", "planea_produccion", "WHERE padre='" & sIdprodu01 & "' and orden=" & sOrden & " and tipodoc='" & sTipoDoc & "' and seriedoc='" & sSerieDoc & "' and grupo=" & Sgrupo & " and seccion>2", 0).Tables(0)
                    ' Series rows are paired with component rows only by index, so the k-th
                    ' planeaseries row is updated with the k-th planea_produccion row. Series rows
                    ' beyond dtsRM's count are left untouched.
                    Dim dtsRp As DataTable = iclsDevuelveDts.DevuelveDTS("ident,salida_act,seccion,Ent_prod,cantidad_u", "planeaseries", "WHERE identpp=" & DgvEntradas.Item(22, h).Value, 0).Tables(0)
                    For k As Integer = 0 To dtsRM.Rows.Count - 1
                        Dim Cpro = 0.0
                        Dim Cprp = 0.0
                        ' A component whose process is MA-3 keeps its salida_act as ent_prod. Any
                        ' other component adds the entered quantity times Ent_prod, plus merma
                        ' when merma is positive.
                        If iclsDevuelveDts.DevuelveValor("proceso", "planea_produccion", "where ident=" & dtsRM(k)(0).ToString.Trim, "S").Trim = "MA-3" Then
                            'CANTIDAD SERIE SIN SERIE PRODUCTOS
                            Cpro = CDbl(dtsRM(k)(1))
                        Else
                            Dim nombre = txtDescrip.Text
                            ' The process name is the text after the first ">" in txtDescrip. With
                            ' no ">", IndexOf gives -1 and the whole text is used.
                            nombre = nombre.Substring(nombre.IndexOf(">") + 1)
                            Dim merma As Double = iclsDevuelveDts.DevuelveValor("MERMA", "PROCESOS", " Where nombre='" & nombre.Replace("'", "''") + "'", "I")
                            ' MERMA is scaled by cantidad_u and the entered quantity. For example,
                            ' merma 0.05, cantidad_u 2 and Cant 10 give 1; with Ent_prod 3 and
                            ' salida_act 4, Cpro = 1 + 10*3 + 4 = 35, or 4 + 3*10 = 34 when merma
                            ' is 0.
                            merma = merma * CDbl(dtsRM(k)(4)) * Cant
                            If merma > 0 Then
                                'CANTIDAD SERIE SIN SERIE PRODUCTOS
                                Cpro = merma + Cant * CDbl(dtsRM(k)(3)) + CDbl(dtsRM(k)(1))
                                If dtsRp.Rows.Count > k Then
                                    Cprp = merma + Cant * CDbl(dtsRp(k)(3)) + CDbl(dtsRp(k)(1))
                                End If
                            Else
                                'CANTIDAD SERIE SIN SERIE PRODUCTOS
                                Cpro = CDbl(dtsRM(k)(1)) + CDbl(dtsRM(k)(3)) * Cant
                                If dtsRp.Rows.Count > k Then
                                    Cprp = CDbl(dtsRp(k)(1)) + CDbl(dtsRp(k)(3)) * Cant
                                End If
                            End If
                        End If
                        iclsManttoTablas.operacion("UPDATE planea_produccion SET Ent_prod =" & Cpro & " WHERE Ident =" & dtsRM(k)(0).ToString.Trim)
                        If dtsRp.Rows.Count > k Then
                            iclsManttoTablas.operacion("UPDATE planeaseries SET ent_prod=" & Cprp & "WHERE ident=" & dtsRp(k)(0).ToString.Trim)
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cerrarOrden()
        Try
            Dim msg As String = Nothing
            For i As Integer = 0 To DgvEntradas.RowCount - 1
                Dim orden As String = DgvEntradas.Item(7, i).Value.ToString.Trim
                ' The order is matched by its orden text followed by folio, "->" and tipodoc. The
                ' delivered and planned figures are looked up with keys taken from different grid
                ' columns.
                Dim SumaEntProd = iclsDevuelveDts.DevuelveValor("ent_prod", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc)='" & DgvEntradas.Item(15, i).Value.ToString.Trim & "' AND idprodu01=" & DgvEntradas.Item(8, i).Value & " AND Serie=" & DgvEntradas.Item(4, i).Value, "S")
                Dim producir = iclsDevuelveDts.DevuelveValor("producir", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc)='" & DgvEntradas.Item(18, i).Value.ToString.Trim & "' AND idprodu01=" & DgvEntradas.Item(21, i).Value & " AND Serie=" & DgvEntradas.Item(20, i).Value, "S")
                ' Val reads the leading numeric text and gives 0 for non-numeric text. An order
                ' closes when delivered is at least planned, e.g. 120 >= 100, and it also closes
                ' when both read as 0.
                Dim bResultado = Val(SumaEntProd) >= Val(producir)
                If bResultado = True Then
                    ' msg gathers one block per closed order. It starts as Nothing, which
                    ' concatenation treats as empty, so an empty msg later means no order closed.
                    msg = msg & "La orden de produccion: " & DgvEntradas.Item(16, i).Value & " de la Serie: " & Trim(DgvEntradas.Item(6, i).Value) & " Se ha cerrado" & ControlChars.Cr _
                    & "Código         : " & DgvEntradas.Item(0, i).Value & ControlChars.Lf & "Componente     : " & DgvEntradas.Item(1, i).Value & ControlChars.Lf _
                    & "Planeado       : " & iclsDevuelveDts.DevuelveValor("producir", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) = '" & DgvEntradas.Item(18, i).Value & "' AND idprodu01=" & DgvEntradas.Item(5, i).Value & " AND Serie=" & DgvEntradas.Item(22, i).Value, "S") & ControlChars.Lf _
                    & "Total Ingresado: " & iclsDevuelveDts.DevuelveValor("ent_prod", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) = '" & DgvEntradas.Item(17, i).Value & "' AND idprodu01=" & DgvEntradas.Item(19, i).Value & " AND Serie=" & DgvEntradas.Item(26, i).Value, "S") & ControlChars.Lf _
                    & "Fecha de Cierre: " & FormatDateTime(Now, DateFormat.ShortDate) & ControlChars.Lf _
                    & "Usuario        : " & FrmPrincipal.SNomusuario & ControlChars.VerticalTab _
                    & "+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++" & ControlChars.Cr
                    ' FormatDateTime returns short-date text that is converted back to a Date, so
                    ' Fch holds today with no time part.
                    Dim Fch As Date = FormatDateTime(Now, DateFormat.ShortDate)
                    Dim tbl As DataTable = iclsDevuelveDts.DevuelveDTS("ident,seccion,codigo", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio))='" & DgvEntradas.Item(0, i).Value & "' AND idprodu01=" & DgvEntradas.Item(2, i).Value & " AND Serie=" & DgvEntradas.Item(3, i).Value, 0).Tables(0)
                    For j = 0 To tbl.Rows.Count - 1
                        ' AdminPAQ gets a {^yyyy/MM/dd} date literal and the other system a quoted
                        ' yyyyMMdd string. Both set Estado to 1 on each returned row.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre=" & Fch.ToString("{^yyyy/MM/dd}") & ",Estado=1 WHERE ident=" & tbl(j)(0))
                        Else
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre='" & Fch.ToString("yyyyMMdd") & "',Estado=1 WHERE ident=" & tbl(j)(0))
                        End If
                        ' Rows with seccion below 2 hand their codigo to cerrarHijo so their
                        ' dependent rows are closed as well.
                        If CDbl(tbl(j)(1).ToString) < 2 Then
                            Dim ident As String = tbl(j)(2).ToString.Trim
                            cerrarHijo(ident)
                        End If
                    Next
                End If
            Next
            ' bRes stays 3 when no order closed, and no mail is sent. A mail result of 1 shows a
            ' send error and 2 a missing Outlook message; any other value shows nothing.
            Dim bRes As Byte = 3
            If msg <> "" Then
                bRes = IClsAutomatizacionOffice.EnvioCorreoElectronico("dany.correa09@gmail.com", msg, "Cierre de Orden de Producción")
                If bRes = 1 Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Error al enviar el correo eléctronico", 2)
                    PicMsg.Focus()
                ElseIf bRes = 2 Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
                    PicMsg.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtOrdP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOrdP.KeyPress

    End Sub
    Private Sub txtOrdP_LostFocus(sender As Object, e As EventArgs) Handles txtOrdP.LostFocus
    End Sub
    Private Sub Enter1(caracter As KeyPressEventArgs)
        'Pasar el foco al precionar una tecla
        If caracter.KeyChar = Chr(39) Then
            ' A single quote (Chr(39)) is turned into a Tab keystroke, which moves focus to the
            ' next control.
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub CmbOrdPro_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbOrdPro.KeyDown
        'Pasar el foco al precionar una tecla
        If e.KeyCode = Keys.NumPad8 Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub CmbOrdPro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbOrdPro.KeyPress

    End Sub
    Private Sub txtAlm01_GotFocus(sender As Object, e As EventArgs)
        Dim obj As TextBox = DirectCast(sender, TextBox)
        Dim Y = obj.Location.Y
        ' Mid from Length-1 takes the last two characters of the control name, which must be
        ' digits. The index is that number minus one, so "txtAlm03" gives 2.
        indiceTxt = CInt(Mid(obj.Name, obj.Name.Length() - 1) - 1)
    End Sub
    Private Sub txtAlm01_TextChanged(sender As Object, e As EventArgs)
    End Sub
End Class
