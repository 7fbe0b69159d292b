' Fills a weekly per-operator report grid and runs its filter controls. ponerEncabezado labels day
' columns 6 to 12 from dtpFechaI. ponerCantidad fills the shared row buffer sCol for one operator
' and activity, matching each column header to the running date's weekday and adding into column
' 13; existeCodOper finds the grid row that already holds a pair. Quantities come from
' devuelveValor, which reads the first cell through devuelveDts and puts a default on empty
' results according to an option letter. The operator and process buttons fill code, description
' and id from the shared search form, and the check boxes switch those ranges on and off.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient

Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dFecha is passed by value, so the caller's date does not move. sCol is form state that must
    ''' already hold this row: sCol(5) is the multiplier and sCol(13) the running total.
    ''' </summary>
    Private Sub ponerCantidad(iPos As Integer, idAct As Integer, dFecha As Date, iIdOper As Integer, iTipoMues As Byte, dgvRep2 As DataGridView)
        Dim i As Integer = 6
        Dim sDiaC As Integer
        Dim Cant As Double

        ' Walks the seven day columns 6 to 12, one per day, advancing dFecha by one day per column. A
        ' column gets a count only when its header text equals the weekday name of the running
        ' date. Other columns are set to zero only if they are still empty.
        Do While i < 13
            sDiaC = Weekday(dFecha, FirstDayOfWeek.Monday)

            If sDiaC = 8 Then
                sDiaC = 1
            End If

            If dgvRep2.Columns(i).HeaderText = sDia(sDiaC - 1) Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The AdminPAQ query writes the date as a FoxPro literal {^yyyy/MM/dd}, and
                    ' the SQL branch writes it as quoted text. When no captures match, SUM gives
                    ' NULL and option "I" turns it into "0", so Cant is never left empty.
                    Cant = devuelveValor("sum(CU.Min_CI) + sum(CU.Num_piezas)", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", "where CU.Id_act=" & idAct & " and fechatra={^" & dFecha.ToString("yyyy/MM/dd") & "} and idoperador=" & iIdOper & " and TD.MUESTRA=" & iTipoMues & " and TD.concep='OP'", "I")
                Else
                    Cant = devuelveValor("sum(CU.Num_piezas)+sum(CU.Min_CI)", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", "where CU.Id_act=" & idAct & " and fechatra='" & dFecha.ToString("yyyy/MM/dd") & "' and idoperador=" & iIdOper & " and TD.MUESTRA=" & iTipoMues & " and TD.concep='OP'", "I")
                End If

                ' A positive sCol(5) scales the day's count. For example, Cant 10 with sCol(5) =
                ' 1.5 gives 15. A zero or negative value leaves Cant unchanged.
                If sCol(5) > 0 Then
                    ' Digit grouping is off and the leading zero kept so the text can be read
                    ' back by CDbl. For example, 1234.5 with 2 decimals gives "1234.50" rather
                    ' than "1,234.50", and 0 with no decimals gives "0" rather than "".
                    sCol(i) = FormatNumber(Cant * sCol(5), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                Else
                    sCol(i) = FormatNumber(Cant * 1, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                End If

                ' The TOTAL column 13 adds up the day values, so sCol(13) must already hold
                ' numeric text or CDbl throws.
                sCol(13) = FormatNumber(CDbl(sCol(13)) + CDbl(sCol(i)), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
            Else
                ' A non-matching column keeps any value it already has, so repeated calls for
                ' other dates of the same row do not wipe earlier days.
                If sCol(i) = "" Then
                    sCol(i) = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
                End If
            End If

            dFecha = DateAdd(DateInterval.Day, 1, dFecha)
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Scans every row and compares the operator code in column 0 and the activity code in column
    ''' 5. The first match sets iPos. With no match, the function returns False and iPos keeps the
    ''' value the caller passed in.
    ''' </summary>
    Public Function existeCodOper(sCodOper As String, sCodAct As String, ByRef iPos As Integer, dgvRep2 As DataGridView)
        Dim Bandera As Object = False
        For i As Integer = 0 To dgvRep2.RowCount - 1
            ' The cell values are compared to the strings through late binding, so an empty cell
            ' is compared as a null value and does not match a non-empty code.
            If sCodOper = dgvRep2(0, i).Value And sCodAct = dgvRep2(5, i).Value Then
                Bandera = True
                iPos = i
                Exit For
            End If
        Next

        Return Bandera
    End Function
    Private Sub ponerEncabezado()
        Try
            Dim i As Integer = 2
            Dim sDiaC As Integer
            Dim sFechaE As Date

            ' Column i+4 (the day columns 6 to 12) of the report and of the summary grid is labelled
            ' with the weekday of the start date plus i-2 days. For example, i = 2 labels column 6
            ' with the chosen date's weekday.
            Do While i < 9
                sFechaE = DateAdd(DateInterval.Day, i - 2, dtpFechaI.Value)
                sDiaC = Weekday(sFechaE, FirstDayOfWeek.Monday)

                If sDiaC = 8 Then
                    sDiaC = 1
                End If

                dgvReporte.Columns(i + 4).HeaderText = sDia(sDiaC - 1)
                dgvReporteResumen.Columns(i + 4).HeaderText = sDia(sDiaC - 1)
                i = i + 1
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shared search form over the operator list. A non-empty GCodigo means the user
    ''' picked a row; an empty one leaves the fields as they were.
    ''' </summary>
    Private Sub btnOper2_Click(sender As Object, e As EventArgs) Handles btnOper2.Click
        Try
            OdbConnection.GCampo1 = "distinct codoper"
            OdbConnection.GCampo2 = "nomoper"
            OdbConnection.GCampo3 = "codoper"
            OdbConnection.Gtabla = "tbloperarios"
            OdbConnection.GCondicion = "where "

            ' Grouping includes idoperario, so an operator code with several ids appears once per
            ' id, in id order.
            Dim dtProv As DataTable = iCLSdevuelveDts.DevuelveDTS("codoper codigo,nomoper descripcion,idoperario identificador", "tbloperarios", " group by codoper,nomoper,idoperario " & " ORDER BY idoperario", 0).Tables(0)
            iclsConfiguraControl.BuscaF3(txtCodOpe1, 25, 20, dtProv)

            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodOpe2.Text = FrmGen002_Busquedas.GCodigo.Trim
                txtDesOper2.Text = FrmGen002_Busquedas.GDescripcion.Trim
                ' The lowest idoperario for the code is kept, and single quotes are doubled so the
                ' code stays one SQL literal. If no row is found, the "S" option gives the text
                ' "NULL".
                iIdOper2 = devuelveValor("min(idoperario) idoperario", "tbloperarios", "where codoper='" & txtCodOpe2.Text.Replace("'", "''") & "' ORDER BY idoperario", "S").Trim
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnOper1_Click(sender As Object, e As EventArgs) Handles btnOper1.Click
        Try
            OdbConnection.GCampo1 = "distinct codoper"
            OdbConnection.GCampo2 = "nomoper"
            OdbConnection.GCampo3 = "codoper"
            OdbConnection.Gtabla = "tbloperarios"
            OdbConnection.GCondicion = "where "

            Dim dtProv As DataTable = iCLSdevuelveDts.DevuelveDTS("codoper codigo,nomoper descripcion,idoperario identificador", "tbloperarios", " group by codoper,nomoper,idoperario " & " ORDER BY idoperario", 0).Tables(0)
            iclsConfiguraControl.BuscaF3(txtCodOpe1, 25, 7, dtProv)

            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodOpe1.Text = FrmGen002_Busquedas.GCodigo.Trim
                txtDesOper1.Text = FrmGen002_Busquedas.GDescripcion.Trim
                iIdOper1 = devuelveValor("min(idoperario) idoperario", "tbloperarios", "where codoper='" & txtCodOpe1.Text.Replace("'", "''") & "' ORDER BY idoperario", "S").Trim
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnProc1_Click(sender As Object, e As EventArgs) Handles btnProc1.Click
        Try
            Dim dtProv As DataTable = iCLSdevuelveDts.DevuelveDTS("clave codigo,nombre descripcion,id_pross identificador", "procesos", "order by id_pross", 0).Tables(0)
            iclsConfiguraControl.BuscaF3(txtCodProc1, 25, 1, dtProv)

            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodProc1.Text = FrmGen002_Busquedas.GCodigo.Trim
                txtDesProc1.Text = FrmGen002_Busquedas.GDescripcion.Trim
                ' Processes take the id straight from the search result instead of querying it
                ' again.
                iIdProc1 = FrmGen002_Busquedas.Gidentificador
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnProc2_Click(sender As Object, e As EventArgs) Handles btnProc2.Click
        Try
            Dim dtProv As DataTable = iCLSdevuelveDts.DevuelveDTS("clave codigo,nombre descripcion,id_pross identificador", "procesos", "order by id_pross", 0).Tables(0)
            iclsConfiguraControl.BuscaF3(txtCodProc2, 12, 26, dtProv)

            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodProc2.Text = FrmGen002_Busquedas.GCodigo.Trim
                txtDesProc2.Text = FrmGen002_Busquedas.GDescripcion.Trim
                iIdProc2 = FrmGen002_Busquedas.Gidentificador
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the operator range filter fields and their search buttons on or off together.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txtCodOpe1.Enabled = True
            txtCodOpe2.Enabled = True
            txtDesOper1.Enabled = True
            txtDesOper2.Enabled = True
            btnOper1.Enabled = True
            btnOper2.Enabled = True
        Else
            txtCodOpe1.Enabled = False
            txtCodOpe2.Enabled = False
            txtDesOper1.Enabled = False
            txtDesOper2.Enabled = False
            btnOper1.Enabled = False
            btnOper2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Does the same for the process range filter.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            txtCodProc1.Enabled = True
            txtCodProc2.Enabled = True
            txtDesProc1.Enabled = True
            txtDesProc2.Enabled = True
            btnProc1.Enabled = True
            btnProc2.Enabled = True
        Else
            txtCodProc1.Enabled = False
            txtCodProc2.Enabled = False
            txtDesProc1.Enabled = False
            txtDesProc2.Enabled = False
            btnProc1.Enabled = False
            btnProc2.Enabled = False
        End If
    End Sub
    Private Sub tsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click
        ' The form is disposed before Close is called, so no closing work runs on a live form.
        MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dates are rebuilt only when the picker drop-down closes, not on every value change.
    ''' </summary>
    Private Sub dtpFechaI_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaI.CloseUp
        iniciFechas()
    End Sub
    ''' <summary>
    ''' Builds a plain SELECT by joining the field, table and condition text, so the condition must
    ''' supply its own WHERE, GROUP BY or ORDER BY. AdminPAQ returns the helper's DataSet at once.
    ''' Other systems fill a table named "Tabla" through SQLConnection2.
    ''' </summary>
    Private Function devuelveDts(campos As String, tabla As String, condicion As String) As DataSet
        Dim DTS As New DataSet
        Try
            ' AdminPAQ's tables are FoxPro tables, read through the program's OleDb helper; the second
            ' SQL connection below is for the other systems.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Return iCLSdevuelveDts.DevuelveDTS(campos, tabla, condicion)
            End If
            OdbConnection.SQLConnection2 = getConnectionSQL2

            ' A state of 0 means the connection is closed, so it is opened only in that case and
            ' an open connection is reused.
            If OdbConnection.SQLConnection2.State = 0 Then  'ConnectionState.Closed
                OdbConnection.SQLConnection2.Open()
            End If

            Dim oComando As String
            Dim DAD As SqlClient.SqlDataAdapter
            Dim COMM As SqlClient.SqlCommand
            oComando = "SELECT " + campos + " From " + tabla + " " + condicion
            DAD = New SqlClient.SqlDataAdapter
            COMM = New SqlClient.SqlCommand(oComando, OdbConnection.SQLConnection2)
            ' CommandTimeout is in seconds, which lets long weekly sums run for up to 3000
            ' seconds.
            COMM.CommandTimeout() = 3000
            DAD.SelectCommand = COMM
            DAD.Fill(DTS, "Tabla")
        Catch Excep As OleDb.OleDbException
            MessageBox.Show(Excep.Message)
        Finally
            OdbConnection.SQLConnection2.Close()
        End Try

        Return DTS
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as trimmed text. The opcion letter picks what to
    ''' return when the result is empty: "S" gives "NULL", "I" gives "0", "B" gives a Boolean as
    ''' text, and "D" gives " / / ". Any other letter gives Nothing.
    ''' </summary>
    Private Function devuelveValor(campos As String, tabla As String, condicion As String, Optional opcion As String = "S") As String
        Dim DATT As DataTable
        Dim Cadena As String = Nothing

        DATT = devuelveDts(campos, tabla, condicion).Tables(0)
        If DATT.Rows.Count > 0 Then
            ' In this branch a present first cell is returned trimmed as it is, so an empty cell
            ' yields an empty string and not a default, except with "I", where it gives "0".
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Cadena = IIf(DATT.Rows(0).Item(0).ToString() = "" And opcion = "I", "0", Trim(DATT.Rows(0).Item(0).ToString()))
            Else
                ' A database NULL turns into "" through ToString. For example, a SUM over no
                ' matching rows returns one row with NULL, and with "I" the result is "0".
                If DATT.Rows(0).Item(0).ToString() = "" Then
                    If opcion = "S" Then
                        Cadena = "NULL"
                    Else
                        If opcion = "I" Then
                            Cadena = "0"
                        Else
                            If opcion = "B" Then
                                ' A present but empty cell gives "False" under "B", while an empty
                                ' result set gives "True" below.
                                Cadena = False
                            End If
                        End If
                    End If
                Else
                    Cadena = Trim(DATT.Rows(0).Item(0).ToString())
                End If
            End If
        Else
            ' Reached when the query returns no rows at all. Only here does "D" give a value; in
            ' the branch above, an empty cell with "D" leaves Nothing.
            If opcion = "S" Then
                Cadena = "NULL"
            Else
                If opcion = "I" Then
                    Cadena = "0"
                Else
                    If opcion = "B" Then
                        Cadena = True
                    Else
                        If opcion = "D" Then
                            Cadena = " / / "
                        End If
                    End If
                End If
            End If
        End If

        Return Cadena
    End Function
End Class
