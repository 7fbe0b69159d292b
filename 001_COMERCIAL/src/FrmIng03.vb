''' <summary>
''' Maintains the rows of the moldes table through a grid plus a set of edit fields that share the
''' `operacion` flag. On load it fills three combo boxes from lookup queries and shows or hides the
''' integrador column based on a configuration value. It then loads the grid, and selecting a row
''' copies that row into the fields and switches `operacion` from "nuevo" to "modificacion". Saving
''' reads that flag to choose between INSERT and UPDATE, and after an UPDATE it recomputes P_hora
''' for the record's moldes_maquina rows. Deleting first checks Estruc_producto, and closing
''' compares the fields with the grid before discarding edits.
''' </summary>
Public Class FrmIng03
    ''' <summary>
    ''' DgvMoldes_EditingControlShowing skips editaGrid only while this holds 2, 6 or 9.
    ''' </summary>
    Private col1 As Integer
    Dim iclsLlenaControl As New CLSLlenaControl
    Dim iclsManttoTablas As New ClsManttoTablas
    Dim iclsdevuelveDts As New CLSdevuelveDts
    Dim iclsConfiguraControl As New CLSConfiguraControl
    ''' <summary>
    ''' Holds "nuevo" or "modificacion". The save handler branches on it, and the duplicate-key
    ''' LostFocus checks warn only in "nuevo". It is Public, so it can also be set from outside the
    ''' form.
    ''' </summary>
    Public operacion As String


    Private WithEvents bs As BindingSource = New BindingSource

    ''' <summary>
    ''' Disposing is False unless Dispose is already running, so this disposes the form when its
    ''' handle is destroyed by some other route.
    ''' </summary>
    Private Sub FrmIng03_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FrmIng03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable


        iclsConfiguraControl.InicializaForm(Me, "Operaciones")

        BackColor = SystemColors.Control
        iclsLlenaControl.Mensaje(LblInfo, imgInfo, "", ClsLetrasMsg.Informacion)
        ' When the grid loads rows, SelectionChanged overwrites this value. With an empty grid it
        ' stays "0", which the save check rejects until a value of at least 1 is typed.
        Me.TxbCavidad.Text = "0"

        Try
            Me.CmbEstado.Items.Clear()
            Me.CmbProceso.Items.Clear()
            Me.CmbPropiedad.Items.Clear()

            ' The SelectedValue of these three combos is written into moldes.estado,
            ' moldes.proceso and moldes.propiedad on save. estado and propiedad come from
            ' tblconceptostk filtered by two different CtipoDoc values.
            Me.CmbEstado.DataSource = iclsdevuelveDts.DevuelveDTS("ident,descrip", "tblconceptostk", "WHERE CtipoDoc =30").Tables(0)
            Me.CmbProceso.DataSource = iclsdevuelveDts.DevuelveDTS("clave,Nombre", "procesos").Tables(0)
            Me.CmbPropiedad.DataSource = iclsdevuelveDts.DevuelveDTS("Ident,Clave", "tblconceptostk", "WHERE Ctipodoc=91").Tables(0)

            ' The trimmed text is converted implicitly to Boolean, so it must be text VB can read
            ' as one, such as True/False or a number where nonzero means True. A conversion error
            ' ends in the Catch below, after the combos are already bound.
            Dim oplote As Boolean = iclsdevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim

            ' The checkbox and the grid column are switched together, so the integrador value can
            ' only be edited when it is also visible.
            If oplote = True Then
                chkIntegra.Enabled = True
                Column9.Visible = True
                DgvMoldes.Columns(Column9.Index).Visible = True
            Else
                chkIntegra.Enabled = False
                Column9.Visible = False
                DgvMoldes.Columns(Column9.Index).Visible = False
            End If

            ' Binding the grid raises SelectionChanged, which sets `operacion` to "modificacion"
            ' when there are rows. The check below covers an empty result.
            Call llenaGrid()

            If DgvMoldes.RowCount = 0 Then
                operacion = "nuevo"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ' Fills in an empty time so that Numero can parse it in both the INSERT and the
            ' UPDATE.
            If txtTiempo.Text = "" Then
                txtTiempo.Text = "0"
            End If
            ' The mask text compared here is the empty mask showing only its literals. The cavity
            ' text is converted implicitly for the numeric comparison with 1.
            If txtClave.Text <> "" And mskTxtCod.Text <> "   -   -   -" And TxbCavidad.Text >= 1 Then
                Dim cod As String
                cod = mskTxtCod.Text.Trim
                ' Trimmed codes shorter than 13 characters are rejected before any database call.
                If cod.Length < 13 Then
                    iclsLlenaControl.Mensaje(LblInfo, imgInfo, "La longitud del campo de codigo de operacion no es la correcta", ClsLetrasMsg.Informacion)
                    imgInfo.Focus()
                    Exit Sub
                End If
                ' An existing key blocks the save only in "nuevo" mode, because in "modificacion"
                ' the record is expected to exist.
                If iclsdevuelveDts.DevuelveBand("cve_molde", "moldes", "WHERE Cve_molde = '" & Texto(txtClave.Text) & "'") = 1 And operacion = "nuevo" Then
                    iclsLlenaControl.Mensaje(LblInfo, imgInfo, "La clave del centro de operación ya existe", ClsLetrasMsg.Advertencia)
                    imgInfo.Focus()
                Else
                    Dim integra As Byte
                    If chkIntegra.Checked = True Then
                        integra = 1
                    Else
                        integra = 0
                    End If
                    If operacion = "nuevo" Then
                        ' Text values pass through Texto so they fit inside quoted literals.
                        ' Numbers pass through Numero so the SQL always uses "." as the decimal
                        ' separator; for example "12.5" stays "12.5" whatever the machine's
                        ' culture is. estado and propiedad are inserted unquoted, and proceso is
                        ' quoted.
                        iclsManttoTablas.operacion("INSERT INTO moldes(Cve_molde,nombre,n_cav,Tcambiom,codigo_m,estado,proceso,observacio,propiedad,integrador) VALUES ('" & Texto(txtClave.Text) & "','" & Texto(TxbNombre.Text) & "'," & Numero(TxbCavidad.Text) & "," & Numero(txtTiempo.Text) & ",'" & Texto(mskTxtCod.Text) & "'," & CmbEstado.SelectedValue & ",'" & Texto(CmbProceso.SelectedValue) & "','" & Texto(TxbObserv.Text) & "'," & CmbPropiedad.SelectedValue & "," & integra & ")")
                    Else
                        Dim tmp As String
                        Dim ultimo1 As Double
                        Dim ultimo2 As Double
                        Dim hrs_ciclo As Double = 0
                        Dim id_proce_moldeo As String
                        Dim idproduciclo As Integer

                        tmp = Numero(txtTiempo.Text)
                        ' The WHERE uses the current grid row's columns 0 and 4 rather than the
                        ' edit fields, since txtClave is disabled in this mode. codigo_m is not in
                        ' the SET list, so text changed in mskTxtCod is not written by this
                        ' UPDATE.
                        iclsManttoTablas.operacion("UPDATE moldes SET nombre='" & Texto(TxbNombre.Text) & "',n_cav=" & Numero(TxbCavidad.Text) & ",estado=" & CmbEstado.SelectedValue & ",proceso='" & Texto(CmbProceso.SelectedValue) & "',observacio='" & Texto(TxbObserv.Text) & "',Tcambiom=" & tmp & ",propiedad =" & CmbPropiedad.SelectedValue & ",integrador=" & integra & " WHERE cve_molde = '" & Texto(DgvMoldes.Item(0, DgvMoldes.CurrentRow.Index).Value) & "' and codigo_m ='" & Texto(DgvMoldes.Item(4, DgvMoldes.CurrentRow.Index).Value) & "'")

                        ' id_molde is the numeric key that moldes_maquina stores in its cve_molde
                        ' column, so it is concatenated unquoted below.
                        id_proce_moldeo = iclsdevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE Cve_molde='" & Texto(DgvMoldes.Item(0, DgvMoldes.CurrentRow.Index).Value) & "'", "S").Trim
                        ' These reads happen after the UPDATE, so N_cav and the V_inef of the
                        ' newly chosen proceso are the values used in the recalculation.
                        ultimo1 = iclsdevuelveDts.DevuelveValor("N_cav", "Moldes", "WHERE Cve_molde='" & Texto(DgvMoldes.Item(0, DgvMoldes.CurrentRow.Index).Value) & "'", "S").Trim()
                        ultimo2 = iclsdevuelveDts.DevuelveValor("V_inef", "moldes INNER JOIN procesos ON moldes.proceso = procesos.clave", "WHERE Cve_molde='" & Texto(Me.DgvMoldes.Item(0, Me.DgvMoldes.CurrentRow.Index).Value) & "'", "S").Trim()
                        ' Read by index below: 0 is idprodu01, 1 is ciclo, 3 is cve_maq and 4 is
                        ' lote.
                        Dim tablaAux = iclsdevuelveDts.DevuelveDTS("idprodu01,ciclo,P_hora,cve_maq,lote", "moldes_maquina", "WHERE Cve_molde=" & id_proce_moldeo, 0).Tables(0)
                        For i = 0 To tablaAux.Rows.Count - 1
                            ' Rows whose ciclo is 0 are skipped, which avoids dividing by zero,
                            ' and their P_hora is left as it was.
                            If tablaAux(i)(1) <> 0 Then
                                idproduciclo = tablaAux(i)(0)
                                ' A seconds row's hourly output is (V_inef / ciclo) * N_cav.
                                ' For example, V_inef 3600, ciclo 30 and N_cav 4 give 3600 / 30 *
                                ' 4 = 480. A batch row (lote > 0, ciclo in hours) gets Ciclos'
                                ' V_inef * lote / (ciclo * 3600). Each row is written by its own key.
                                hrs_ciclo = (ultimo2 / tablaAux(i)(1)) * ultimo1
                                ' Example: V_inef 3600, lote 10 and ciclo 2 give 3600 * 10 / (2 *
                                ' 3600) = 5.
                                If tablaAux(i)(4) > 0 Then hrs_ciclo = ultimo2 * tablaAux(i)(4) / (tablaAux(i)(1) * 3600)
                                ' This write uses parameters rather than concatenated text, and it
                                ' is keyed by all four columns so only this one row changes.
                                ClsFuncionesTK.ConsultaParametros("UPDATE moldes_maquina SET P_hora=@p0 WHERE idprodu01=@p1 AND cve_molde=@p2 AND cve_maq=@p3", hrs_ciclo, idproduciclo, CInt(id_proce_moldeo), tablaAux(i)(3))
                            End If
                        Next
                    End If
                    ' Reloading the grid raises SelectionChanged again, which refills the fields
                    ' from whichever row becomes current.
                    Call llenaGrid()
                End If
            Else
                iclsLlenaControl.Mensaje(LblInfo, imgInfo, "Son campos obligatorios, no deben de ir en blanco y/o el número de Unidades de producción debe ser mayor a cero", ClsLetrasMsg.Error_)
                imgInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClave.KeyPress
        Enter1(e)
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so focus moves to the next field. e.Handled is not set.
    ''' </summary>
    Private Sub Enter1(ByVal caracter As System.Windows.Forms.KeyPressEventArgs)
        If caracter.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example a'b
    ''' becomes a''b. A Nothing value becomes an empty string.
    ''' </summary>
    Private Shared Function Texto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with the invariant culture and prints the result back the same way. Text that does
    ''' not parse throws, and the caller's Catch shows the message.
    ''' </summary>
    Private Shared Function Numero(ByVal valor As String) As String
        Return Decimal.Parse(valor, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub txtClave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.LostFocus
        ' Gives an early warning while the key is typed. The save handler repeats the same check
        ' before inserting.
        If iclsdevuelveDts.DevuelveBand("*", "moldes", "WHERE cve_molde ='" & Texto(txtClave.Text) & "'") = 1 And operacion = "nuevo" Then
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "La clave del centro de operación ya existe", ClsLetrasMsg.Advertencia)
            imgInfo.Focus()
        End If
    End Sub

    Private Sub TxbCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxbCodigo.KeyPress
        Enter1(e)
    End Sub

    Private Sub TxbCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxbCodigo.LostFocus
        ' Quotes are doubled inline here instead of through Texto, and the text is trimmed first.
        If iclsdevuelveDts.DevuelveBand("*", "moldes", "WHERE codigo_m ='" & Trim(Me.TxbCodigo.Text).Replace("'", "''") & "'") = 1 And operacion = "nuevo" Then
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "El código del centro de operación ya existe", ClsLetrasMsg.Advertencia)
            imgInfo.Focus()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Resets the form for a new record. txtClave, which SelectionChanged disables, must be
        ' editable again for a new key; limpiarControl's second argument presumably handles that.
        iclsLlenaControl.limpiarControl(Me, True)
        mskTxtCod.Enabled = True
        TxbCodigo.Enabled = False
        TxbCavidad.Text = "1"
        txtTiempo.Text = "0"
        mskTxtCod.Text = ""
        operacion = "nuevo"
        chkIntegra.Checked = False
        txtClave.Focus()
    End Sub

    Private Sub DgvMoldes_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvMoldes.EditingControlShowing
        If col1 <> 2 And col1 <> 6 And col1 <> 9 Then
            iclsLlenaControl.editaGrid(Me.DgvMoldes, e)
        End If
    End Sub

    ''' <summary>
    ''' Both elimina and the reload are skipped when the grid is empty, because elimina reads
    ''' CurrentRow.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If DgvMoldes.RowCount = 0 Then
            Exit Sub
        End If
        Call elimina()
        Call llenaGrid()
        DgvMoldes.Focus()
    End Sub

    Private Sub DgvMoldes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvMoldes.KeyDown

        ' Only cells past column 3 trigger a delete from the keyboard. This path does not reload
        ' the grid, so elimina removes the row itself.
        If e.KeyCode = Keys.Delete And DgvMoldes.CurrentCell.ColumnIndex > 3 Then
            Call elimina()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then finds the record's id_molde and refuses to delete while any
    ''' Estruc_producto row refers to it. Otherwise it deletes by the grid's key and code columns.
    ''' </summary>
    Private Sub elimina()
        If MsgBox("Desea eliminar la celda seleccionada", vbYesNo + vbQuestion, Nothing) = vbYes Then
            Dim id_molde As String

            id_molde = iclsdevuelveDts.DevuelveValor("Id_molde", "moldes", "WHERE cve_molde ='" & Texto(Me.DgvMoldes.Item(0, Me.DgvMoldes.CurrentRow.Index).Value) & "'", "S")

            If iclsdevuelveDts.DevuelveBand("*", "Estruc_producto", "WHERE id_molde =" & id_molde) = 1 Then
                MsgBox("No se puede eliminar el centro de operación ya que está ligado a una estructura activa", vbCritical)
            Else
                iclsManttoTablas.operacion("DELETE FROM moldes WHERE cve_molde = '" & Texto(Me.DgvMoldes.Item(0, Me.DgvMoldes.CurrentRow.Index).Value) & "' and codigo_m ='" & Texto(Me.DgvMoldes.Item(4, Me.DgvMoldes.CurrentRow.Index).Value) & "'")
                ' Removing the row keeps the grid in step with the table without running the query
                ' again.
                DgvMoldes.Rows.RemoveAt(DgvMoldes.CurrentCell.RowIndex)
            End If
        End If
    End Sub

    Private Sub TxbNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxbNombre.KeyPress
        Enter1(e)
    End Sub

    Private Sub TxbCavidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxbCavidad.KeyPress
        ' Limits the cavity field to integer keystrokes.
        iclsLlenaControl.Enteros(e, TxbCavidad, ClsTeclas.Enteros)
    End Sub

    Private Sub TxbObserv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxbObserv.KeyPress
        Enter1(e)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub txtTiempo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTiempo.KeyPress
        iclsLlenaControl.numeros(e, txtTiempo, 19, 4)
    End Sub

    Private Sub mskTxtCod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTxtCod.KeyPress
        Enter1(e)
    End Sub

    Private Sub mskTxtCod_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskTxtCod.LostFocus
        If iclsdevuelveDts.DevuelveBand("*", "moldes", "WHERE codigo_m ='" & Texto(Trim(mskTxtCod.Text)) & "'") = 1 And operacion = "nuevo" Then
            iclsLlenaControl.Mensaje(LblInfo, imgInfo, "El Código centro de operación ya existe...", ClsLetrasMsg.Advertencia)
            imgInfo.Focus()
        End If
    End Sub

    Private Sub TxbCavidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxbCavidad.LostFocus
        ' An empty cavity falls back to 1, the smallest value the save check accepts.
        If Me.TxbCavidad.Text = "" Then
            TxbCavidad.Text = "1"
        End If
    End Sub

    Private Sub txtTiempo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTiempo.LostFocus
        If Me.txtTiempo.Text = "" Then
            txtTiempo.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Fills the edit fields from the current row and enters "modificacion" mode. With no current
    ''' row it returns to "nuevo".
    ''' </summary>
    Private Sub DgvMoldes_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvMoldes.SelectionChanged
        If DgvMoldes.RowCount > 0 AndAlso DgvMoldes.CurrentRow IsNot Nothing Then
            ' Cell indexes follow the column order of the SELECT in llenaGrid.
            txtClave.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(0).Value.ToString.Trim
            TxbNombre.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(1).Value.ToString.Trim
            TxbCavidad.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(2).Value.ToString.Trim
            txtTiempo.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(3).Value.ToString.Trim
            mskTxtCod.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(4).Value.ToString.Trim
            TxbObserv.Text = DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(7).Value.ToString.Trim
            ' The grid shows descriptions while the combos hold keys, so each description is
            ' looked up back to its key. CDec matches the numeric type of ident.
            Me.CmbEstado.SelectedValue = CDec(iclsdevuelveDts.DevuelveValor("ident", "tblconceptostk", "WHERE CtipoDoc =30 and descrip='" & Texto(DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(5).Value.ToString.Trim) & "'", "S"))
            Me.CmbProceso.SelectedValue = iclsdevuelveDts.DevuelveValor("clave", "procesos", "WHERE Nombre='" & Texto(DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(6).Value.ToString.Trim) & "'", "S")
            CmbPropiedad.SelectedValue = CDec(iclsdevuelveDts.DevuelveValor("Ident", "tblconceptostk", "WHERE Ctipodoc=91 AND Clave='" & Texto(DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(8).Value.ToString.Trim) & "'", "S"))
            ' The key is locked because the UPDATE finds the record through the grid's key cell.
            txtClave.Enabled = False
            mskTxtCod.Enabled = True

            ' integrador is stored as 1 or 0, matching the byte the save handler writes.
            If DgvMoldes.Rows(DgvMoldes.CurrentRow.Index).Cells(9).Value = 1 Then

                chkIntegra.Checked = True
            Else
                chkIntegra.Checked = False

            End If
            operacion = "modificacion"
        Else
            operacion = "nuevo"
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid from a join. Columns 0 to 9 are read by index in SelectionChanged, the save
    ''' handler, elimina and FormClosing, so their order must not change.
    ''' </summary>
    Private Sub llenaGrid()
        Dim sCampos, consulta, sFrom As String
        sCampos = "M.cve_molde,M.Nombre as Molde,M.N_Cav,M.Tcambiom,M.Codigo_m,C2.Descrip as estado,P.Nombre as proceso,M.Observacio,C.Clave,M.integrador"
        sFrom = "moldes as M INNER JOIN Procesos as P on M.proceso=P.clave INNER JOIN tblconceptostk as C ON M.Propiedad = C.Ident INNER JOIN tblconceptostk as C2 ON M.estado=C2.ident"
        ' Because these are inner joins, a moldes row whose proceso, propiedad or estado has no
        ' matching lookup row does not appear in the grid.
        consulta = "WHERE C.ctipodoc=91 AND c2.ctipodoc=30"

        DgvMoldes.DataSource = iclsdevuelveDts.DevuelveDTS(sCampos, sFrom, consulta).Tables(0)
        ' Trims the loaded cell values, which the FormClosing comparisons rely on when they check
        ' trimmed combo text against grid cells.
        iclsLlenaControl.TrimDataGridView(DgvMoldes)
    End Sub

    Private Sub imgInfo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgInfo.LostFocus
        iclsLlenaControl.Mensaje(LblInfo, imgInfo, "", ClsLetrasMsg.Vacio)
    End Sub

    Private Sub txtTiempo_TextChanged(sender As Object, e As EventArgs) Handles txtTiempo.TextChanged
    End Sub


    ''' <summary>
    ''' Works out whether the fields hold unsaved changes and, if so, asks before closing.
    ''' </summary>
    Private Sub FrmIng03_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim continua As Boolean = True
        Dim band As Boolean = False
        ' For the row whose key matches txtClave, each field is compared with its cell, and the
        ' first difference stops the scan. Observations and the code field are not compared here.
        For i As Integer = 0 To Me.DgvMoldes.Rows.Count - 1
            If Me.txtClave.Text = Me.DgvMoldes(0, i).Value Then
                band = True
                If Me.TxbNombre.Text <> Me.DgvMoldes(1, i).Value Then
                    continua = False
                    Exit For
                End If
                If Me.TxbCavidad.Text <> Me.DgvMoldes(2, i).Value Then
                    continua = False
                    Exit For
                End If
                If Me.txtTiempo.Text <> Me.DgvMoldes(3, i).Value Then
                    continua = False
                    Exit For
                End If
                If Me.CmbEstado.Text.Trim <> Me.DgvMoldes(5, i).Value Then
                    continua = False
                    Exit For
                End If
                If Me.CmbProceso.Text.Trim <> Me.DgvMoldes(6, i).Value Then
                    continua = False
                    Exit For
                End If
                If Me.CmbPropiedad.Text.Trim <> Me.DgvMoldes(8, i).Value Then
                    continua = False
                    Exit For
                End If
                ' The checkbox state is compared with whether the stored value equals 1.
                If Me.chkIntegra.Checked <> (Me.DgvMoldes(9, i).Value = 1) Then
                    continua = False
                    Exit For

                End If

            End If
        Next

        ' When no row matches the key, any non-empty field counts as unsaved input. The comparison
        ' `> ""` is true for any non-empty text.
        If (band = False) Then
            If (Me.txtClave.Text > "") Then
                continua = False
            ElseIf (Me.txtTiempo.Text > "") Then
                continua = False
            ElseIf (Me.CmbEstado.Text > "") Then
                continua = False
            ElseIf (Me.TxbObserv.Text > "") Then
                continua = False
            ElseIf (Me.TxbNombre.Text > "") Then
                continua = False
            ElseIf (Me.mskTxtCod.Text > "") Then
                continua = False
            End If
        End If

        ' Answering No cancels the close, and Yes lets the form close without saving.
        If continua = False Then
            If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

End Class
