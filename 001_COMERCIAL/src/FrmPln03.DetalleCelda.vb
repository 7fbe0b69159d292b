' Handles clicks, formatting and scrolling of the DgvMapa grid, where a cell's background colour
' decides what the cell represents. In detail mode (rdbDetalle checked), clicking an
' order-coloured cell finds the order in dtPlanea, queries its dead-time records and shows the
' result in a balloon tooltip through msgInstantaneo. Clicking a maintenance-coloured cell in
' detail mode instead matches infoMantto by column and queries dias_no_laborales. Outside detail
' mode, a click builds a context menu with one item per space-separated token in the cell,
' resolving each token to an order key through buscaOrd and lOrdProd. Each new balloon tooltip or
' form context menu disposes the previous one, so only one of each exists at a time, and scrolling
' keeps dgvFechas horizontally aligned with the grid.
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    Private Sub DgvMapa_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvMapa.CellClick
        Try
            If rdbDetalle.Checked Then
                Dim titulo As String = ""
                Dim sText As String = ""

                If e.RowIndex >= 0 Then

                    ' The cell's kind is read from its colour: the BackColor of Panel6, Panel10 or
                    ' Panel11 marks an order cell, and Panel5 marks a maintenance cell.
                    If DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel6.BackColor Or DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel10.BackColor Or DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel11.BackColor Then

                        Dim sCl As String = Trim(DgvMapa.CurrentCell.Value)
                        ' Every dtPlanea row whose OP equals the cell text is visited, but titulo
                        ' and sText are reassigned on each pass, so only the last match is shown;
                        ' with no match, the tooltip gets empty strings.
                        For Each row In dtPlanea.AsEnumerable.Where(Function(r) r.Field(Of String)("OP").ToString = sCl)
                            titulo = "Orden P: " & Trim(row("orden").ToString) & Trim(row("Folio").ToString) & "->" & row("tipodoc").ToString.Trim & IIf(row("seriedoc").ToString.Trim = "", "", "_" + row("seriedoc")) & "   Serie: " & Trim(row("Serie"))
                            ' The progress figure is ent_prod * 100 / Producir, for example 25
                            ' produced of 200 gives 12.5, formatted with
                            ' OdbConnection.iDecimalesUnidades decimals.
                            sText = "Clave:    " & Trim(row("Ccodigop01").ToString) & vbCr &
                             "Producto: " & Trim(row("Cnombrep01").ToString) & vbCr &
                             "Cliente:  " & Trim(row("Crazonso01").ToString) & vbCr &
                             "Orden C:  " & Trim(row("Ctextoex01").ToString) & vbCr &
                             "Cantidad: " & Trim(FormatNumber(row("Producir").ToString, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)) &
                             "     % de Avance:  " & FormatNumber(CDbl(row("ent_prod") * 100 / CDbl(row("Producir"))), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.False) & "%" & vbCr &
                             "Inicia:   " & Trim(Mid(row("fInicial").ToString, 7, 9)) & "      Ciclos de Producción:  " & row("Tinicial").ToString & vbCr &
                             "Final:    " & Trim(Mid(row("Ffinal").ToString, 7, 3)) & "      Ciclos de Producción:  " & row("Tfinal").ToString & vbCr

                            'INICIO DE CODIGO PARA MOSTRAR LOS TIEMPOS MUERTOS
                            Dim s As String = Mid(sCl, sCl.IndexOf("-") + 2)
                            Dim sMuerto As String = Nothing
                            ' s is the cell text after its first dash; Mid is 1-based and IndexOf
                            ' is 0-based, so +2 starts right after the dash ("A-123" gives "123").
                            ' It is spliced into the WHERE clause as identpp.
                            Dim dtMuertos As DataTable = ICLSdevuelveDts.DevuelveDTS("fecha,horas,Descrip", "tiempome INNER JOIN tblconceptostk ON tiempome.identtc=tblconceptostk.ident",
                                                                   "WHERE identpp=" & s & " AND ctipodoc=70 AND clave='PNOP'", 0).Tables(0)
                            Dim x As Integer
                            ' Each dead-time row becomes one line: the first 10 characters of
                            ' fecha, then horas, then the trimmed description.
                            For x = 0 To dtMuertos.Rows.Count - 1 Step 1
                                sMuerto &= Mid(dtMuertos(x)("fecha").ToString, 1, 10) & Space(4) & dtMuertos(x)("horas").ToString & Space(5) & dtMuertos(x)("Descrip").ToString.Trim & vbCr
                            Next

                            ' The dead-time block is appended only when at least one row came
                            ' back, since sMuerto stays Nothing otherwise.
                            If sMuerto <> "" Then
                                sText &= vbCr & "------------------------------------------" & vbCr & Space(4) & "<<TIEMPOS MUERTOS>>" & vbCr & sMuerto
                            End If
                        Next
                        msgInstantaneo(titulo, sText)

                    ElseIf DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel5.BackColor Then
                        Dim infDia As DataTable
                        Dim x As Integer
                        ' infoMantto is matched on the clicked column index, and only the first
                        ' match is used because of the Exit For.
                        For x = 0 To infoMantto.Length - 1
                            If e.ColumnIndex = infoMantto(x).columna Then
                                ' The date filter differs by back end: AdminPAQ gets a
                                ' brace-and-caret date literal, while the other back ends get a
                                ' quoted yyyyMMdd string.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    infDia = ICLSdevuelveDts.DevuelveDTS("D.Fecha,D.Maquina,M.nombre,D.Turno,D.concepto", "dias_no_laborales as D INNER JOIN Maquinas as M ON D.Maquina=M.Clave",
                                                               "WHERE D.Fecha=" & infoMantto(x).fecha.ToString("{^yyyy/MM/dd}") & " and D.Turno=" & infoMantto(x).turno, 0).Tables(0)
                                Else
                                    infDia = ICLSdevuelveDts.DevuelveDTS("D.Fecha,D.Maquina,M.nombre,D.Turno,D.concepto", "dias_no_laborales as D INNER JOIN Maquinas as M ON D.Maquina=M.Clave",
                                                               "WHERE D.Fecha='" & infoMantto(x).fecha.ToString("yyyyMMdd") & "' and D.Turno=" & infoMantto(x).turno, 0).Tables(0)
                                End If

                                ' The column positions follow the select list: 0 Fecha, 1 Maquina,
                                ' 2 nombre, 4 concepto. An empty result makes Rows(0) throw, which
                                ' the Catch reports.
                                titulo = "Detalle: " & infDia.Rows(0)(4).ToString.Trim
                                sText = "Clave Máquina: " & infDia.Rows(0)(1) & ControlChars.Cr &
                              "Nombre: " & infDia.Rows(0)(2) & ControlChars.Cr &
                              "Fecha: " & infDia.Rows(0)(0) & ControlChars.Cr &
                              "Turno: " & infoMantto(x).turno

                                msgInstantaneo(titulo, sText)
                                Exit For
                            End If
                        Next

                    End If
                    ' These three fields are set to other values in DgvMapa_Scroll and are reset
                    ' here after each detail-mode click on a data row.
                    largo = 0
                    iniA = 13
                    bandera = 0
                End If

            ElseIf e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Outside detail mode, only the Panel6 and Panel11 colours open the menu; Panel10
                ' cells do nothing here.
                If DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel6.BackColor Or DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel11.BackColor Then

                    Dim contextMuestraOrd As New ContextMenuStrip()
                    ' The previous form context menu is disposed before it is replaced, so menus
                    ' do not accumulate across clicks.
                    If Me.ContextMenuStrip IsNot Nothing Then Me.ContextMenuStrip.Dispose()
                    Me.ContextMenuStrip = contextMuestraOrd

                    Dim sCelda() As String

                    ' The split uses a single space, so consecutive spaces produce empty tokens,
                    ' and each token still becomes a menu item.
                    sCelda = Split(Trim(DgvMapa.CurrentCell.Value), " ")
                    For m = 0 To sCelda.Length - 1
                        Dim tool As New ToolStripMenuItem
                        Dim b As Integer
                        Dim c As Integer
                        b = e.ColumnIndex
                        c = e.RowIndex
                        ' The lookup key has the form "row,column,token", for example "3,7,ABC"
                        ' for row 3, column 7.
                        Dim s As String = buscaOrd("" & c & "," & b & "," & sCelda(m), sCelda(m))

                        Dim titulo As String = ""
                        Dim sText As String = ""

                        Dim dtMuertos As DataTable

                        For Each row In dtPlanea.AsEnumerable.Where(Function(r) r.Field(Of String)("OP").ToString = s)
                            ' Unlike the detail branch, the title leaves out tipodoc and the text
                            ' has no progress line; the quantity uses a fixed 4 decimals.
                            titulo = "Orden P: " & Trim(row("orden").ToString) & Trim(row("Folio").ToString) & IIf(row("seriedoc").ToString.Trim = "", "", "_" + row("seriedoc")) & "   Serie: " & Trim(row("Serie"))
                            sText = "Clave:    " & Trim(row("Ccodigop01").ToString) & vbCr &
                             "Producto: " & Trim(row("Cnombrep01").ToString) & vbCr &
                             "Cliente:  " & Trim(row("Crazonso01").ToString) & vbCr &
                             "Orden C:  " & Trim(row("Ctextoex01").ToString) & vbCr &
                             "Cantidad: " & Trim(FormatNumber(row("Producir").ToString, 4, TriState.True, TriState.UseDefault, TriState.UseDefault)) & vbCr &
                             "Inicia:   " & Trim(Mid(row("fInicial").ToString, 7, 9)) & "      Ciclos de Producción:  " & row("Tinicial").ToString & vbCr &
                             "Final:    " & Trim(Mid(row("Ffinal").ToString, 7, 3)) & "      Ciclos de Producción:  " & row("Tfinal").ToString & vbCr

                            'INICIO DE CODIGO PARA MOSTRAR LOS TIEMPOS MUERTOS
                            Dim ss As String = Mid(s, s.IndexOf("-") + 8)
                            Dim sMuerto As String = Nothing
                            ' ss skips the dash plus the six characters after it (IndexOf + 8 in
                            ' the 1-based Mid) before being used as identpp.
                            dtMuertos = ICLSdevuelveDts.DevuelveDTS("fecha,horas,Descrip", "tiempome INNER JOIN tblconceptostk ON tiempome.identtc=tblconceptostk.ident",
                                                                   "WHERE identpp=" & ss & " AND ctipodoc=70 AND clave='PNOP'", 0).Tables(0)
                            Dim x As Integer
                            For x = 0 To dtMuertos.Rows.Count - 1 Step 1
                                sMuerto &= Mid(dtMuertos(x)("fecha").ToString, 1, 10) & Space(4) & dtMuertos(x)("horas").ToString & Space(5) & dtMuertos(x)("Descrip").ToString.Trim & vbCr
                            Next

                            If sMuerto <> "" Then
                                sText &= vbCr & "------------------------------------------" & vbCr & Space(4) & "<<TIEMPOS MUERTOS>>" & vbCr & sMuerto
                            End If
                        Next
                        ' The menu item shows the raw token, and hovering over it shows the order
                        ' detail built above.
                        tool.Text = sCelda(m)
                        tool.ToolTipText = sText
                        contextMuestraOrd.Items.Add(tool)
                    Next

                    'here we are going to find out cell's position in screen coordinates
                    Dim loc As Point = System.Windows.Forms.Cursor.Position
                    ' The menu opens 15 pixels below the cursor, so it does not cover the clicked
                    ' cell.
                    loc.Y += 15
                    Dim clientLoc As Point = DgvMapa.PointToClient(loc)

                    contextMuestraOrd.Show(Me.PointToScreen(clientLoc))
                End If
            End If
        Catch ex As Exception
            ' Any failure in either branch, including the queries, ends up as a plain message box.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each lOrdProd entry is split at its last comma. For "2,5,ABC,XYZ", the key is "2,5,ABC" and
    ''' the suffix is "XYZ". On a key match, the result is sOrdProd2 without its last 16 characters
    ''' plus that suffix; with no match, it is an empty string. A token shorter than 16 characters
    ''' makes Mid raise an exception, which the click handler catches. Neither ByRef argument is
    ''' modified.
    ''' </summary>
    Private Function buscaOrd(ByRef sOrdProd As String, ByRef sOrdProd2 As String) As String
        Dim s As String = ""
        For Each str As String In lOrdProd
            Dim s2 As String = Mid(str, 1, str.LastIndexOf(","))
            If sOrdProd = s2.Trim Then
                s = Mid(sOrdProd2, 1, sOrdProd2.Length - 16) & Mid(str, str.LastIndexOf(",") + 2)
                Exit For
            End If
        Next

        Return s
    End Function

    ''' <summary>
    ''' Holds the current balloon tooltip so the next call can dispose it.
    ''' </summary>
    Private toolMapa As System.Windows.Forms.ToolTip

    Private Sub msgInstantaneo(titulo As String, sText As String)
        ' Disposing the old tooltip detaches its text from DgvMapa before the new one is attached.
        If toolMapa IsNot Nothing Then toolMapa.Dispose()
        Dim toolInstance As New System.Windows.Forms.ToolTip()
        toolMapa = toolInstance
        With toolInstance
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = titulo
            ' AutomaticDelay is set first because assigning it also resets InitialDelay,
            ' AutoPopDelay and ReshowDelay. InitialDelay must therefore be assigned after it to
            ' stay at 13.
            .AutomaticDelay = 200000
            .InitialDelay = 13
            .SetToolTip(DgvMapa, sText)
        End With
    End Sub

    Private Sub DgvMapa_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DgvMapa.CellFormatting
        If rdbDetalle.Checked Then
            ' The hint text uses the same colour rules as the click handler, so only clickable
            ' cells get it, and only in detail mode.
            If DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel6.BackColor Or DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel10.BackColor Or DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel11.BackColor Then
                DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "Dar click para ver su detalle"

            ElseIf DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Panel5.BackColor Then
                DgvMapa.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "Dar click para ver su detalle" & ControlChars.Cr & "de mantenimiento"
            End If
        End If
    End Sub

    Private Sub DgvMapa_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DgvMapa.Scroll
        Try
            ' Copying the offset keeps the date header grid scrolled in step with the map.
            dgvFechas.HorizontalScrollingOffset = DgvMapa.HorizontalScrollingOffset
            largo = 469
            iniA = 7
            bandera = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
