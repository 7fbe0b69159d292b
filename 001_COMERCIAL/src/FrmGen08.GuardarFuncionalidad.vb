' Writes the settings chosen on this form back to the tblconfiguraciontk and tblconceptostk
' tables. Each setting becomes its own UPDATE or INSERT, sent through ICLSManttoTablas.operacion.
' GuardarFuncionalidad handles the feature switches, the coupon folio, the classification choice
' and its value list, and the user permission list. GuardarCatPlaneacion saves the planning
' catalog rows and the purchase and supplier listing options. Boolean flags are written as
' ".T."/".F." when OdbConnection.sTipoSistema is "AdminPAQ" and as 1/0 otherwise. Both methods
' catch any exception and show its message, and the statements after the failing one are not run.
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    Private Sub GuardarFuncionalidad()
        Dim Valor, ValClasif As String, idclasi As Integer
        Try
            Valor = Nothing
            ' Each checkbox or radio pair follows the same pattern: it picks the flag literal for
            ' the current system type, then writes it to the validar column of one ident under
            ' ctipodoc 102.
            If rdbEstruMisProd.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & " WHERE ident=39 and ctipodoc=102")
            If rdbPedido.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & " WHERE ident=40 and ctipodoc=102")
            If rdbAutomatico.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=41 and ctipodoc=102")
            ' Only the numeric valor column is set here, with 1, 2 or 3 for the three options. The
            ' value is not a flag.
            If rdbOpc1.Checked = True Then
                Valor = "1"
            ElseIf rdbOpc2.Checked = True Then
                Valor = "2"
            ElseIf rdbOpc3.Checked = True Then
                Valor = "3"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & Valor & "WHERE ident=42 and ctipodoc=102")
            ' Exactly one of idents 41, 43 and 47 ends up true: 43 for automatic, 41 for manual,
            ' 47 for full delivery. When one of these is checked, this block runs after the ident
            ' 41 update above, so its value for ident 41 is the one that stays.
            If rdbAutomatico.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=43 and ctipodoc=102")
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE (ident=41 or ident=47) and ctipodoc=102")
            ElseIf rdbManual.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=41 and ctipodoc=102")
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE (ident=43 or ident=47) and ctipodoc=102")
            ElseIf rdbEntTotal.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=47 and ctipodoc=102")
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE (ident=41 or ident=43) and ctipodoc=102")
            End If
            If rdbConPlaneacion.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=44 and ctipodoc=102")
            If chkCierreCosto.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=45 and ctipodoc=102")
            If chkFechaMov.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ' This flag and the Anexo20 flag below are stored under ctipodoc 101, unlike the
            ' neighbouring flags, which use 102.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=46 and ctipodoc=101")
            If chkAlmEstruc.Checked = True Then
                ' This is the same flag choice as the If blocks above, written with IIf.
                Valor = IIf(OdbConnection.sTipoSistema = "AdminPAQ", ".T.", "1")
            Else
                Valor = IIf(OdbConnection.sTipoSistema = "AdminPAQ", ".F.", "0")
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=73  and ctipodoc=102")
            If chkAnexo20.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=49 and ctipodoc=101")
            If chkNombreEstruc.Checked = True Then
                Valor = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "1"
            Else
                Valor = ".F."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then Valor = "0"
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & Valor & "WHERE ident=75 and ctipodoc=102")
            If TxtFolCupones.Text <> "" Then
                If IsNumeric(TxtFolCupones.Text) Then
                    Dim folio As Boolean
                    ' An empty field counts as 0. The new starting folio is saved only when it is
                    ' strictly greater than the last one used. For example, 120 against an empty
                    ' last folio compares 120 > 0 and is saved, while 100 against 150 is skipped.
                    folio = CInt(IIf(TxtFolCupones.Text.Trim = "", 0, TxtFolCupones.Text.Trim)) > CInt(IIf(TxtUltFolCupones.Text.Trim = "", 0, TxtUltFolCupones.Text.Trim))
                    If folio = True Then
                        ' This updates every row with validar true under ctipodoc 662.
                        ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor= " & TxtFolCupones.Text.Trim & " WHERE validar = " & Funciones_Globales.ValorFoxPro(True) & " and ctipodoc = 662")
                    End If
                End If
            End If
            ' Each radio button maps to a fixed classification id. If none is checked, idclasi
            ' keeps its Integer default of 0, and 0 is written.
            If rdbClasif1.Checked = True Then
                idclasi = 15
            ElseIf rdbClasif2.Checked = True Then
                idclasi = 14
            ElseIf rdbClasif3.Checked = True Then
                idclasi = 13
            ElseIf rdbClasif4.Checked = True Then
                idclasi = 9
            ElseIf rdbClasif5.Checked = True Then
                idclasi = 11
            ElseIf rdbClasif6.Checked = True Then
                idclasi = 3
            End If
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & CStr(idclasi) & "WHERE ident=71 and ctipodoc=102")
            ValClasif = ""
            ' Each grid row becomes sTipo followed by column 0, column 2 and column 1, joined by
            ' "-" and ending in a comma. For example, a row holding A, B and 5 in columns 0, 1 and
            ' 2 adds sTipo & "A-5-B,".
            For V1 As Integer = 0 To dgvValorClasif.RowCount - 1
                ValClasif = ValClasif & OdbConnection.sTipo & dgvValorClasif.Item(0, V1).Value.ToString.Trim & "-" & dgvValorClasif.Item(2, V1).Value & "-" & dgvValorClasif.Item(1, V1).Value & ","
            Next
            ' This drops the trailing comma. An empty grid leaves ValClasif empty, and an empty
            ' description is written.
            If ValClasif <> "" Then ValClasif = ValClasif.Substring(0, ValClasif.Length - 1)
            ' Single quotes are doubled so the list can sit inside the SQL string literal. The row
            ' is matched by ident 72 and also valor 99.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET descrip='" & Replace(ValClasif, "'", "''") & "' WHERE ident=72 and valor=99 and ctipodoc=102")
            '******** USUARIOS PERMISOS
            Dim Usuarios As String = Nothing
            ' This collects column 1 of every user row whose column 2 is "1". Each entry keeps a
            ' trailing comma, so "a,b," is stored as is. With no matches Usuarios stays Nothing,
            ' and the clave becomes empty.
            For I As Integer = 0 To dgvUsuarios.Rows.Count - 1
                If dgvUsuarios.Item(2, I).Value = "1" Then
                    Usuarios = Usuarios & dgvUsuarios.Item(1, I).Value & ","
                End If
            Next
            ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave='" & Replace(Usuarios, "'", "''") & "' WHERE ident=1 and ctipodoc=5004")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub GuardarCatPlaneacion()
        Try
            '***guardar clave de mov. del catalogo de Planeaci¢n
            Dim IDmax As Int16 = 0
            ' Only rows in the Added or Modified state reach the database. Other row states are
            ' passed over.
            For Each ROW As DataRow In dtCatPlaneacion.Rows
                If ROW.RowState = DataRowState.Added Then
                    ' The maximum is looked up again for every added row. Each insert raises it,
                    ' so several new rows get consecutive idents. If the lookup text is empty or
                    ' not numeric, Val gives 0 and the first ident is 1.
                    IDmax = Val(ICLSDevuelveDts.DevuelveValor("MAX(ident)", "tblconceptostk", "WHERE clave = 'PNOP' AND ctipodoc = 70", "S"))
                    ICLSManttoTablas.operacion("INSERT INTO tblconceptostk VALUES(" & IDmax + 1 & ", 'PNOP', '" & Replace(ROW("descrip").ToString, "'", "''") & "', 'Planeacion', 70, 0)")
                End If
                If ROW.RowState = DataRowState.Modified Then
                    ' The match is by ident within the planning clave and ctipodoc.
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET descrip = '" & Replace(ROW("descrip").ToString, "'", "''") & "'" & " WHERE ident = " & ROW("ident") & " AND clave = 'PNOP' AND ctipodoc = 70")
                End If
            Next
            '***Dias de antelacion para planear una compra
            Dim dia As String = ".F."
            Dim dias As Integer = 0
            If txtDiasLT.Text <> "" Then
                ' The text is converted to Integer here. Non-numeric text throws, and the catch
                ' below reports it, so none of the later settings in this method are saved.
                dias = txtDiasLT.Text
            End If
            If chkObligarDiasLT.Checked = True Then
                dia = ".T."
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then dia = "1"
            Else
                If OdbConnection.sTipoSistema <> "AdminPAQ" Then dia = "0"
            End If

            ' The lead-time days and the obligation flag share one row, ident 14, as valor and
            ' validar.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor = " & dias & ", validar = " & dia & " WHERE ident = 14 AND ctipodoc = 101")

            'LISTADO DE PEDIDOS PENDIENTES DE PROVEEDOR
            Dim Row1, Row2 As String
            Row1 = txtIniLinea.Text
            Row2 = txtFinLinea.Text
            ' Non-numeric line bounds are saved as 0 rather than being rejected.
            If Not IsNumeric(Row1) Then Row1 = "0"
            If Not IsNumeric(Row2) Then Row2 = "0"
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor = " & Row1 & " WHERE ident = 28 AND ctipodoc = 101")
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor = " & Row2 & " WHERE ident = 29 AND ctipodoc = 101")

            ' This update filters only by ident 25 with no ctipodoc condition, so every row with
            ' ident 25 receives IDClienteStock.
            If ValorTxtCS <> "" Then
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor = " & IDClienteStock & " WHERE ident = 25")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
