' Exports the 'Prorrateo de gastos' audit log to Excel, gates eliminaProrrateo behind a stored
' password, and swaps a second password box while btnConcep is pressed. Both password exits hide
' pnlPwd and re-enable pnlProrra, so the form stays usable either way. The log export builds
' dgvBitacora row by row before handing it to ClsAutomatizacionOffice.
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    Private Sub tsbBitacora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbBitacora.Click
        Try
            Dim Dtsx As DataTable
            ' Only log rows whose modulo equals 'Prorrateo de gastos' are fetched.
            Dtsx = iCLSdevuelveDts.DevuelveDTS("folio,operacion,modulo,fecha,hora,iduser", "tblBitacora", "where modulo='Prorrateo de gastos'", 0).Tables(0)

            If Dtsx.Rows.Count > 0 Then
                ' The grid is cleared only when rows exist, so an empty result keeps the previous
                ' rows.
                dgvBitacora.Rows.Clear()

                For x As Integer = 0 To Dtsx.Rows.Count - 1
                    Dim iDsResult As String
                    ' Each row's user name is looked up with a separate query keyed by its iduser.
                    iDsResult = iCLSdevuelveDts.DevuelveValor("nombre", "CompacWAdmin.dbo.tbl00001tk", "where iduser=" & Dtsx(x)("iduser"), "S")
                    dgvBitacora.Rows.Add(Dtsx(x)("folio"), Dtsx(x)("operacion"), Dtsx(x)("modulo"), Dtsx(x)("fecha"), Dtsx(x)("hora"), iDsResult)
                Next

                Dim iResultadoExcel As Integer
                Dim clase As New ClsAutomatizacionOffice
                iResultadoExcel = clase.ExportarGridAExcel(dgvBitacora, "Bitácora de Prorrateo de gastos", "", "Fecha de impresión:    " & FormatDateTime(Now, DateFormat.GeneralDate), "")

                ' Result codes other than the two checked below produce no message.
                If iResultadoExcel <> ClsAutomatizacionOffice.EXPORTO Then
                    If iResultadoExcel = ClsAutomatizacionOffice.ERROREXPORTAR Then
                        MsgBox("Error al tratar de exportar a MS Excel")
                    ElseIf iResultadoExcel = ClsAutomatizacionOffice.NOHAYEXCEL Then
                        MsgBox("Esta computadora no tiene instalado MS Excel")
                    End If
                End If

            Else
                MsgBox("No hay elementos para mostrar")
            End If
        Catch EX As Exception
            ' Failures from the queries or the export are all reported here.
            MessageBox.Show(EX.Message)
        End Try
    End Sub

    Private Sub btnPwdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPwdAceptar.Click
        ' The typed key must equal the descrip value of one configuration row exactly.
        If iCLSdevuelveDts.DevuelveValor("descrip", "tblconfiguraciontk", "where ident=79 and ctipodoc=102", "S") <> txtClave.Text Then
            MsgBox("La contraseña es incorrecta, consulte al administrador")
        Else
            ' Deletion runs only on a match, before the panels are restored.
            eliminaProrrateo()
            pnlPwd.Visible = False
            pnlProrra.Enabled = True
        End If
    End Sub

    Private Sub btnConcep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConcep.Click

    End Sub

    Private Sub btnConcep_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnConcep.MouseUp
        txtClave2.Visible = True
    End Sub

    Private Sub btnConcep_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnConcep.MouseDown
        ' While the button is held, txtClave2 is hidden and takes a copy of txtClave.
        txtClave2.Visible = False
        txtClave2.Text = txtClave.Text
    End Sub

    Private Sub pnlPwdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlPwdCancelar.Click
        ' Cancelling restores the same panel state without deleting anything.
        pnlPwd.Visible = False
        pnlProrra.Enabled = True
    End Sub

End Class
