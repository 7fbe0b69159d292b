' Writes the catalog and settings tabs of the form back to the database. Each routine walks a
' DataTable bound to a grid, turning rows in the Modified state into UPDATE statements and rows in
' the Added state into INSERT statements on tblconceptostk. It then writes checkbox and text
' settings into tblconfiguraciontk. Catalog rows are told apart by ctipodoc (10, 80, 40 and 41),
' and the sales and treasury rows also by clave. Each statement is built as text and sent through
' ICLSManttoTablas.operacion one at a time, so a failure shows the message and skips the rest of
' that routine, while statements already sent stay applied.
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form


    Private Sub GuardarCatGenerales()
        Try
            Dim trJefProd As DataRow
            Dim StrSqlUpdate As String
            Dim StrSqlInsert As String
            Dim identifica As Short

            ' Only Modified rows of the general catalog are written, so Added and Deleted rows of
            ' dtCatGenerales produce no statement here.
            For Each trJefProd In dtCatGenerales.Rows
                If trJefProd.RowState = DataRowState.Modified Then
                    ' Text values have single quotes doubled so they stay inside the SQL literal,
                    ' while ident is concatenated as a bare number.
                    StrSqlUpdate = "UPDATE tblconceptostk SET clave = '" & trJefProd("clave").ToString().Replace("'", "''") & "'" &
                                   " WHERE ident = " & trJefProd("ident") & " AND ctipodoc = 10"

                    ICLSManttoTablas.operacion(StrSqlUpdate)
                End If
            Next

            Dim trDNLaborales As DataRow

            For Each trDNLaborales In dtCatDNLaborales.Rows
                If trDNLaborales.RowState = DataRowState.Modified Then
                    StrSqlUpdate = "UPDATE tblconceptostk SET clave = '" & trDNLaborales("clave").ToString().Replace("'", "''") & "'" &
                                   " WHERE ident = " & trDNLaborales("ident") & " AND ctipodoc = 80"

                    ICLSManttoTablas.operacion(StrSqlUpdate)
                End If

                ' A row has a single RowState, so it takes at most one of the two branches in this
                ' loop.
                If trDNLaborales.RowState = DataRowState.Added Then
                    identifica = 0
                    ' The next id is read per row from the current maximum for ctipodoc 80, so
                    ' several new rows get consecutive ids because each insert lands before the
                    ' next query. Val turns the text "NULL" of an empty catalog into 0, giving 1
                    ' for the first row. A maximum above 32767 overflows the Short, and the catch
                    ' shows the error.
                    identifica = CType(Val(ICLSDevuelveDts.DevuelveValor(" MAX(ident) ", "  tblconceptostk ", " WHERE ctipodoc = 80", "S")), Int16)
                    ' VALUES has no column list, so the six values are positional and depend on
                    ' the table's declared column order.
                    StrSqlInsert = "INSERT INTO tblconceptostk VALUES (" & identifica + 1 & ",'" & trDNLaborales("clave").ToString().Replace("'", "''") & "','" & trDNLaborales("descrip").ToString().Replace("'", "''") & "', 'General',80,0)"

                    ICLSManttoTablas.operacion(StrSqlInsert)
                End If
            Next

            ' Stores the form-level identificador as the clave of the row with ident 3 and
            ' ctipodoc 1000.
            StrSqlUpdate = "UPDATE tblconceptostk SET clave = '" & identificador & "'" &
                               " WHERE ident = 3 AND ctipodoc = 1000"
            ICLSManttoTablas.operacion(StrSqlUpdate)

            Dim strAdminCOM As String

            ' AdminPAQ tables take the logical literals .T./.F., while other back ends take 1/0.
            ' Each flag is therefore rendered per back end before it is concatenated unquoted into
            ' validar.
            If sTipoSistema = "AdminPAQ" Then
                If chkCompras.Checked = True Then
                    strAdminCOM = ".T."
                Else
                    strAdminCOM = ".F."
                End If
            Else
                If chkCompras.Checked = True Then
                    strAdminCOM = "1"
                Else
                    strAdminCOM = "0"
                End If
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & strAdminCOM & "where ident=74 and ctipodoc=106")

            If sTipoSistema = "AdminPAQ" Then
                If chkListaMat.Checked = True Then
                    strAdminCOM = ".T."
                Else
                    strAdminCOM = ".F."
                End If
            Else
                If chkListaMat.Checked = True Then
                    strAdminCOM = "1"
                Else
                    strAdminCOM = "0"
                End If
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & strAdminCOM & "where ident=76 and ctipodoc=102")

            If sTipoSistema = "AdminPAQ" Then
                strAdminCOM = IIf(chkFormulas.Checked = True, ".T.", ".F.")
            Else
                strAdminCOM = IIf(chkFormulas.Checked = True, "1", "0")
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & strAdminCOM & " where ident=77 and ctipodoc=102")

            If sTipoSistema = "AdminPAQ" Then
                strAdminCOM = IIf(chkMermaEstr.Checked = True, ".T.", ".F.")
            Else
                strAdminCOM = IIf(chkMermaEstr.Checked = True, "1", "0")
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & strAdminCOM & " where ident=78 and ctipodoc=102")
            ' The text of txtClave goes into descrip, not validar, of the row with ident 79 and
            ' ctipodoc 102.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET descrip='" & txtClave.Text.Replace("'", "''") & "' where ident=79 and ctipodoc=102")


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub GuardarCatVentas()
        Try
            Dim trCatVentas As DataRow
            Dim StrSqlInsert As String
            Dim StrSqlUpdate As String

            Dim identifica As Short
            Dim strOrdenComp As String

            ' Sales concepts share ctipodoc 40 with treasury concepts and are told apart by clave
            ' 'V'.
            For Each trCatVentas In dtCatVentas.Rows
                If trCatVentas.RowState = DataRowState.Added Then
                    identifica = 0
                    ' The maximum is taken over all ctipodoc 40 rows, including treasury ones. For
                    ' example, a maximum of 5 gives the new sales row ident 6.
                    identifica = CType(Val(ICLSDevuelveDts.DevuelveValor("MAX(ident)", "tblconceptostk", "WHERE ctipodoc = 40", "S")), Int16)

                    StrSqlInsert = "INSERT INTO tblconceptostk VALUES(" & identifica + 1 & ", 'V', '" & trCatVentas("descrip").ToString().Replace("'", "''") & "', 'Ventas', 40" & ", 0)"

                    ICLSManttoTablas.operacion(StrSqlInsert)
                End If

                If trCatVentas.RowState = DataRowState.Modified Then
                    StrSqlUpdate = "UPDATE tblconceptostk SET descrip = '" & trCatVentas("descrip").ToString().Replace("'", "''") & "'" &
                                   " WHERE clave = 'V' AND ident = " & trCatVentas("ident") & " AND ctipodoc = 40"

                    ICLSManttoTablas.operacion(StrSqlUpdate)
                End If
            Next

            Dim trCVentasP As DataRow
            Dim identifica2 As Short
            Dim identificador As String

            For Each trCVentasP In dtCatVCierreP.Rows
                If trCVentasP.RowState = DataRowState.Added Then
                    identifica2 = 0
                    identificador = ""
                    identificador = ICLSDevuelveDts.DevuelveValor("MAX(ident)", "tblconceptostk", "WHERE ctipodoc = 41", "S").Trim

                    ' This catalog checks the text explicitly, so a blank or "NULL" result means
                    ' no rows yet and numbering starts at 1. Otherwise, for example, "7" becomes 7
                    ' and the insert uses 8.
                    If identificador = "" Or identificador = "NULL" Then
                        identifica2 = 0
                    Else
                        identifica2 = CInt(identificador)
                    End If

                    ' Closing-period sales concepts are stored under ctipodoc 41 with clave 'PC -
                    ' V', so their numbering is separate from the ctipodoc 40 rows.
                    StrSqlInsert = "INSERT INTO tblconceptostk VALUES(" & identifica2 + 1 & ", 'PC - V', '" & trCVentasP("descrip").ToString().Replace("'", "''") & "', 'Ventas', 41" & ", 0)"

                    ICLSManttoTablas.operacion(StrSqlInsert)
                End If
                If trCVentasP.RowState = DataRowState.Modified Then
                    StrSqlUpdate = "UPDATE tblconceptostk SET descrip = '" & trCVentasP("descrip").ToString().Replace("'", "''") & "'" &
                                   " WHERE ident = " & trCVentasP("ident") & " AND ctipodoc = 41"

                    ICLSManttoTablas.operacion(StrSqlUpdate)
                End If
            Next

            If sTipoSistema = "AdminPAQ" Then
                strOrdenComp = IIf(chkOrdenCompra.Checked = True, ".T.", ".F.")
            Else
                strOrdenComp = IIf(chkOrdenCompra.Checked = True, "1", "0")
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & strOrdenComp & " WHERE ident = 12 AND ctipodoc = 101")

            Dim ValStock As String

            If sTipoSistema = "AdminPAQ" Then
                ValStock = IIf(chkValStock.Checked = True, ".T.", ".F.")
            Else
                ValStock = IIf(chkValStock.Checked = True, "1", "0")
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & ValStock & " WHERE ident = 16 AND ctipodoc = 101")
            Dim strActCotizacPV As String
            ' The resource string chosen by rdbAdmin is concatenated unquoted into valor, so it
            ' must be a valid SQL value as it stands.
            strActCotizacPV = IIf(rdbAdmin.Checked = True, My.Resources.Resources.CncADT, My.Resources.Resources.CncAEN)

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor = " & strActCotizacPV & " WHERE ident = 18 AND ctipodoc = 101")

            ' When the chosen string equals "1", validar is set true, otherwise false. These two
            ' updates filter only on ident 18, so they reach rows with that ident under every
            ' ctipodoc.
            If strActCotizacPV = "1" Then
                If sTipoSistema = "AdminPAQ" Then
                    ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = .T. WHERE ident = 18")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = 1 WHERE ident = 18")
                End If

            Else
                If sTipoSistema = "AdminPAQ" Then
                    ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = .F. WHERE ident = 18")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = 0 WHERE ident = 18")
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub GuardarCatTesoreria()
        Try
            Dim trCatTesoreria As DataRow
            Dim StrSqlInsert As String
            Dim StrSqlUpdate As String
            Dim identifica As Short

            For Each trCatTesoreria In dtCatTesoreria.Rows
                If trCatTesoreria.RowState = DataRowState.Added Then
                    identifica = 0
                    ' Treasury ids count only rows with clave 'T', so this numbering runs
                    ' separately from the sales numbering that shares the same ctipodoc.
                    identifica = CType(Val(ICLSDevuelveDts.DevuelveValor("MAX(ident)", "tblconceptostk", "WHERE clave = 'T' AND ctipodoc = 40", "S")), Int16)

                    StrSqlInsert = "INSERT INTO tblconceptostk VALUES(" & identifica + 1 & ", 'T', '" & trCatTesoreria("descrip").ToString().Replace("'", "''") & "', 'Tesoreria', 40" & ", 0)"

                    ICLSManttoTablas.operacion(StrSqlInsert)
                End If

                ' Updates match clave 'T' as well as ident, so a sales row in ctipodoc 40 with the
                ' same ident is left unchanged.
                If trCatTesoreria.RowState = DataRowState.Modified Then
                    StrSqlUpdate = "UPDATE tblconceptostk SET descrip = '" & trCatTesoreria("descrip").ToString().Replace("'", "''") & "'" &
                                   " WHERE clave = 'T' AND ident = " & trCatTesoreria("ident") & " AND ctipodoc = 40"

                    ICLSManttoTablas.operacion(StrSqlUpdate)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
