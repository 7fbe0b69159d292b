' Copies configuration and production tables from the company folder in txtRuta into the current
' database, one sTablas entry at a time. For each entry it opens a fresh connection to the source
' folder and reads the whole source table into a DataTable. Only when bOpcChk marks that entry
' does it build one INSERT per row from the text in sTablas column 2 plus the row's values. Most
' tables are wrapped in identity_insert so source ids are kept, and two progress bars track rows
' within a table and entries overall.
Partial Public Class FrmUti02

    Private Sub tstAnalizar_Click(sender As System.Object, e As System.EventArgs) Handles tstAnalizar.Click
        ' Declared outside the loop so the Catch can name the entry that was being imported when
        ' the failure happened.
        Dim i As Integer
        Try
            ' An empty path shows a warning and imports nothing.
            If txtRuta.Text <> "" Then
                Dim sTabla As String
                Dim sBaseOrigenNew As String = txtRuta.Text
                pgbProceso.Maximum = 100
                pgbProceso.Minimum = 0
                ' Column 0 of each entry is the name the cases below match, column 1 the source
                ' table for most entries, and column 2 the INSERT text each case completes.
                Dim iNumReg As Integer = sTablas.GetLength(0)
                ' For this system type the concept and configuration tables are emptied first, so
                ' their imported rows replace the existing ones rather than add to them.
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    iClsManttoTablas.operacion("DELETE FROM tblconceptostk")
                    iClsManttoTablas.operacion("DELETE FROM tblconfiguraciontk")
                End If

                ' Dropping a trailing backslash makes the LastIndexOf cut below remove a folder
                ' name and not just the separator.
                If sBaseOrigenNew.Last = "\" Then
                    sBaseOrigenNew = sBaseOrigenNew.Substring(0, sBaseOrigenNew.Length() - 1)
                End If

                For i = 0 To iNumReg - 1

                    If sTablas(i, 0) = "tbl00001tk" Then
                        ' The user table is read from the folder above the company one: a path
                        ' A\B\C becomes A\B. For this entry the select also uses column 2.
                        sBaseOrigenNew = Mid(sBaseOrigenNew, 1, sBaseOrigenNew.LastIndexOf("\"))

                        sTabla = "Select * from " + sTablas(i, 2)

                        ODBConnectionAdm = OdbConnection.CreaConnection(sBaseOrigenNew, "AdminPAQ")
                    Else
                        ' The path is rebuilt from txtRuta for every other entry, undoing the cut
                        ' made for the user table.
                        sBaseOrigenNew = txtRuta.Text
                        If sBaseOrigenNew.Last = "\" Then
                            sBaseOrigenNew = sBaseOrigenNew.Substring(0, sBaseOrigenNew.Length() - 1)
                        End If
                        sTabla = "Select * from " + sTablas(i, 1)
                        ODBConnectionAdm = OdbConnection.CreaConnection(sBaseOrigenNew, "AdminPAQ")
                    End If
                    ' Each entry opens and closes its own connection; when a fill fails, the Catch
                    ' closes it.
                    ODBConnectionAdm.Open()

                    Dim dt As New DataTable
                    Dim da As New OleDb.OleDbDataAdapter(sTabla, ODBConnectionAdm)
                    ' The whole source table is read even for entries that are not selected,
                    ' because the selection check comes after the fill.
                    da.Fill(dt)
                    ODBConnectionAdm.Close()


                    pgbTablas.Maximum = 100
                    pgbTablas.Minimum = 0

                    ' The label shows the entry name while its rows are inserted and keeps it if a
                    ' failure stops the import.
                    Label1.Text = sTablas(i, 0)
                    ' Only selected entries write rows; unselected ones still advance the overall
                    ' bar.
                    If bOpcChk(i) > 0 Then 'Si selecciono la tabla a importar

                        For j As Integer = 0 To dt.Rows.Count - 1
                            ' Each case appends the row's values and a closing parenthesis to this
                            ' text, so column 2 must end where the first value goes. Text values
                            ' go through ValidarSQL and between quotes, and the rest are
                            ' concatenated as their string form.
                            Dim sQuery As String = sTablas(i, 2)

                            Select Case sTablas(i, 0)
                                Case "procesos"

                                    ' Values are taken by position, so the source column order
                                    ' must match the column list in the INSERT text.
                                    sQuery = sQuery & dt(j)(0).ToString.Trim & ",'" & ValidarSQL(dt(j)(1).ToString.Trim) & "','" & ValidarSQL(dt(j)(2).ToString.Trim) & "'," &
                                        dt(j)(3) & ",'" & ValidarSQL(dt(j)(4).ToString.Trim) & "'," & dt(j)(5) & "," & dt(j)(6) & ",'" &
                                        ValidarSQL(dt(j)(7).ToString.Trim) & "'," & dt(j)(8) & ",'" & ValidarSQL(dt(j)(9).ToString.Trim) & "'," & dt(j)(10) & ")"

                                    ' Turning identity_insert on and off in the same batch lets
                                    ' the explicit id from column 0 be written and restores the
                                    ' setting for the next statement.
                                    iClsManttoTablas.operacion("set identity_insert procesos on " + sQuery + " set identity_insert procesos off")

                                Case "moldes"
                                    ' Starts at source column 1, so column 0 is not copied.
                                    sQuery = sQuery & dt(j)(1).ToString.Trim & ",'" & ValidarSQL(dt(j)(2).ToString.Trim) & "','" & ValidarSQL(dt(j)(3).ToString.Trim) & "'," &
                                        dt(j)(4) & ",'" & ValidarSQL(dt(j)(5).ToString.Trim) & "'," & dt(j)(6) & "," & dt(j)(7) & ",'" &
                                        ValidarSQL(dt(j)(8).ToString.Trim) & "'," & dt(j)(9) & ",'" & ValidarSQL(dt(j)(10).ToString.Trim) & "'," & dt(j)(11) & ")"

                                    iClsManttoTablas.operacion("set identity_insert moldes on " + sQuery + " set identity_insert moldes off")
                                Case "maquinas"
                                    ' Inserted without identity_insert, like cat_sustitutos,
                                    ' dias_no_laborales and the other plain cases below.
                                    sQuery = sQuery & "'" & ValidarSQL(dt(j)(0).ToString.Trim) & "','" & ValidarSQL(dt(j)(1).ToString.Trim) & "'," &
                                        dt(j)(2) & "," & dt(j)(3) & "," & dt(j)(4) & "," & dt(j)(5) & ")"

                                    iClsManttoTablas.operacion(sQuery)
                                Case "tblturnos"
                                    sQuery = sQuery & dt(j)(0).ToString.Trim & ",'" & ValidarSQL(dt(j)(1).ToString.Trim) & "'," &
                                        dt(j)(2) & "," & dt(j)(3) & "," & dt(j)(4) & "," & dt(j)(5) & "," & dt(j)(6) & "," &
                                        dt(j)(7) & "," & dt(j)(8) & "," & dt(j)(9) & "," & dt(j)(10) & "," & dt(j)(11) & "," &
                                        dt(j)(12) & "," & dt(j)(13) & "," & dt(j)(14) & "," & dt(j)(15) & "," & dt(j)(16) & "," &
                                        dt(j)(17) & "," & dt(j)(18) & "," & dt(j)(19) & "," & dt(j)(20) & "," & dt(j)(21) & "," &
                                        dt(j)(22) & "," & dt(j)(23) & "," & dt(j)(24) & "," & dt(j)(25) & "," & dt(j)(26) & "," &
                                        dt(j)(27) & "," & dt(j)(28) & "," & dt(j)(29) & "," & dt(j)(30) & ")"

                                    iClsManttoTablas.operacion("set identity_insert tblturnos on " + sQuery + " set identity_insert tblturnos off")

                                Case "grupos"
                                    ' Starts at column 1 as well, and the two text values go last.
                                    sQuery = sQuery & dt(j)(1) & "," & dt(j)(2) & ",'" & ValidarSQL(dt(j)(3).ToString.Trim) & "','" & ValidarSQL(dt(j)(4).ToString.Trim) & "')"
                                    iClsManttoTablas.operacion("set identity_insert grupos on " + sQuery + " set identity_insert grupos off")

                                Case "cat_sustitutos"
                                    sQuery = sQuery & dt(j)(0) & ", " & dt(j)(1) & ", " & dt(j)(2) & ", " & dt(j)(3) & ")"
                                    iClsManttoTablas.operacion(sQuery)

                                Case "UNIDAD_CONVERSION"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ", '" & ValidarSQL(dt(j)(2).ToString.Trim) & "', '" & ValidarSQL(dt(j)(3).ToString.Trim) & "'" & ", '" &
                                        ValidarSQL(dt(j)(4).ToString.Trim) & "', '" & ValidarSQL(dt(j)(5).ToString.Trim) & "', " & dt(j)(6) & ", " & dt(j)(7) & ", " & dt(j)(8) & ")"
                                    iClsManttoTablas.operacion("set identity_insert UNIDAD_CONVERSION on " + sQuery + " set identity_insert UNIDAD_CONVERSION off")

                                Case "tbloperarios"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "')"
                                    iClsManttoTablas.operacion("set identity_insert tbloperarios on " + sQuery + " set identity_insert tbloperarios off")

                                Case "tblactividades"
                                    sQuery = sQuery & dt(j)(0).ToString.Trim & ",'" & ValidarSQL(dt(j)(1).ToString.Trim) & "','" & ValidarSQL(dt(j)(2).ToString.Trim) & "'," &
                                        dt(j)(3) & "," & dt(j)(4) & "," & dt(j)(5) & "," & dt(j)(6) & ")"

                                    iClsManttoTablas.operacion("set identity_insert tblactividades on " + sQuery + " set identity_insert tblactividades off")

                                Case "tblasignacion"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & "," & dt(j)(2) & "," & dt(j)(3) & "," & dt(j)(4) & ")"

                                    iClsManttoTablas.operacion("set identity_insert tblasignacion on " + sQuery + " set identity_insert tblasignacion off")

                                Case "dias_no_laborales"
                                    Dim newdia As Date
                                    ' Source dates are read back as Date and rewritten as yyyyMMdd
                                    ' text, which SQL Server reads the same under any language
                                    ' setting.
                                    newdia = dt(j)(0).ToString.Trim
                                    sQuery = sQuery & "'" & newdia.ToString("yyyyMMdd") & "', " & dt(j)(1) & ",'" & ValidarSQL(dt(j)(2).ToString.Trim) & "','" &
                                        ValidarSQL(dt(j)(3).ToString.Trim) & "'," & dt(j)(4) & "," & dt(j)(5) & ")"
                                    iClsManttoTablas.operacion(sQuery)
                                Case "LISTA_v2"
                                    Dim b1, b2, b3, b4 As Byte
                                    ' Boolean source columns become 1 or 0 because concatenating a
                                    ' Boolean would put True or False into the SQL text.
                                    If dt(j)(5) Then
                                        b1 = 1
                                    Else
                                        b1 = 0
                                    End If
                                    If dt(j)(7) Then
                                        b2 = 1
                                    Else
                                        b2 = 0
                                    End If
                                    If dt(j)(8) Then
                                        b3 = 1
                                    Else
                                        b3 = 0
                                    End If
                                    If dt(j)(9) Then
                                        b4 = 1
                                    Else
                                        b4 = 0
                                    End If
                                    Dim date0 As Date
                                    date0 = dt(j)(3).ToString.Trim
                                    ' Column 3 is written as a full date and time, and a NULL is
                                    ' placed between the column 6 text and b2.
                                    sQuery = sQuery & dt(j)(0).ToString.Trim & "," & dt(j)(1) & "," & dt(j)(2).ToString.Trim & ",'" &
                                        date0.ToString("yyyyMMdd HH:mm:ss") & "','" & ValidarSQL(dt(j)(4).ToString.Trim) & "'," & b1 & ",'" &
                                        ValidarSQL(dt(j)(6).ToString.Trim) & "',NULL," & b2 & "," & b3 & "," & b4 & "," & dt(j)(10).ToString.Trim & ")"
                                    iClsManttoTablas.operacion(sQuery)
                                Case "cat_unidades"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString.Trim) & "','" & ValidarSQL(dt(j)(2).ToString) & "'," & dt(j)(3) & "," & dt(j)(4) & ")"
                                    iClsManttoTablas.operacion(sQuery)
                                Case "Estruc_Producto"
                                    Dim tipoEstructura, estatusEstructura As Byte
                                    If dt(j)(16) Then
                                        tipoEstructura = 1
                                    Else
                                        tipoEstructura = 0
                                    End If
                                    ' Here a false status maps to 2 rather than 0, and the type
                                    ' from column 16 goes last.
                                    If dt(j)(6) Then
                                        estatusEstructura = 1
                                    Else
                                        estatusEstructura = 2
                                    End If
                                    sQuery = sQuery & "'" & ValidarSQL(dt(j)(0).ToString) & "','" & ValidarSQL(dt(j)(1).ToString.Trim) & "','" & ValidarSQL(dt(j)(2).ToString.Trim) & "'," &
                                        dt(j)(3) & "," & dt(j)(4) & ",'" & ValidarSQL(dt(j)(5).ToString.Trim) & "'," & estatusEstructura & "," & dt(j)(7) & ",'" &
                                        ValidarSQL(dt(j)(8).ToString.ToString) & "'," & dt(j)(9) & "," & dt(j)(10) & ",'" & ValidarSQL(dt(j)(11).ToString.Trim) & "'," &
                                        dt(j)(12) & "," & dt(j)(13) & "," & dt(j)(14) & "," & dt(j)(15) & "," & tipoEstructura & ")"
                                    iClsManttoTablas.operacion(sQuery)
                                Case "tblcostosetks"
                                    ' Columns are reordered as 5, 1, 2, 4, 6, so columns 0 and 3
                                    ' are not copied, and column 2 becomes yyyyMMdd HH:mm:ss text.
                                    sQuery = sQuery & dt(j)(5) & "," & dt(j)(1) & ",'" & CDate(dt(j)(2).ToString.Trim).ToString("yyyyMMdd HH:mm:ss") & "'," & dt(j)(4) & "," & dt(j)(6) & ")"
                                    iClsManttoTablas.operacion("set identity_insert tblcostosetks on " + sQuery + " set identity_insert tblcostosetks off")
                                Case "moldes_maquina"
                                    Dim estatus, solicitador As Byte
                                    If dt(j)(8) Then
                                        estatus = 1
                                    Else
                                        estatus = 0
                                    End If
                                    If dt(j)(9) Then
                                        solicitador = 1
                                    Else
                                        solicitador = 0
                                    End If
                                    ' solicitador from column 9 is placed before column 6, and
                                    ' estatus from column 8 goes last.
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ",'" & ValidarSQL(dt(j)(2).ToString) & "'" & "," & dt(j)(3) & "," & dt(j)(4) & "," &
                                        dt(j)(5) & "," & solicitador & "," & dt(j)(6) & "," & dt(j)(7) & "," & estatus & ")"
                                    iClsManttoTablas.operacion(sQuery)
                                Case "sustitucionmulti"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & "," & dt(j)(2).ToString.Trim & ")"
                                    iClsManttoTablas.operacion("set identity_insert sustitucionmulti on " + sQuery + " set identity_insert sustitucionmulti off")
                                Case "subproducto"
                                    Dim tipo, catego As Byte
                                    If dt(j)(6) Then
                                        tipo = 1
                                    Else
                                        tipo = 0
                                    End If
                                    ' As with Estruc_Producto, a false category maps to 2; tipo
                                    ' from column 6 goes last, after column 5.
                                    If dt(j)(7) Then
                                        catego = 1
                                    Else
                                        catego = 2
                                    End If
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & "," & dt(j)(2) & "," & dt(j)(3) & ",'" & ValidarSQL(dt(j)(4).ToString) & "'," &
                                        catego & "," & dt(j)(5) & "," & tipo & ")"
                                    iClsManttoTablas.operacion("set identity_insert subproducto on " + sQuery + " set identity_insert subproducto off")
                                Case "tblConceptos_Improductivos"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "'," & dt(j)(3) & ")"
                                    iClsManttoTablas.operacion("set identity_insert tblConceptos_Improductivos on " + sQuery + " set identity_insert tblConceptos_Improductivos off")
                                Case "tblDepartamentos"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "','" & ValidarSQL(dt(j)(3).ToString) & "')"
                                    iClsManttoTablas.operacion("set identity_insert tblDepartamentos on " + sQuery + " set identity_insert tblDepartamentos off")
                                Case "tblfactorServ"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & "," & dt(j)(2) & "," & dt(j)(3) & ")"
                                    iClsManttoTablas.operacion("set identity_insert tblfactorServ on " + sQuery + " set identity_insert tblfactorServ off")
                                Case "tblFormulas"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ",'" & ValidarSQL(dt(j)(2).ToString) & "')"
                                    iClsManttoTablas.operacion("set identity_insert tblFormulas on " + sQuery + " set identity_insert tblFormulas off")
                                Case "tblgextras"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "'," & dt(j)(3) & ",'" & ValidarSQL(dt(j)(4).ToString) & "','" &
                                        ValidarSQL(dt(j)(5).ToString) & "','" & ValidarSQL(dt(j)(6).ToString) & "')"
                                    iClsManttoTablas.operacion("set identity_insert tblgextras on " + sQuery + " set identity_insert tblgextras off")
                                Case "tblEtiqueta"
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "','" & ValidarSQL(dt(j)(3).ToString) & "','" & ValidarSQL(dt(j)(4).ToString) & "','" &
                                        ValidarSQL(dt(j)(5).ToString) & "','" & ValidarSQL(dt(j)(6).ToString) & "','" & ValidarSQL(dt(j)(7).ToString) & "','" & ValidarSQL(dt(j)(8).ToString) & "','" & ValidarSQL(dt(j)(9).ToString) & "','" &
                                        ValidarSQL(dt(j)(10).ToString) & "','" & ValidarSQL(dt(j)(11).ToString) & "'," & dt(j)(12) & "," & dt(j)(13) & "," & dt(j)(14) & ",'" &
                                        ValidarSQL(dt(j)(15).ToString) & "','" & ValidarSQL(dt(j)(16).ToString) & "')"
                                    iClsManttoTablas.operacion("set identity_insert tblEtiqueta on " + sQuery + " set identity_insert tblEtiqueta off")
                                Case "tblcalendario"
                                    Dim add As Byte
                                    ' A true column 5 maps to 3 and false to 1; columns 2 and 3
                                    ' are quoted without going through ValidarSQL.
                                    If dt(j)(5) Then
                                        add = 3
                                    Else
                                        add = 1
                                    End If
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ",'" & dt(j)(2) & "','" & dt(j)(3) & "'," & dt(j)(4) & "," & add & ")"
                                    iClsManttoTablas.operacion("set identity_insert tblcalendario on " + sQuery + " set identity_insert tblcalendario off")
                                Case "tbl00001tk"
                                    Dim ing1, ing As Byte
                                    ' Columns 13 and 14 become ing1 and ing, placed right after
                                    ' columns 5 and 10.
                                    If dt(j)(13) Then
                                        ing1 = 1
                                    Else
                                        ing1 = 0
                                    End If
                                    If dt(j)(14) Then
                                        ing = 1
                                    Else
                                        ing = 0
                                    End If
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "','" & ValidarSQL(dt(j)(3).ToString) & "','" & ValidarSQL(dt(j)(4).ToString) & "'," &
                                        dt(j)(5) & "," & ing1 & "," & dt(j)(6) & ",'" & ValidarSQL(dt(j)(7).ToString) & "','" & ValidarSQL(dt(j)(8).ToString) & "','" & ValidarSQL(dt(j)(9).ToString) & "'," &
                                        dt(j)(10) & "," & ing & ",'" & ValidarSQL(dt(j)(11).ToString) & "'," & dt(j)(12) & ")"
                                    iClsManttoTablas.operacion("set identity_insert tbl00001tk on " + sQuery + " set identity_insert tbl00001tk off")
                                Case "tblaccesostks"
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ",'" & ValidarSQL(dt(j)(2).ToString) & "'," & dt(j)(3) & "," & dt(j)(4) & ")"
                                    iClsManttoTablas.operacion("set identity_insert tblaccesostks on " + sQuery + " set identity_insert tblaccesostks off")
                                Case "tksmenu"
                                    Dim boleanmenu As Byte
                                    If dt(j)(8) Then
                                        boleanmenu = 1
                                    Else
                                        boleanmenu = 0
                                    End If
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "'," & dt(j)(2) & ",'" & ValidarSQL(dt(j)(3).ToString) & "','" & ValidarSQL(dt(j)(4).ToString) & "','" &
                                        ValidarSQL(dt(j)(5).ToString) & "','" & ValidarSQL(dt(j)(6).ToString) & "','" & ValidarSQL(dt(j)(7).ToString) & "'," & boleanmenu & ")"
                                    iClsManttoTablas.operacion(sQuery)

                                Case "tblconfiguraciontk"
                                    Dim boleantbl As Byte
                                    ' The flag from column 4 is written before column 3.
                                    If dt(j)(4) Then
                                        boleantbl = 1
                                    Else
                                        boleantbl = 0
                                    End If
                                    sQuery = sQuery & dt(j)(0) & "," & dt(j)(1) & ",'" & ValidarSQL(dt(j)(2).ToString) & "'," & boleantbl & "," & dt(j)(3) & ")"
                                    iClsManttoTablas.operacion(sQuery)

                                ' This and tblconfiguraciontk are the tables emptied at the start
                                ' for one system type.
                                Case "tblconceptostk"
                                    Dim boleanconcepto As Byte
                                    If dt(j)(5) Then
                                        boleanconcepto = 1
                                    Else
                                        boleanconcepto = 0
                                    End If
                                    sQuery = sQuery & dt(j)(0) & ",'" & ValidarSQL(dt(j)(1).ToString) & "','" & ValidarSQL(dt(j)(2).ToString) & "','" & ValidarSQL(dt(j)(3).ToString) & "'," & dt(j)(4) & "," & boleanconcepto & ")"
                                    iClsManttoTablas.operacion(sQuery)

                            End Select

                            ' CInt rounds the per-table percent: three rows give 33, 67 and 100.
                            ' An empty table never enters the loop, so there is no division by
                            ' zero.
                            Dim porcientoTabla As Integer = CInt((j + 1) * 100 / dt.Rows.Count)
                            pgbTablas.Value = porcientoTabla
                        Next

                    End If ' If bOpcChk(i) > 0 Then 'Si selecciono la tabla a importar

                    ' The overall percent counts every entry, selected or not: four entries give
                    ' 25, 50, 75 and 100.
                    Dim porcientoPorAvance As Integer = CInt((i + 1) * 100 / iNumReg)
                    pgbProceso.Value = porcientoPorAvance

                Next

                ' Reached only when every entry was read and every selected row inserted without
                ' an exception.
                MsgBox("El proceso de importación ha concluido de forma satisfactoria...", vbOKOnly)
                Label1.Text = ""
                pgbProceso.Value = 0
                pgbTablas.Value = 0

                ' Each entry already closed its connection after the fill; this closes the last
                ' one again.
                ODBConnectionAdm.Close()

                tstAnalizar.Enabled = True
            Else
                MsgBox("No ha seleccionado la empresa a importar", vbExclamation)
            End If
        Catch ex As Exception
            ' Rows already inserted stay, and the label and bars keep the values they had when the
            ' failure occurred.
            If ODBConnectionAdm IsNot Nothing Then ODBConnectionAdm.Close()
            ' If the failure comes before the loop starts, i is still 0 and the first entry's
            ' column 2 text is shown.
            System.Windows.Forms.MessageBox.Show(ex.Message & sTablas(i, 2))
        End Try

    End Sub


End Class
