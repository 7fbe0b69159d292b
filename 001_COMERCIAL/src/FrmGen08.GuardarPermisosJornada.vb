' Saves the configuration screen's catalogs and flags into tblconceptostk and tblconfiguraciontk
' from a background worker, then reloads the screen. BackgroundWorker3_DoWork runs the save
' routines one after another on the worker thread, and RunWorkerCompleted shows any error that
' escaped them before calling MandarCargarDatos. Flags are written as .T./.F. when sTipoSistema is
' "AdminPAQ" and as 1/0 otherwise. Text values go through SqlTexto and numbers through NumSql
' before being joined into the SQL.
Imports System.ComponentModel
Imports ExpandableGridView
Imports Librerias.ClsConsultas
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmGen08
    Inherits Form

    Private Sub GuardarCatIngenieria()
        Try

            ' Every grid row is rewritten, edited or not. The Iabrev value goes into the SQL
            ' unquoted, so it must already be a valid SQL literal.
            For fila = (dgvCatIngenieria.RowCount - 1) To 0 Step -1
                ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave='" & SqlTexto(dgvCatIngenieria.Rows(fila).Cells("Iclave").Value) &
                                    "',descrip='" & SqlTexto(dgvCatIngenieria.Rows(fila).Cells("Idesc").Value) &
                                    "',valida=" & dgvCatIngenieria.Rows(fila).Cells("Iabrev").Value &
                                    " WHERE ident = " & dgvCatIngenieria.Rows(fila).Cells("idIng").Value &
                                    " AND ctipodoc = 90")
            Next

            ' Only Added and Modified rows are written. Deleted rows are not removed from the
            ' table here.
            For Each row As DataRow In dtCatIMoldes.Rows
                If row.RowState = DataRowState.Added Then
                    Dim nuevo_i As Int16 = 0
                    ' The max is read again for each added row, so consecutive inserts get
                    ' consecutive idents: with a max of 7, the first gets 8 and the next 9. Val of
                    ' text with no digits gives 0, so that case yields ident 1. CShort throws
                    ' above 32767, and the Catch then skips all remaining saves in this routine.
                    nuevo_i = CShort(Val(ICLSDevuelveDts.DevuelveValor("MAX(ident)", "tblconceptostk", "WHERE ctipodoc = 91", "S")))
                    ' The VALUES are positional and must match the column order of tblconceptostk.
                    ' The descrip column gets a single space.
                    ICLSManttoTablas.operacion("INSERT INTO tblconceptostk VALUES(" & (nuevo_i + 1) & ", '" & SqlTexto(row("clave")) & "', ' ', 'Ingenieria', 91, 0)")
                End If
                If row.RowState = DataRowState.Modified Then
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave = '" & SqlTexto(row("clave")) & "'" _
                    & " WHERE ident = " & row("ident") & " AND ctipodoc = 91")
                End If
            Next

            Dim valor As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then 'COMERCIAL
                valor = Microsoft.VisualBasic.IIf(chkEstructura.Checked = True, ".T.", ".F.") 'COMERCIAL
            Else 'PRODUCCION
                valor = Microsoft.VisualBasic.IIf(chkEstructura.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor & " WHERE ident = 13 AND ctipodoc = 101") 'PRODUCCION

            Dim valor2 As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then 'COMERCIAL
                valor2 = Microsoft.VisualBasic.IIf(chkCartaAprob.Checked = True, ".T.", ".F.") 'COMERCIAL
            Else 'PRODUCCION
                valor2 = Microsoft.VisualBasic.IIf(chkCartaAprob.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor2 & " WHERE ident = 17 AND ctipodoc = 101") 'PRODUCCION

            Dim valor3 As String
            ' The AdminPAQ literal is set first and replaced with 1/0 for other systems, which
            ' gives the same result as the If/Else used for the other flags.
            valor3 = Microsoft.VisualBasic.IIf(chkRangoDesv.Checked = True, ".T.", ".F.") 'COMERCIAL

            If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                valor3 = Microsoft.VisualBasic.IIf(chkRangoDesv.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor3 & " WHERE ident = 38 AND ctipodoc = 101") 'PRODUCCION


            Dim Val4 As String
            Val4 = CStr(nuddecimales.Value)

            ' This and the later ident 26 update hit the same row: this one sets valor and the
            ' other sets validar.
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk" &
                      " SET valor = " & Val4 &
                      " WHERE ident = 26" &
                      " AND ctipodoc = 120 ") 'PRODUCCION

            Dim Val5 As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then 'COMERCIAL
                Val5 = Microsoft.VisualBasic.IIf(chkDecimalProd.Checked = True, ".T.", ".F.") 'COMERCIAL
            Else 'PRODUCCION
                Val5 = Microsoft.VisualBasic.IIf(chkDecimalProd.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & Val5 & " where ident= 26 and ctipodoc=120") 'PRODUCCION

            Dim Val6 As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then 'COMERCIAL
                Val6 = Microsoft.VisualBasic.IIf(chkLoteProd.Checked = True, ".T.", ".F.") 'COMERCIAL
            Else 'PRODUCCION
                Val6 = Microsoft.VisualBasic.IIf(chkLoteProd.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & Val6 & " where ident= 67 and ctipodoc=102") 'PRODUCCION
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub GuardarCatAlmacenes()
        Try

            ' Only Modified rows are saved. Added or deleted warehouse rows are not written.
            For Each row As DataRow In dtCatAlmacenes.Rows
                If row.RowState = DataRowState.Modified Then
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave = '" & SqlTexto(row("clave")) & "'" _
                    & " WHERE ident = " & row("ident") & " AND ctipodoc = 1000")
                End If
            Next

            Dim valor, valor2 As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then 'COMERCIAL
                valor = Microsoft.VisualBasic.IIf(chkFacEmpaque.Checked = True, ".T.", ".F.") 'COMERCIAL
                valor2 = Microsoft.VisualBasic.IIf(chkAlmAdmon.Checked = True, ".T.", ".F.") 'COMERCIAL
            Else 'PRODUCCION
                valor = Microsoft.VisualBasic.IIf(chkFacEmpaque.Checked = True, "1", "0") 'PRODUCCION
                valor2 = Microsoft.VisualBasic.IIf(chkAlmAdmon.Checked = True, "1", "0") 'PRODUCCION
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor & " WHERE ident = 15 AND ctipodoc = 101") 'PRODUCCION

            Dim valor3 As String
            ' An empty box becomes "0". Non-numeric text makes NumSql throw, so the writes for
            ' idents 31, 34 and 66 are skipped.
            valor3 = NumSql(Microsoft.VisualBasic.IIf(txtTiempoTolerancia.Text <> "", txtTiempoTolerancia.Text, "0"))

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET Valor = " & valor3 & " WHERE ident = 31 AND ctipodoc = 101") 'PRODUCCION



            Dim valor4 As String
            valor4 = Funciones_Globales.ValorFoxPro(chkEntradaLotesCompletos.Checked)

            ' Only when sTipoSistema is exactly "LORLEREL I COMERCIAL" is the value turned into
            ' 1/0. Otherwise the ValorFoxPro result is written unchanged.
            If valor4 = ".T." Then
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    valor4 = "1"
                End If
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    valor4 = "0"
                End If
            End If

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor4 & " WHERE ident = 34 AND ctipodoc = 101") 'COMERCIAL

            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar = " & valor2 & " WHERE ident = 66 AND ctipodoc = 102") 'PRODUCCION


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The routines run in this fixed order on the worker thread. GuardarJornada and
    ''' GuardarPermisos have no Try of their own, so an exception in GuardarJornada ends DoWork
    ''' before GuardarPermisos runs, and it reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        GuardarCatVentas()
        GuardarCatPlaneacion()
        GuardarCatIngenieria()
        GuardarCatAlmacenes()
        GuardarCatTesoreria()

        GuardarCatGenerales()

        GuardarFuncionalidad()

        GuardarJornada()

        GuardarPermisos()
    End Sub

    Private Sub GuardarPermisos()
        ' Entries are paired by index with lsDescPermisos, so 1003 takes Label66's text and 1004
        ' takes Label65's.
        Dim lsIdentMP As String() = {"1001", "1002", "1003", "1004"}
        Dim lsDescPermisos As String() = {Label63.Text, Label64.Text, Label66.Text, Label65.Text}
        Dim lsPermisos = ""

        ' The 1/0 literals are written here whatever sTipoSistema is.
        If chkActPermisos.Checked = True Then
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=1 WHERE ident=68 and ctipodoc=102")
        Else
            ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=0 WHERE ident=68 and ctipodoc=102")
        End If

        If txtCodUser.Text <> "" Then
            ' Grid i is stored under lsIdentMP(i), so lDgvPermisos may hold at most four grids.
            For i = 0 To lDgvPermisos.Count - 1
                lsPermisos = ""
                For j = 0 To lDgvPermisos.Item(i).RowCount - 3
                    ' A "1" in column 4 marks a granted permission, and column 0 holds the key
                    ' that gets stored.
                    If lDgvPermisos.Item(i).Item(4, j).Value = "1" Then
                        lsPermisos = lsPermisos & lDgvPermisos.Item(i).Item(0, j).Value & ","
                    End If
                Next

                If lsPermisos <> "" Then
                    ' Cuts at the last comma, so "A,B," becomes "A,B".
                    lsPermisos = lsPermisos.Substring(0, lsPermisos.LastIndexOf(","))
                End If

                ' The text "NULL" means no row exists yet for this user and ctipodoc, so one is
                ' inserted. Otherwise the existing row's clave is replaced.
                If ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=" & lsIdentMP(i), "S").Trim() = "NULL" Then
                    ICLSManttoTablas.operacion("INSERT INTO tblconceptostk VALUES(" & sIdUser & ",'" & lsPermisos & "', '" & lsDescPermisos(i) & "', 'Permisos Usuarios'," & lsIdentMP(i) & ", 0)")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave='" & lsPermisos & "' WHERE ident=" & sIdUser & " and ctipodoc=" & lsIdentMP(i))
                End If
            Next

            If sIdUser <> "" Then
                ' The concept and warehouse codes are stored together in one clave: "5" and "2"
                ' give "5,2".
                lsPermisos = SqlTexto(txtCodConcepEnt.Text.Trim & "," & txtCodAlmEnt.Text.Trim)
                If ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=1005", "S").Trim = "NULL" Then
                    ICLSManttoTablas.operacion("INSERT INTO tblconceptostk VALUES(" & sIdUser & ",'" & lsPermisos & "', 'Concepto y Almacén asumido para los movimientos en automáticos Entradas', 'Permisos Usuarios',1005,0)")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave='" & lsPermisos & "' WHERE ident=" & sIdUser & " and ctipodoc=1005")
                End If

                lsPermisos = SqlTexto(txtCodConcepSal.Text.Trim & "," & txtCodAlmSal.Text.Trim)
                If ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & sIdUser & " and ctipodoc=1006", "S").Trim = "NULL" Then
                    ICLSManttoTablas.operacion("INSERT INTO tblconceptostk VALUES(" & sIdUser & ",'" & lsPermisos & "', 'Concepto y Almacén asumido para los movimientos en automáticos Salidas', 'Permisos Usuarios',1006,0)")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET clave='" & lsPermisos & "' WHERE ident=" & sIdUser & " and ctipodoc=1006")
                End If
            End If
        End If
    End Sub

    Private Sub GuardarJornada()
        ' Handles three entries. Each one is upserted twice, keyed by its sSemana text: the
        ' txtComidaSem value under ctipodoc 661 and the txtJornadaSem value under 663.
        For i = 0 To 2
            Dim exist = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=661 and descrip='" & sSemana.Item(i) & "'", "S").Trim
            Dim exist2 = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=663 and descrip='" & sSemana.Item(i) & "'", "S").Trim
            If exist = "NULL" Then
                ' The new ident is the table-wide max plus one, read again before each insert.
                Dim ident = ICLSDevuelveDts.DevuelveValor("max (ident)+1", "tblconfiguraciontk", "", "S").Trim

                ' NumSql throws on an empty or non-numeric box, and nothing in this method catches
                ' it.
                ICLSManttoTablas.operacion("insert into tblconfiguraciontk(ident,valor,descrip,validar,ctipodoc) values(" & ident & "," & NumSql(txtComidaSem.Item(i).Text) & ",'" & sSemana.Item(i) & "',0,661)")
            Else
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & NumSql(txtComidaSem.Item(i).Text) & " WHERE ctipodoc=661 and descrip='" & sSemana.Item(i) & "'")
            End If

            If exist2 = "NULL" Then
                Dim ident2 = ICLSDevuelveDts.DevuelveValor("max (ident)+1", "tblconfiguraciontk", "", "S").Trim

                ICLSManttoTablas.operacion("insert into tblconfiguraciontk(ident,valor,descrip,validar,ctipodoc) values(" & ident2 & "," & NumSql(txtJornadaSem.Item(i).Text) & ",'" & sSemana.Item(i) & "',0,663)")
            Else
                ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET valor=" & NumSql(txtJornadaSem.Item(i).Text) & " WHERE ctipodoc=663 and descrip='" & sSemana.Item(i) & "'")
            End If
        Next

        ' Both texts are joined into the SQL as typed.
        ICLSManttoTablas.operacion("update tblconfiguraciontk set valor=" & txtDiaExpira.Text & "WHERE ctipodoc=662 and ident=69")
        ICLSManttoTablas.operacion("update tblconfiguraciontk set valor=" & txtPorcentaje.Text & "WHERE ctipodoc=662 and ident=70")
    End Sub

    ''' <summary>
    ''' The screen is reloaded even after an error, so whatever was saved before the failure is
    ''' shown.
    ''' </summary>
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
        MandarCargarDatos()

    End Sub

    ''' <summary>
    ''' Doubles single quotes for a SQL text literal, so O'Neil becomes O''Neil. Nothing and DBNull
    ''' both give "".
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with the current culture and writes with the invariant one, so a decimal comma in the
    ''' input comes out as a point: under a comma culture "1,5" becomes "1.5". Empty text makes CDbl
    ''' throw.
    ''' </summary>
    Private Function NumSql(ByVal texto As String) As String
        Return CDbl(texto).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub EliminarCatVentas()
        Try
            ' The flag picks which grid's current row is deleted. Each delete also matches its
            ' clave and ctipodoc so that only that catalog's row is touched.
            If eliminarVentasGrid = False Then
                ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE ident = " & dgvCatVentas.CurrentRow.Cells("Vident").Value & " AND clave = 'V' AND ctipodoc = 40")
            Else
                ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE ident = " & dgvCatVCierreP.CurrentRow.Cells("VCPident").Value & " AND clave = 'PC - V' AND ctipodoc = 41")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub EliminarCatTesoreria()
        Try

            ' Shares ctipodoc 40 with the sales catalog. Clave 'T' instead of 'V' keeps the
            ' deletes apart. A missing current row throws, and the Catch shows the message.
            ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE ident = " & dgvCatTesoreria.CurrentRow.Cells("Tident").Value & " AND clave = 'T' AND ctipodoc = 40")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
