' Imports one month of expense amounts from a sheet of a chosen Excel workbook. Excel is driven
' through Office interop, the sheet named in txtHoja is opened, and validar must return False
' before any row is read. Data is read from row 10 down to the first row with an empty code in
' column A, and only rows whose column H equals sTipoGasto are processed. An unknown code is
' inserted into tblgextras with an amount row dated on the first day of the chosen month. An
' existing code has its amounts passed to mantenimientoMonto. The workbook is closed without
' saving, and Excel is quit on both the normal and the exception path.
Imports Microsoft.Office.Interop

Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

#Region "Importar Excel"

    Private Sub btnAcetDupEst_Click(sender As System.Object, e As System.EventArgs) Handles btnAcetDupEst.Click
        ' Creamos un objeto Application 
        Dim app As Excel.Application = New Excel.Application()

        Dim workbook As Excel.Workbook
        Dim worksheet As Excel.Worksheet
        Dim dFecha As Date
        Dim dFecha1 As Date
        Try

            OpenFileDialog1.Filter = "Excel Files|*.xlsx;*.xlsm;*.xlsb;*.xls;*.xml;"
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim sRuta As String
                sRuta = OpenFileDialog1.FileName

                workbook = app.Workbooks.Open(sRuta)
                Dim sNomHoja As String = txtHoja.Text

                ' Worksheets.Item takes the name typed in txtHoja. An unknown name throws, and the
                ' Catch block then closes Excel.
                worksheet = workbook.Worksheets.Item(sNomHoja)

                ' validar returns True when the sheet fails, so rows are imported only when it
                ' returns False.
                If Not validar(worksheet) Then
                    ' Row 10 is the first data row, the same row where validar starts its scan.
                    Dim xln As Integer = 10
                    Dim sCodGasto As String = Trim(worksheet.Range("A" & xln).Value)

                    ' The first day of the chosen month becomes the date of every inserted amount
                    ' row. For example, SelectedIndex 10 builds "01/11/" followed by the year.
                    dFecha = CDate("01/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & CStr(cmbMes.SelectedIndex + 1), cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value)
                    dFecha1 = CDate(Date.DaysInMonth(Convert.ToInt32(nudAnio.Value), cmbMes.SelectedIndex + 1) & "/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & CStr(cmbMes.SelectedIndex + 1), cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value)

                    ' A blank code in row 10 means the sheet holds no data, which gives the "No
                    ' cuenta" message.
                    If sCodGasto <> "" Then
                        Do While sCodGasto <> ""
                            Dim iTipo As Integer
                            Dim dMonto As Double
                            Dim dMonto2 As Double
                            ' A row whose trimmed column H differs from sTipoGasto is skipped
                            ' without a message.
                            If (sTipoGasto = Trim(worksheet.Range("H" & xln).Value)) Then
                                ' Only the exact text "Fijo" gives "F". Any other value, including
                                ' blank, gives "V".
                                Dim stipo As String = Convert.ToString(worksheet.Range("K" & xln).Value).Trim
                                If stipo = "Fijo" Then
                                    stipo = "F"
                                Else
                                    stipo = "V"
                                End If
                                ' Existence is checked by code and expense type together, so a
                                ' code stored under another type counts as new.
                                If (iCLSdevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE codgtoext='" & textoSql(sCodGasto) & "' and tipogasto='" & textoSql(sTipoGasto) & "'", "S") = "NULL") Then
                                    ' Description and the charge and credit accounts come from
                                    ' columns B, C and D. The expense row must exist before the
                                    ' amount inserts below look up its idgtoext.
                                    iClsManttoTablas.operacion("INSERT INTO tblgextras(codgtoext,nomgtoext,iunigtoext,tipogasto,ctacargo,ctaabono,tipo)values('" & textoSql(sCodGasto) & "','" & textoSql(worksheet.Range("B" & xln).Value.ToString.Trim) & "',0,'" & textoSql(sTipoGasto) & "','" & textoSql(worksheet.Range("C" & xln).Value.ToString.Trim) & "','" & textoSql(worksheet.Range("D" & xln).Value.ToString.Trim) & "','" & stipo & "')")

                                    ' The radio buttons pick the filled amounts. Real fills monto
                                    ' from column E, Presupuestado fills monto1 from column F, and
                                    ' neither fills both.
                                    If rdbReal.Checked Then
                                        ' A blank cell counts as 0. For example, an empty E with
                                        ' Real checked inserts monto 0 and monto1 0.
                                        If worksheet.Range("E" & xln).Value.ToString.Trim = "" Then
                                            dMonto = 0
                                        Else
                                            dMonto = CDbl(worksheet.Range("E" & xln).Value.ToString.Trim)
                                        End If

                                        ' This idgtoext lookup filters by code only, unlike the
                                        ' existence check above, which also filters by tipogasto.
                                        iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(" & dMonto & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dFecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" & textoSql(sCodGasto) & "'", "I") & ",0)")
                                        iTipo = 1
                                    ElseIf rdbPresupuestado.Checked Then
                                        If worksheet.Range("F" & xln).Value.ToString.Trim = "" Then
                                            dMonto2 = 0
                                        Else
                                            dMonto2 = CDbl(worksheet.Range("F" & xln).Value.ToString.Trim)
                                        End If
                                        ' The leading literal 0 is the monto column, so only
                                        ' monto1 carries the sheet value.
                                        iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(0" & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dFecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" & textoSql(sCodGasto) & "'", "I") & "," & dMonto2 & ")")
                                        iTipo = 2
                                    Else
                                        If worksheet.Range("E" & xln).Value.ToString.Trim = "" Then
                                            dMonto = 0
                                        Else
                                            dMonto = CDbl(worksheet.Range("E" & xln).Value.ToString.Trim)
                                        End If
                                        If worksheet.Range("F" & xln).Value.ToString.Trim = "" Then
                                            dMonto2 = 0
                                        Else
                                            dMonto2 = CDbl(worksheet.Range("F" & xln).Value.ToString.Trim)
                                        End If

                                        ' With neither radio checked, both E and F are stored in
                                        ' one row.
                                        iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(" & dMonto & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", ",'") & dFecha.ToString(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(OdbConnection.sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" & textoSql(sCodGasto) & "'", "I") & "," & dMonto2 & ")")
                                        iTipo = 3
                                    End If
                                Else
                                    ' For an existing code, the radio choice becomes iTipo, which
                                    ' tells mantenimientoMonto which amount to update.
                                    If rdbReal.Checked Then
                                        iTipo = 1
                                    ElseIf rdbPresupuestado.Checked Then
                                        iTipo = 2
                                    Else
                                        iTipo = 3
                                    End If

                                    If worksheet.Range("E" & xln).Value.ToString = "" Then
                                        dMonto = 0
                                    Else
                                        dMonto = worksheet.Range("E" & xln).Value
                                    End If
                                    If worksheet.Range("F" & xln).Value.ToString = "" Then
                                        dMonto2 = 0
                                    Else
                                        dMonto2 = worksheet.Range("F" & xln).Value
                                    End If

                                    ' The amounts are passed straight from the E and F cells and
                                    ' converted to Double at the call.
                                    mantenimientoMonto(sCodGasto, worksheet.Range("E" & xln).Value, worksheet.Range("F" & xln).Value, iTipo)
                                End If
                            End If
                            xln += 1

                            ' Reading the next code here ends the loop at the first blank row
                            ' after the last data row.
                            sCodGasto = Trim(worksheet.Range("A" & xln).Value)
                        Loop
                        ' The grid is reloaded only after every row is processed.
                        llenarGridMontos()
                        MsgBox("La importación de los datos a concluido con éxito", MsgBoxStyle.OkOnly + MsgBoxStyle.SystemModal)
                        ' These three steps unlock the movements group and the toolbar and hide
                        ' the import panel, the same steps Cancel takes.
                        grbMovimientos.Enabled = True
                        tstMenu.Enabled = True
                        pnlExporta.Visible = False
                    Else
                        MsgBox("No cuenta con la información necesaria", MsgBoxStyle.OkOnly)
                    End If
                End If
                ' Closing with False discards any changes to the workbook, and Quit ends the Excel
                ' process started above.
                workbook.Close(False)
                app.Quit()
                app = Nothing
                workbook = Nothing
                worksheet = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' The workbook is Nothing when the failure happens before Open, so it is closed only
            ' when it was opened.
            If workbook IsNot Nothing Then workbook.Close(False)
            app.Quit()
            app = Nothing
            workbook = Nothing
            worksheet = Nothing
        End Try
    End Sub

#End Region

End Class
