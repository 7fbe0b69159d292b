' Handles the working date and folio cancellation for this form. Pressing Enter in the three code
' boxes moves focus to the next control. Changing the working date rejects dates inside a closed
' calendar week. It then loads the lunch minutes (ctipodoc 661) and shift minutes (663) for that
' weekday from tblconfiguraciontk, shows their difference, and stamps the date on every assignment
' row. Button3 writes the shift minutes back for the selected weekday. ToolStripButton4 flags the
' folio as cancelled and stops further saving.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    Private Sub txtFolio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Sending TAB makes Enter move focus the way Tab does.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodOper.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodOpe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodOpe.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sValor As String
        Dim dMinJornadas As Double
        ' The text is read in the user's culture. If parsing fails, dMinJornadas stays 0 and 0 is
        ' what gets stored.
        Double.TryParse(txtMinJornadas.Text, NumberStyles.Any, CultureInfo.CurrentCulture, dMinJornadas)
        ' The invariant culture keeps a dot as the decimal separator, so the value is valid inside
        ' the SQL text. For example, 480,5 typed in a comma culture is written as 480.5.
        Dim sMinJornadas As String = dMinJornadas.ToString(CultureInfo.InvariantCulture)
        ' The minutes are those of the working date's weekday, as dtpFechaLab_ValueChanged reads them.
        Dim sDiaLab As String = sDia(CInt(dtpFechaLab.Value.DayOfWeek))
        sValor = iCLSdevuelveDts.DevuelveValorParametros("select valor from tblconfiguraciontk where ctipodoc=663 and descrip=@p0", "S", sDiaLab).Trim
        ' The text NULL from the lookup means that day has no 663 row yet, so one is inserted.
        If sValor = "NULL" Then
            Dim sConsecutivo As String
            ' The new ident is max(ident)+1, read in a separate query before the insert.
            sConsecutivo = iCLSdevuelveDts.DevuelveValor("max (ident)+1", "tblconfiguraciontk", "", "S").Trim
            ClsFuncionesTK.ConsultaParametros("insert into tblconfiguraciontk(ident,valor,descrip,validar,ctipodoc) values(" & sConsecutivo & "," & sMinJornadas & ",@p0,0,663)", sDiaLab)
            MsgBox("El registro se guardo de forma correcta")
        Else
            ClsFuncionesTK.ConsultaParametros("UPDATE tblconfiguraciontk SET valor=" & sMinJornadas & " WHERE ctipodoc=663 and descrip=@p0", sDiaLab)
            MsgBox("El registro se actualizo de la forma correcta")
        End If
    End Sub

    Private Sub dtpFechaLab_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaLab.ValueChanged
        Dim dFecha As Date = dtpFechaLab.Value
        Dim iDia As Integer
        iDia = CInt(dFecha.DayOfWeek)

        ' A tblcalendario row whose diaini..diafin range contains the date, with estado F, marks a
        ' closed week. Style 103 (dd/mm/yyyy) is applied on both sides so the dates are compared
        ' as dates.
        If iCLSdevuelveDts.DevuelveValor("estado", "tblcalendario", "where CONVERT(date,diafin,103)>=CONVERT (date, '" & dFecha.ToString("dd/MM/yyyy") & "',103) and convert(date,diaini,103) <= CONVERT(date,'" & dFecha.ToString("dd/MM/yyyy") & "',103)", "S").Trim = "F" Then
            MsgBox("Esta fecha se encuentra en periodo de semana cerrada, Favor de abrir la semana para poder utilizar esta fecha")
            ' Assigning Value raises this handler again with today's date; a second Today changes
            ' nothing, so a closed current week warns twice and stops.
            dtpFechaLab.Value = Today
            Exit Sub
        End If

        txtMinComida.Text = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=661 and descrip='" & sDia(iDia) & "'", "S").Trim
        If txtMinComida.Text = "NULL" Then
            ' When no setting exists, 0 is shown with iDecimalesUnidades decimals and no digit
            ' grouping.
            txtMinComida.Text = FormatNumber(0.00, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        Else
            ' A stored value is shown rounded to iDecimalesUnidades decimals, with digit grouping.
            txtMinComida.Text = FormatNumber(txtMinComida.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
        End If

        txtMinJornadas.Text = iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=663 and descrip='" & sDia(iDia) & "'", "S").Trim
        If txtMinJornadas.Text = "NULL" Then
            txtMinJornadas.Text = FormatNumber(0.00, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        Else
            txtMinJornadas.Text = FormatNumber(txtMinJornadas.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
        End If

        ' Or evaluates both conversions. The message is only a warning, and loading continues
        ' afterwards.
        If CInt(txtMinComida.Text) = 0 Or CInt(txtMinJornadas.Text) = 0 Then
            MsgBox("Si los conceptos Min. de Jornada & Min. de comida son 0, Favor de ir a la opción de configuración/Funcionalidad/Destajos")
        End If

        ' The text values are converted implicitly for the subtraction. For example, 540 shift
        ' minutes less 60 lunch minutes shows 480.
        txtTotalJor.Text = FormatNumber(txtMinJornadas.Text - txtMinComida.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        ' Every existing grid row takes the new date in short date format.
        For i = 0 To dgvAsignacion.RowCount - 1
            dgvAsignacion.Item("cFechaLab", i).Value = FormatDateTime(dtpFechaLab.Value, DateFormat.ShortDate)
        Next
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If MsgBox("Realmente deseas cancelar este folio", MsgBoxStyle.SystemModal + MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim sCancela As String
        ' The cancel flag literal depends on OdbConnection.sTipoSistema: .T. for the system type
        ' compared here, 1 for any other.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sCancela = ".T."
        Else
            sCancela = "1"
        End If

        Dim lFolio As Long
        ' A non-numeric folio leaves lFolio at 0, so the update then targets folio 0.
        Long.TryParse(txtFolio.Text, lFolio)
        iClsManttoTablas.operacion("update tblcapturaoper set cancela=" & sCancela & " where folio=" & lFolio.ToString(CultureInfo.InvariantCulture))
        MsgBox("No se podran agregar más capturas de cupones a este folio")
        ' After cancelling, code entry is re-enabled and saving is disabled, so no more captures
        ' are recorded for this folio.
        txtCodPrin.Enabled = True
        tsbGrabar.Enabled = False
        lblEstatus.Text = "Cancelado"
    End Sub
End Class
