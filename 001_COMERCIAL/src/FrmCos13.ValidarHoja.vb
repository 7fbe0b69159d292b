' Checks an Excel worksheet before its rows are imported, and lets the user cancel out of the
' import panel. validar first compares header cells on row 8 with expected titles. It then walks
' the data rows from row 10 downward until column A is blank, checking each row against the form's
' sTipoGasto, txtAnio and txtMes and against OdbConnection.iDecimalesUnidades. It stops at the
' first problem, shows a message box and returns True, so True means the sheet failed and False
' means it passed.
Imports Microsoft.Office.Interop

Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    Private Function validar(Hoja1 As Excel.Worksheet) As Boolean
        ' The result starts as "no error", so a sheet whose A10 is blank returns False without
        ' checking any rows.
        validar = False
        Dim titulos() As String = {"Código", "Descripción", "Cuenta Cargo", "Cuenta abono", "Monto real", "Monto presup.", "Diferencia", "Tipo", "Año", "Mes"}
        Dim columns() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J"}
        ' The upper bound is 10 - 6 = 4, so only columns A through E (Código to Monto real) are
        ' compared with the expected titles.
        For j As Integer = 0 To titulos.Length - 6
            If Hoja1.Range(columns(j) & "8").Value <> titulos(j) Then
                MsgBox("El titulo del encabezado de la columna " & columns(j) & " no coincude con el encabezado del layout")
                validar = True
                Return validar
            End If
        Next
        ' Data rows begin at row 10, two rows below the header row; row 9 is never read.
        Dim i = 10
        Dim codigo As String
        codigo = Trim(Hoja1.Range("A" & i).Value)
        ' A blank trimmed code ends the scan, so the first empty A cell marks the end of the data.
        Do While codigo <> ""
            ' Any sTipoGasto other than "MOD" makes each row's type in column H have to be exactly
            ' "GIF".
            If sTipoGasto = "MOD" Then
                If Trim(Hoja1.Range("H" & i).Value) <> "MOD" Then
                    validar = True
                    MsgBox("El tipo de gasto no coincide con el que quieres importar, error en la celda G:" & i)
                    Exit Do
                End If
            Else
                If Trim(Hoja1.Range("H" & i).Value) <> "GIF" Then
                    validar = True
                    MsgBox("El tipo de gasto no coincide con el que quieres importar, error en la celda G:" & i)
                    Exit Do
                End If
            End If
            ' Year and month are compared as trimmed text with the textbox contents, so "2024" and
            ' " 2024" match but "2024.0" does not.
            If Trim(Hoja1.Range("I" & i).Value) <> txtAnio.Text Then
                validar = True
                MsgBox("El año no coincide con el que elegiste a importar, error en la celda H:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("J" & i).Value) <> txtMes.Text Then
                validar = True
                MsgBox("El mes no coincide con el que elegiste a importar, error en la celda I:" & i)
                Exit Do
            End If
            ' The numeric checks come before the sign checks, so the later "< 0" comparisons only
            ' run on text that IsNumeric accepts.
            If IsNumeric(Trim(Hoja1.Range("E" & i).Value)) = False Then
                validar = True
                MsgBox("El monto real debe ser numerico, error en la celda E:" & i)
                Exit Do
            End If
            If IsNumeric(Trim(Hoja1.Range("F" & i).Value)) = False Then
                validar = True
                MsgBox("El monto presupuestado debe ser numerico, error en la celda F:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("B" & i).Value) = "" Then
                validar = True
                MsgBox("La descripción del gasto no debe estar en blanco, error en la celda B:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("E" & i).Value) < 0 Then
                validar = True
                MsgBox("El monto real no debe ser negativo, error en la celda E:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("F" & i).Value) < 0 Then
                validar = True
                MsgBox("El monto presupuestado no debe ser negativo, error en la celda F:" & i)
                Exit Do
            End If
            ' Rows whose charge and credit accounts are equal after trimming are rejected, and
            ' this includes rows where both are blank.
            If Trim(Hoja1.Range("C" & i).Value) = Trim(Hoja1.Range("D" & i).Value) Then
                validar = True
                MsgBox("La cuenta cargo no debe ser igual a la cuenta abono, error en la celda C:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("E" & i).Value) < 0 Then
                validar = True
                MsgBox("El monto real no debe ser negativo, error en la celda E:" & i)
                Exit Do
            End If
            If Trim(Hoja1.Range("F" & i).Value) < 0 Then
                validar = True
                MsgBox("El monto presupuestado no debe ser negativo, error en la celda F:" & i)
                Exit Do
            End If

            ' The digits after the first "." in the cell's string form are counted, so 12.345 with
            ' iDecimalesUnidades = 2 gives 3 > 2 and is rejected, while 12 has no "." and passes.
            If Hoja1.Range("F" & i).Value.ToString().Contains(".") AndAlso Hoja1.Range("F" & i).Value.ToString().Substring((Hoja1.Range("F" & i).Value.ToString().IndexOf(".") + 1)).Length > OdbConnection.iDecimalesUnidades Then
                validar = True
                MsgBox("El número de decimales no debe ser mayor al configurado, error en la celda F:" & i)
                Exit Do
            End If
            If Hoja1.Range("E" & i).Value.ToString().Contains(".") AndAlso Hoja1.Range("E" & i).Value.ToString().Substring((Hoja1.Range("E" & i).Value.ToString().IndexOf(".") + 1)).Length > OdbConnection.iDecimalesUnidades Then
                validar = True
                MsgBox("El número de decimales no dee ser mayor al configurado, error en la celda E:" & i)
                Exit Do
            End If
            ' The length is measured on the untrimmed value, so surrounding spaces count toward
            ' the 30-character limit.
            If Hoja1.Range("A" & i).Value.ToString().Length > 30 Then
                validar = True
                MsgBox("La longitud del código no debe exceder los 30 caracteres, error en la celda A:" & i)
                Exit Do
            End If

            ' The next row's code is read only after every check on the current row has passed.
            i += 1
            codigo = Trim(Hoja1.Range("A" & i).Value)
        Loop
    End Function

    ''' <summary>
    ''' Cancel clears the form, unlocks the movements group and the toolbar, and hides the import
    ''' panel.
    ''' </summary>
    Private Sub btnCancelDup_Click(sender As Object, e As EventArgs) Handles btnCancelDup.Click
        ActionCancel(False)
        grbMovimientos.Enabled = True
        tstMenu.Enabled = True
        pnlExporta.Visible = False
    End Sub

    ''' <summary>
    ''' Nothing runs here when the month changes, because validar reads txtMes.Text directly each
    ''' time it runs.
    ''' </summary>
    Private Sub txtMes_TextChanged(sender As Object, e As EventArgs) Handles txtMes.TextChanged
    End Sub
End Class
