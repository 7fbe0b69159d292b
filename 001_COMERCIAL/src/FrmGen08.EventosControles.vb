' Event handlers for a settings form whose lookups and grids feed shared fields rather than return
' values. The concept and warehouse buttons load the shared search fields GCampo1–GCampo3, Gtabla
' and GCondicion with column and table names for either the AdminPAQ schema or the adm* schema.
' They then call ICLSConfiguraControl.BuscaF3 and copy GCodigo and GDescripcion from
' FrmGen002_Busquedas into the matching code and description boxes. Classification radio buttons
' reload dgvValorClasif and overlay saved choices read from a configuration string. Cell clicks
' store the row in Tupla, which EvaluaSeleccion checks together with Activa before asking to
' delete.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.IdentityModel.Tokens.Jwt
Imports Newtonsoft.Json


Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button5 handles entry concepts and Button6 handles exit concepts. The branch is chosen by
    ''' the sender's Name, so the KeyDown handlers below can reuse this method by passing the right
    ''' button.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click, Button6.Click

        Dim button As Button = CType(sender, Button)
        ' This handler checks the user code text box, while the warehouse handler checks sIdUser
        ' instead.
        If txtCodUser.Text <> "" Then
            Dim sConcepto As String
            If button.Name = "Button5" Then
                ' The allowed concept codes are kept as one comma-separated value in
                ' tblconceptostk: ident 11 holds the entry codes and ident 12 the exit codes.
                sConcepto = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ctipodoc=1000 and ident=11", "S").Trim()
            Else '----Salida
                sConcepto = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ctipodoc=1000 and ident=12", "S").Trim()
            End If
            sConcepto = sConcepto.Substring(0, sConcepto.Length)
            ' This turns the list into the body of an SQL IN list. For example, "E1,E2" becomes
            ' "E1','E2", and the surrounding ('...') in GCondicion makes it ('E1','E2').
            sConcepto = sConcepto.Replace(",", "','")
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "CCODIGOC01"
                GCampo2 = "CNOMBREC01"
                GCampo3 = "CIDCONCE01"
                Gtabla = "mgw10006"
                If button.Name = "Button5" Then '--- Concepto Entrada
                    ' Document type 32 is used for entry concepts and 33 for exit concepts, in
                    ' both schemas. The condition is left ending in "and ".
                    GCondicion = "where ciddocum01=32 and CCODIGOC01 in ('" & sConcepto & "') and "
                Else
                    GCondicion = "where ciddocum01=33 and CCODIGOC01 in ('" & sConcepto & "') and "

                End If
            Else
                GCampo1 = "CCODIGOCONCEPTO"
                GCampo2 = "CNOMBRECONCEPTO"
                GCampo3 = "CIDCONCEPTODOCUMENTO"
                Gtabla = "admConceptos"
                If button.Name = "Button5" Then '--- Concepto Entrada
                    GCondicion = "where CIDDOCUMENTODE=32 and CCODIGOCONCEPTO in ('" & sConcepto & "') and "
                Else
                    GCondicion = "where CIDDOCUMENTODE=33 and CCODIGOCONCEPTO in ('" & sConcepto & "') and "
                End If
            End If
            If button.Name = "Button5" Then
                ' The code and description are read from the search form only after BuscaF3
                ' returns, so that form's fields must hold the chosen row by then.
                ICLSConfiguraControl.BuscaF3(txtCodConcepEnt, 20, 5, Nothing)
                txtCodConcepEnt.Text = My.Forms.FrmGen002_Busquedas.GCodigo
                txtDesConcepEnt.Text = My.Forms.FrmGen002_Busquedas.GDescripcion
            Else
                ICLSConfiguraControl.BuscaF3(txtCodConcepSal, 22, 0, Nothing)
                txtCodConcepSal.Text = My.Forms.FrmGen002_Busquedas.GCodigo
                txtDesConcepSal.Text = My.Forms.FrmGen002_Busquedas.GDescripcion
            End If
        Else
            MsgBox("Introduce el usuario")

        End If

    End Sub

    ''' <summary>
    ''' Button8 fills the entry warehouse and Button7 fills the exit warehouse. Both schemas use the
    ''' same filter and differ only in column and table names.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button7.Click, Button8.Click

        Dim button As Button = CType(sender, Button)
        If sIdUser <> "" Then
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "CCODIGOA01"
                GCampo2 = "CNOMBREA01"
                GCampo3 = "CIDALMACEN"
                Gtabla = "mgw10003"
                GCondicion = "where CIDALMACEN>0 and "
            Else
                GCampo1 = "CCODIGOALMACEN"
                GCampo2 = "CNOMBREALMACEN"
                GCampo3 = "CIDALMACEN"
                Gtabla = "admAlmacenes"
                GCondicion = "where CIDALMACEN>0 and "
            End If
            If button.Name = "Button8" Then
                ICLSConfiguraControl.BuscaF3(txtCodAlmEnt, 29, 0, Nothing)
                txtCodAlmEnt.Text = My.Forms.FrmGen002_Busquedas.GCodigo
                txtDesAlmEnt.Text = My.Forms.FrmGen002_Busquedas.GDescripcion

            Else
                ICLSConfiguraControl.BuscaF3(txtCodAlmSal, 33, 7, Nothing)
                txtCodAlmSal.Text = My.Forms.FrmGen002_Busquedas.GCodigo
                txtDesAlmSal.Text = My.Forms.FrmGen002_Busquedas.GDescripcion
            End If
        Else
            MsgBox("Introduce el usuario", 7)

        End If

    End Sub


    ''' <summary>
    ''' CheckState &gt; 0 counts both Checked and Indeterminate as on, so only Unchecked disables
    ''' the user and permission controls.
    ''' </summary>
    Private Sub chkActPermisos_CheckedChanged(sender As Object, e As EventArgs) Handles chkActPermisos.CheckedChanged

        If chkActPermisos.CheckState > 0 Then
            FlowLayoutPanel1.Enabled = True
            btnUsuario.Enabled = True
            txtCodUser.Enabled = True
            txtDesUser.Enabled = True
        Else
            FlowLayoutPanel1.Enabled = False
            btnUsuario.Enabled = False
            txtCodUser.Enabled = False
            txtDesUser.Enabled = False
        End If

    End Sub

    Private Sub txtJornadaLun_TextChanged(sender As Object, e As EventArgs) Handles txtJornadaLun.TextChanged

    End Sub

    Private Sub txtDiaExpira_TextChanged(sender As Object, e As EventArgs) Handles txtDiaExpira.TextChanged

    End Sub

    ''' <summary>
    ''' Tupla records the clicked row for EvaluaSeleccion. A header click gives RowIndex -1, which
    ''' EvaluaSeleccion treats as no selection.
    ''' </summary>
    Private Sub dgvCatIMoldes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatIMoldes.CellClick

        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        Tupla = e.RowIndex

    End Sub

    ''' <summary>
    ''' Clicking column 5 toggles the row: column 1 holds the flag as the text "1" or "0", and
    ''' column 0 shows the matching tick or cross image.
    ''' </summary>
    Private Sub dgvCatIngenieria_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatIngenieria.CellContentClick

        If e.ColumnIndex = 5 Then
            If dgvCatIngenieria.Item(1, e.RowIndex).Value = 0 Then
                dgvCatIngenieria.Item(0, e.RowIndex).Value = My.Resources.tick
                dgvCatIngenieria.Item(1, e.RowIndex).Value = "1"
            Else
                dgvCatIngenieria.Item(0, e.RowIndex).Value = My.Resources.cross
                dgvCatIngenieria.Item(1, e.RowIndex).Value = "0"
            End If
        End If

    End Sub

    ''' <summary>
    ''' The key itself is never checked, so every key pressed in the box reopens the user lookup.
    ''' </summary>
    Private Sub txtCodUser_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodUser.KeyDown

        Call btnUsuario_Click(btnUsuario, New EventArgs())

    End Sub

    Private Sub txtCodConcepEnt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodConcepEnt.KeyDown
        Call Button5_Click(Button5, New EventArgs())
    End Sub

    Private Sub txtCodAlmEnt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodAlmEnt.KeyDown
        Call Button8_Click(Button8, New EventArgs())
    End Sub

    Private Sub txtCodConcepSal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodConcepSal.KeyDown
        ' Passing Button6 makes Button5_Click take its exit-concept branch, because that method
        ' branches on the sender's Name.
        Call Button5_Click(Button6, New EventArgs())
    End Sub

    Private Sub txtCodAlmSal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodAlmSal.KeyDown
        ' Passing Button7 makes Button8_Click fill the exit warehouse boxes.
        Call Button8_Click(Button7, New EventArgs())
    End Sub

    ''' <summary>
    ''' Radio buttons 1 to 6 map to classification ids 25 to 30. Switching radios raises this event
    ''' for both the unchecked and the checked button, and each run reloads from whichever one is
    ''' currently checked.
    ''' </summary>
    Private Sub rdbClasif1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbClasif6.CheckedChanged, rdbClasif5.CheckedChanged, rdbClasif4.CheckedChanged, rdbClasif3.CheckedChanged, rdbClasif2.CheckedChanged, rdbClasif1.CheckedChanged

        Try
            Dim nidClasif As String = Nothing, dtTabla1 As DataTable
            If rdbClasif1.Checked Then
                nidClasif = "25"
            ElseIf rdbClasif2.Checked Then
                nidClasif = "26"
            ElseIf rdbClasif3.Checked Then
                nidClasif = "27"
            ElseIf rdbClasif4.Checked Then
                nidClasif = "28"
            ElseIf rdbClasif5.Checked Then
                nidClasif = "29"
            ElseIf rdbClasif6.Checked Then
                nidClasif = "30"
            End If
            If sTipoSistema = "AdminPAQ" Then
                ' Each row is added as a row number, code, value and id, then a cross image and
                ' flag "0", so every value starts unselected.
                dtTabla1 = ICLSDevuelveDts.DevuelveDTS("ccodigov01,cvalorcl01,cidvalor01", "mgw10020", "WHERE cidclasi01=" & nidClasif, 5).Tables(0)
            Else
                dtTabla1 = ICLSDevuelveDts.DevuelveDTS("CCODIGOVALORCLASIFICACION,CVALORCLASIFICACION,CIDVALORCLASIFICACION", "admClasificacionesValores", "where CIDCLASIFICACION=" & nidClasif, 1).Tables(0)
            End If
            ' The grid is cleared before refilling so a reload never adds the same values twice.
            dgvValorClasif.Rows.Clear()
            For nidfila = 0 To dtTabla1.Rows.Count - 1
                dgvValorClasif.Rows.Add(nidfila + 1, dtTabla1(nidfila)(0), dtTabla1(nidfila)(1), dtTabla1(nidfila)(2), My.Resources.cross, "0")
            Next
            Dim sEmpresas As String = Nothing
            ' Each comma-separated entry of the saved string has the form order-id-flag. The id is
            ' matched against column 3 to restore the row's order in column 0 and its tick in
            ' columns 4 and 5.
            sEmpresas = ICLSDevuelveDts.DevuelveValor("descrip", "tblconfiguraciontk", "where ident=72 and ctipodoc=102 and valor=99", "S").Trim()
            ' The literal text "NULL" is treated like an empty value, and in that case no saved
            ' choices are applied.
            If sEmpresas <> "" And sEmpresas <> "NULL" Then
                Dim arrayt() As String = sEmpresas.Split(",")
                For i = 0 To arrayt.Length - 1

                    Dim p As Integer = arrayt(i).IndexOf("-") + 1
                    ' The id is the text between the first and last dash. For "3-145-1", p is 2
                    ' and LastIndexOf is 5, so Substring(2, 3) gives "145", column 0 gets "3" and
                    ' the flag "1" ticks the row.
                    Dim nidClasificaValor As Integer = arrayt(i).Substring(p, arrayt(i).LastIndexOf("-") - p)
                    For ncontP = 0 To dgvValorClasif.RowCount - 1
                        If nidClasificaValor = dgvValorClasif(3, ncontP).Value Then
                            dgvValorClasif(0, ncontP).Value = arrayt(i).Substring(0, arrayt(i).IndexOf("-"))
                            If arrayt(i).Substring(arrayt(i).LastIndexOf("-") + 1) = 1 Then '-- 1 usar
                                dgvValorClasif(4, ncontP).Value = My.Resources.tick
                                dgvValorClasif(5, ncontP).Value = 1
                            Else
                                dgvValorClasif(4, ncontP).Value = My.Resources.cross
                                dgvValorClasif(5, ncontP).Value = 0
                            End If
                            ' The search stops at the first row with this id. Ids not present in
                            ' the current grid are skipped silently.
                            Exit For
                        End If
                    Next
                Next
                ' Sorting by the flag in descending order puts selected values first. This happens
                ' only when a saved string exists.
                dgvValorClasif.Sort(dgvValorClasif.Columns(5), System.ComponentModel.ListSortDirection.Descending)
            End If
        Catch e1 As Exception
            ' Any failure in the query or in parsing a saved entry is shown as a message, and the
            ' grid keeps whatever rows were added before the error.
            MessageBox.Show(e1.Message)
        End Try

    End Sub

    Private Sub dgvCatTesoreria_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatTesoreria.CellClick

        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 4)
        Tupla = e.RowIndex

    End Sub

    Private Sub dgvCatGDNLaborales_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCatGDNLaborales.CellClick

        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 11)
        Tupla = e.RowIndex

    End Sub
    ''' <summary>
    ''' This menu item and tstEliminar follow the same path: they show a status message and then go
    ''' through the EvaluaSeleccion confirmation.
    ''' </summary>
    Private Sub ERTSMI_Click(sender As Object, e As EventArgs) Handles ERTSMI.Click

        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 20)
        EvaluaSeleccion()

    End Sub

    Private Sub Panel38_Paint(sender As Object, e As PaintEventArgs) Handles Panel38.Paint

    End Sub

    Private Sub RdbSinPlaneacion_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSinPlaneacion.CheckedChanged

    End Sub

    ''' <summary>
    ''' The value grid stores its flag in column 5 as the integer 1 or 0 with its image in column 4,
    ''' the same encoding the loader uses when restoring saved choices.
    ''' </summary>
    Private Sub dgvValorClasif_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvValorClasif.CellContentClick
        If e.ColumnIndex = 5 Then
            If dgvValorClasif.Item(5, e.RowIndex).Value = 0 Then
                dgvValorClasif.Item(4, e.RowIndex).Value = My.Resources.tick
                dgvValorClasif.Item(5, e.RowIndex).Value = 1
            Else
                dgvValorClasif.Item(4, e.RowIndex).Value = My.Resources.cross
                dgvValorClasif.Item(5, e.RowIndex).Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' chkAlmEstruc and chkAlmAdmon exclude each other: checking one clears and disables the other,
    ''' and unchecking it re-enables the other.
    ''' </summary>
    Private Sub chkAlmEstruc_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlmEstruc.CheckedChanged

        If chkAlmEstruc.Checked Then
            chkAlmAdmon.Checked = False
            chkAlmAdmon.Enabled = False
        Else
            chkAlmAdmon.Enabled = True
        End If

    End Sub

    Private Sub chkAlmAdmon_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlmAdmon.CheckedChanged

        If chkAlmAdmon.Checked Then
            chkAlmEstruc.Checked = False
            chkAlmEstruc.Enabled = False
        Else
            chkAlmEstruc.Enabled = True
        End If

    End Sub

    Private Sub tstEliminar_Click(sender As Object, e As EventArgs) Handles tstEliminar.Click
        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 8)
        EvaluaSeleccion()

    End Sub

    Private Sub btnConcep_Click(sender As Object, e As EventArgs) Handles btnConcep.Click


    End Sub

    ''' <summary>
    ''' Activa selects which grid is checked, and nPos is set to that same number only when the grid
    ''' has rows, Tupla is not -1 and the current row is not the new-row placeholder. Tupla is a
    ''' single field shared by all grids and is set here by three cell-click handlers.
    ''' </summary>
    Private Sub EvaluaSeleccion()

        Dim nPos As Integer = -1
        Select Case Activa
            Case 0 '------ Ventas
                If Me.dgvCatVCierreP.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatVCierreP.CurrentRow.IsNewRow Then
                            nPos = 0
                        End If
                    End If
                End If
            Case 1 '------- Ventas
                If Me.dgvCatVentas.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatVentas.CurrentRow.IsNewRow Then
                            nPos = 1
                        End If
                    End If
                End If
            Case 2 '-------- Planeacion
                If Me.dgvCatPlaneacion.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatPlaneacion.CurrentRow.IsNewRow Then
                            nPos = 2
                        End If
                    End If
                End If
            Case 3 '------- Ingenieria de Moldes
                If Me.dgvCatIMoldes.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatIMoldes.CurrentRow.IsNewRow Then
                            nPos = 3
                        End If
                    End If
                End If
            Case 4 '------- Tesoreria
                If Me.dgvCatTesoreria.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatTesoreria.CurrentRow.IsNewRow Then
                            nPos = 4
                        End If
                    End If
                End If
            Case 5 ' ---------- Galvanoplastia
                If Me.dgvCatGDNLaborales.Rows.Count > 0 Then
                    If Tupla <> -1 Then
                        If Not Me.dgvCatGDNLaborales.CurrentRow.IsNewRow Then
                            nPos = 5
                        End If
                    End If
                End If
        End Select
        ' The confirmation is asked even when nPos is still -1, and that value is what gets passed
        ' on. DialogResult.Yes and vbYes share the value 6, so the comparison holds.
        If MessageBox.Show("¿Desea eliminar el registro seleccionado?", "Advertencia", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbYes Then
            Call EliminarRegistrosSeleccionados(nPos)

        End If

    End Sub

End Class
