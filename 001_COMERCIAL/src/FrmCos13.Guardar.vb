' Saves the expense typed into the form, choosing the path by sOperacion. In "Nuevo" mode it
' validates the fields, rejects a code already stored for the current sTipoGasto, inserts the
' expense into tblgextras and then its amount row into tblmonext. In any other mode it writes the
' amounts through mantenimientoMonto under the previous code sCodAnt and then updates the
' tblgextras row. After each successful save it reloads dgvMontos with llenarGridMontos, finds the
' grid row for the code and logs that row with bitacora.
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            ' The picker's date becomes the fecha of the new tblmonext row.
            Dim sFecha As Date = Me.dtpfechaMov.Value
            Dim sAccionLog, sObjLOG As String
            If sOperacion = "Nuevo" Then
                ' The account texts are compared exactly, so the same account with different
                ' spacing or case passes.
                If Me.txtCtaCargo.Text = Me.txtCtaAbono.Text Then
                    MsgBox("La cuenta de cargo no debe ser igual a la cuenta de abono")
                    Exit Sub
                End If
                If Me.txtCodigo.Text <> "" And Me.TxtDescrip.Text <> "" Then

                    ' The "NULL" result is what marks the code as new. The check is scoped to
                    ' sTipoGasto, so the same code may already exist under another expense type.
                    If iCLSdevuelveDts.DevuelveValor("codgtoext", "tblgextras", "where codgtoext='" & textoSql(Me.txtCodigo.Text) & "' and tipogasto='" & sTipoGasto & "'", "S") = "NULL" Then
                        ' Both amounts are converted before any insert runs. Empty or non-numeric
                        ' text throws here, goes to the Catch block and leaves nothing written.
                        Dim dMonto As Double = CDbl(Me.txtMonto.Text)
                        Dim dMonto1 As Double = CDbl(Me.txtMonto1.Text)
                        ' iunigtoext is stored as 0, and tipo is "F" when rdbFijo is checked and
                        ' "V" otherwise.
                        iClsManttoTablas.operacion("INSERT INTO tblgextras(codgtoext,nomgtoext,iunigtoext,tipogasto,ctacargo,ctaabono,tipo)" & _
                                               "values('" & textoSql(Me.txtCodigo.Text) & "','" & textoSql(Me.TxtDescrip.Text) & "',0,'" & sTipoGasto & "','" & textoSql(Me.txtCtaCargo.Text) & "','" & textoSql(Me.txtCtaAbono.Text) & "','" & IIf(Me.rdbFijo.Checked = True, "F", "V") & "')")

                        ' The idgtoext is looked up only after the tblgextras insert, so the two
                        ' inserts must keep this order. AdminPAQ gets an unquoted {^yyyy/MM/dd}
                        ' literal, and other systems get a quoted yyyyMMdd string.
                        iClsManttoTablas.operacion("INSERT INTO tblmonext(monto,fecha,idgtoext,monto1)values(" & dMonto & IIf(sTipoSistema = "AdminPAQ", ",", ",'") & sFecha.ToString(IIf(sTipoSistema = "AdminPAQ", "{^yyyy/MM/dd}", "yyyyMMdd")) & IIf(sTipoSistema = "AdminPAQ", ",", "',") & iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" & textoSql(Me.txtCodigo.Text) & "' and tipogasto='" & sTipoGasto & "'", "I") & "," & dMonto1 & ")")
                        ' The grid is reloaded before logging, so the log entry reflects the
                        ' stored values.
                        llenarGridMontos()
                        If Me.dgvMontos.Rows.Count > 0 Then
                            For x As Integer = 0 To Me.dgvMontos.Rows.Count - 1
                                If Me.txtCodigo.Text = Me.dgvMontos.Item(0, x).Value Then
                                    ' The first matching row's columns 0 through 7 are joined with
                                    ' commas into one log entry, and Exit For stops at that first
                                    ' match.
                                    sAccionLog = Me.dgvMontos.Item(0, x).Value & "," & Me.dgvMontos.Item(1, x).Value & "," & Me.dgvMontos.Item(2, x).Value & "," & Me.dgvMontos.Item(3, x).Value & "," & Me.dgvMontos.Item(4, x).Value & "," & Me.dgvMontos.Item(5, x).Value & "," & Me.dgvMontos.Item(6, x).Value & "," & Me.dgvMontos.Item(7, x).Value
                                    sObjLOG = Me.Text
                                    IClsFuncionesTK.bitacora(sAccionLog, sOperacion, sObjLOG)
                                    Exit For
                                End If
                            Next
                        End If
                        MsgBox("Transacción exitosa")
                    Else
                        MsgBox("El código de servicio ya existe", MsgBoxStyle.Critical)
                    End If
                Else
                    MsgBox("El código y el nombre del servicio deben ser obligatorio", MsgBoxStyle.Exclamation)
                End If
            Else

                ' The code was edited, so the new code must be free before the row is renamed.
                If sCodAnt <> Me.txtCodigo.Text Then
                    ' This check has no tipogasto filter, so a code used under any expense type
                    ' blocks the rename.
                    If iCLSdevuelveDts.DevuelveValor("codgtoext", "tblgextras", "where codgtoext='" & textoSql(Me.txtCodigo.Text) & "'", "S") = "NULL" Then
                        ' This runs before the rename, so the amount lookup by sCodAnt still finds
                        ' the stored row.
                        mantenimientoMonto(sCodAnt, CDbl(Me.txtMonto.Text), CDbl(Me.txtMonto1.Text), "EE")
                        ' The row is matched by the old code and the expense type. The tipo and
                        ' iunigtoext columns are left as they are.
                        iClsManttoTablas.operacion("update tblgextras set codgtoext='" & textoSql(Me.txtCodigo.Text) & "',nomgtoext='" & textoSql(Me.TxtDescrip.Text) & "',ctacargo='" & textoSql(Me.txtCtaCargo.Text) & "',ctaabono='" & textoSql(Me.txtCtaAbono.Text) & "' where codgtoext='" & textoSql(sCodAnt) & "' and tipogasto='" & sTipoGasto & "'")
                        llenarGridMontos()
                        If Me.dgvMontos.Rows.Count > 0 Then
                            For x As Integer = 0 To Me.dgvMontos.Rows.Count - 1
                                If Me.txtCodigo.Text = Me.dgvMontos.Item(0, x).Value Then
                                    sAccionLog = Me.dgvMontos.Item(0, x).Value & "," & Me.dgvMontos.Item(1, x).Value & "," & Me.dgvMontos.Item(2, x).Value & "," & Me.dgvMontos.Item(3, x).Value & "," & Me.dgvMontos.Item(4, x).Value & "," & Me.dgvMontos.Item(5, x).Value & "," & Me.dgvMontos.Item(6, x).Value & "," & Me.dgvMontos.Item(7, x).Value
                                    sObjLOG = Me.Text
                                    IClsFuncionesTK.bitacora(sAccionLog, sOperacion, sObjLOG)
                                    Exit For
                                End If
                            Next
                        End If
                        MsgBox("Se actualizarón los datos de forma correcta")
                    Else
                        MsgBox("El código no se puede modificar por que ya existe", MsgBoxStyle.Critical)
                    End If
                Else
                    ' With the code unchanged, sCodAnt and txtCodigo hold the same value, so the
                    ' amounts and the update target the same row.
                    mantenimientoMonto(sCodAnt, CDbl(Me.txtMonto.Text), CDbl(Me.txtMonto1.Text), "EE")
                    iClsManttoTablas.operacion("update tblgextras set codgtoext='" & textoSql(Me.txtCodigo.Text) & "',nomgtoext='" & textoSql(Me.TxtDescrip.Text) & _
                                               "',ctacargo='" & textoSql(Me.txtCtaCargo.Text) & "',ctaabono='" & textoSql(Me.txtCtaAbono.Text) & _
                                               "' where codgtoext='" & textoSql(Me.txtCodigo.Text) & "' and tipogasto='" & sTipoGasto & "'")
                    llenarGridMontos()
                    If Me.dgvMontos.Rows.Count > 0 Then
                        For x As Integer = 0 To Me.dgvMontos.Rows.Count - 1
                            If Me.txtCodigo.Text = Me.dgvMontos.Item(0, x).Value Then
                                sAccionLog = Me.dgvMontos.Item(0, x).Value & "," & Me.dgvMontos.Item(1, x).Value & "," & Me.dgvMontos.Item(2, x).Value & "," & Me.dgvMontos.Item(3, x).Value & "," & Me.dgvMontos.Item(4, x).Value & "," & Me.dgvMontos.Item(5, x).Value & "," & Me.dgvMontos.Item(6, x).Value & "," & Me.dgvMontos.Item(7, x).Value
                                sObjLOG = Me.Text
                                IClsFuncionesTK.bitacora(sAccionLog, sOperacion, sObjLOG)
                                Exit For
                            End If
                        Next
                    End If
                    MsgBox("Se actualizarón los datos de forma correcta")
                End If

            End If
        Catch ex As Exception
            ' Statements that already ran stay in the database, because no step here undoes them.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
