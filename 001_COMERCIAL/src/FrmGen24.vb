''' <summary>
''' Builds a weekly calendar in dgvSemanas and stores it in tblcalendario, with each row holding a
''' week number, start date, end date and year. On load, if the numsemana lookup for the current
''' year returns "1", the generate and save controls are disabled and the stored rows are shown
''' instead. Otherwise the user picks a weekday and the dtInicio and dtfinal dates, and btnGenerar
''' fills the grid. btnGuardarSemanas then asks for confirmation and calls escribeSql to insert the
''' rows. Generation reads iDiaSemana, which is set only in the weekday combo's selection handler.
''' </summary>
Public Class FrmGen24
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsFuncionesTK As New ClsFuncionesTK
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim iRegistroAdminPaq As New RegistroAdminPaq
    Dim dfecha As Date
    Dim iDiaSemana As Integer
    Dim semanas As Integer
    Dim fechaIni As Date
    Dim fechaFin As Date
    Dim fechaFinTotal As Date
    Private Sub FrmGen24_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dgvSemanas.Rows.Clear()
            ICLSConfiguraControl.InicializaForm(Me, "Calendario de semanas destajo")
            Me.BackColor = System.Drawing.SystemColors.Control
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
            txtYear.Text = Date.Today.Year.ToString
            cmbDiaSem.Text = cmbDiaSem.GetItemText(cmbDiaSem.Items(1))
            ' DevuelveValor returns text, so the lock check compares against the string "1".
            Dim MyR = ICLSDevuelveDts.DevuelveValor("numsemana", "tblcalendario", "where anio = " & txtYear.Text, "S")

            If MyR = "1" Then
                btnGuardarSemanas.Enabled = False
                btnGenerar.Enabled = False
                cmbDiaSem.Enabled = False
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El calendario de semanas no se puede modificar hasta el proximo año", 3)
                ' No filter is passed, so rows for every stored year are loaded, not only the
                ' current one.
                Dim dts = ICLSDevuelveDts.DevuelveDTS("numsemana,diaini,diafin,anio", "tblcalendario", "", 0)
                Dim dt = dts.Tables(0)
                dgvSemanas.DataSource = dt
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnGuardarSemanas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarSemanas.Click
        Dim iRespuesta As Integer
        iRespuesta = MessageBox.Show("Esta información ya no podrá ser modificada", "¡Importante!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        ' Only a Yes answer reaches escribeSql. No leaves the grid unsaved.
        If iRespuesta = vbNo Then
            Exit Sub
        ElseIf iRespuesta = vbYes Then
            btnGenerar.Enabled = 1
            btnGuardarSemanas.Enabled = True
            cmbDiaSem.Enabled = 2
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Guardado con exito", 4)
            escribeSql()
        End If
    End Sub
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        dfecha = dtInicio.Value
        fechaFin = dfecha
        Console.WriteLine(dfecha.ToString)
        semanas = 21
        dgvSemanas.Rows.Clear()
        ' Maps the combo index to the DayOfWeek on which weeks end: index 1 gives 0 (Sunday) and
        ' index 0 gives 6 (Saturday). With index 1 and a Wednesday start, the loop advances to the
        ' following Sunday. If dtInicio is already that day, it does not move.
        While CInt(fechaFin.DayOfWeek) <> ((iDiaSemana) - 1 + 7) Mod 7  'se verifica que la primer fecha sea igual al dia ingresado
            fechaFin = fechaFin.AddDays(1)
            Console.WriteLine(fechaFin.ToString)
        End While

        'se inserta la ultima semana del año anterior
        dgvSemanas.Rows.Add(semanas, dfecha.Date, fechaFin.Date, fechaFin.Year)
        semanas = 1
        fechaIni = fechaFin.AddDays(1)
        fechaFin = fechaIni 'se deja el ultimo dia para calcular el final de la primer semana
        fechaFin = fechaFin.AddDays(6)
        While fechaIni.Year <= dtfinal.Value.Year
            ' Full seven-day weeks are added while they end on or before dtfinal. A week that runs
            ' past dtfinal is clipped to it and ends the loop, so a week starting two days before
            ' dtfinal becomes a three-day row.
            If fechaFin <= dtfinal.Value Then
                dgvSemanas.Rows.Add(semanas, fechaIni.Date, fechaFin.Date, fechaFin.Year)
                fechaFin = fechaFin.AddDays(7)
                fechaIni = fechaIni.AddDays(7)
                semanas = semanas + 1
            ElseIf fechaIni > dtfinal.Value Then
                Exit While
            Else
                dgvSemanas.Rows.Add(semanas, fechaIni.Date, dtfinal.Value.Date, dtfinal.Value.Year)
                Exit While
            End If
        End While
        ' Any nonzero integer converts to True, so this enables saving.
        btnGuardarSemanas.Enabled = 2
    End Sub

    Private Sub cmbDiaSem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaSem.SelectedIndexChanged

        iDiaSemana = cmbDiaSem.SelectedIndex
        btnGenerar.Enabled = 1
    End Sub

    Private Sub escribeSql()

        For Each row As DataGridViewRow In dgvSemanas.Rows
            ' Skips rows whose first cell is empty, such as the grid's blank new-row line.
            If Not row.Cells(0).Value Is Nothing Then
                ' Dates are written as yyyyMMdd text inside quotes, numsemana and anio go in
                ' unquoted, and estado is always 'T'.
                IClsManttoTablas.operacion("INSERT INTO tblcalendario (numsemana,diaini,diafin,anio,estado) values(" & row.Cells(0).Value & ",'" & CDate(row.Cells(1).Value).ToString("yyyyMMdd") & "','" & CDate(row.Cells(2).Value).ToString("yyyyMMdd") & "'," & row.Cells(3).Value & ",'T')")
            End If
        Next
    End Sub

End Class
