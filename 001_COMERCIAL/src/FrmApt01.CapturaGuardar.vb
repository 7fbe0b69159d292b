' Handles the capture screen of a stock movement whose lines are held in DgvEntradas. Enter in
' TxtProd, TxtTipo or TxtAlm triggers the matching search routine. buscaCod and TxtAlm_LostFocus
' fill the product and warehouse fields and the shared idprod and idAlmacen values. limpiaCampos
' clears only the line inputs, while nuevo and limpiar reset the whole document. tsbEliminar_Click
' removes a line together with its linked rows in dgvExtra and ldatos. tsbGuardar_Click either
' posts only the administrative movements in dgvEntradas2, opens pnlAutoriza, or runs cargar, then
' nuevo, then cargaMovAdmin, in that order.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets only the per-line inputs and leaves the header, the grids and ldatos untouched, so
    ''' the user can capture another line in the same document. Both quantity totals become a
    ''' formatted zero with iDecimalesUnidades decimals, for example 0.00 when that value is 2.
    ''' </summary>
    Private Sub limpiaCampos()
        'limpia los datos para un nuevo producto
        TxtProd.Text = ""
        txtCant.Text = ""
        txtExis.Text = ""
        txtLote.Text = ""
        txtDescrip.Text = ""
        ' Clearing idprod keeps the next line from inheriting the previous product's id when no
        ' lookup succeeds.
        idprod = ""
        MaskedTextBox1.Text = ""
        CmbOrdPro.Text = ""
        txtCantProd.Text = FormatNumber(0, iDecimalesUnidades)
        txtCantRes.Text = FormatNumber(0, iDecimalesUnidades)
        TxtAlm.Text = ""
        mktAlmacen.Text = ""
        txtOrdProd.Clear()
    End Sub
    Private Function movExtra() As String
        Return ""
    End Function
    Private Sub TxtProd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtProd.KeyPress
        iclsLlenaControl.Letras(e, TxtProd, 6)
    End Sub
    ''' <summary>
    ''' Only Enter acts here and it starts the product search; every other key is ignored.
    ''' </summary>
    Private Sub TxtProd_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtProd.KeyUp
        Select Case e.KeyCode
            'Masterfind
            Case Keys.Enter : buscaProducto()
        End Select
    End Sub
    Private Sub TxtProd_LostFocus(sender As Object, e As System.EventArgs) Handles TxtProd.LostFocus
        Try
            If TxtProd.Text <> "" Then
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Matches rows of dtMovimientos whose trimmed Codigo equals the trimmed third element of
    ''' CodSerieFolio. A second lookup then requires Cstatusp01 in mgw10005 to be 1 for the code
    ''' typed in TxtProd, with single quotes doubled so O'A is sent as O''A.
    ''' </summary>
    Private Sub buscaCod()
        Dim dtView As DataTable = Nothing
        'filtro del los datatable
        Dim filas = From row In dtMovimientos Where row.Field(Of String)("Codigo").Trim() = CodSerieFolio(2).Trim()
        If filas.Count > 0 Then
            'obtiene solo las filas 
            'valida si el producto esta activo
            If iclsDevuelveDts.DevuelveValor("Cstatusp01", "mgw10005", "WHERE Ccodigop01='" & Replace(TxtProd.Text, "'", "''") & "'", "S").Trim() = 1 Then
                ' CopyToDataTable throws on an empty sequence, which is why it runs only after the
                ' Count check. The first matching row supplies the description, the product id and
                ' the base unit.
                dtView = filas.CopyToDataTable()
                txtDescrip.Text = dtView.Rows(0).Item("Cnombrep01").ToString()
                idprod = dtView.Rows(0).Item("Cidproducto").ToString()
                MaskedTextBox1.Text = dtView.Rows(0).Item("cunidadbase").ToString()
            Else
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Este producto esta Inactivo... favor de llamar al administrador", 2)
                PicMsg.Focus()
                ' An inactive product clears TxtProd. A code absent from dtMovimientos (the Else
                ' below) leaves the text so it can be corrected.
                TxtProd.Text = ""
            End If
        Else
            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El código de producto introducido, no se encuentra en la orden de compra", 1)
            PicMsg.Focus()
        End If
    End Sub
    Private Sub btnAlmacen_Click(sender As System.Object, e As System.EventArgs)
        Try
            buscaAlmacen()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub TxtTipo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtTipo.KeyUp
        Select Case e.KeyCode
            'Masterfind
            Case Keys.Enter : buscaTipo()
        End Select
    End Sub
    Private Sub TxtAlm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        iclsLlenaControl.Letras(e, TxtAlm, 2)
    End Sub
    Private Sub TxtAlm_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter : buscaAlmacen()
        End Select
    End Sub
    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        Try
            nuevo()
            txtCant.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Full reset for a new document: header, the three grids, ldatos, lstCapas and
    ''' lstCaracteristicas, renSelec back to 0 and bGuardar False. Agregar and Guardar are
    ''' re-enabled and focus goes to TxtTipo. TxtFecha takes the local clock here, unlike limpiar.
    ''' </summary>
    Private Sub nuevo()
        TxtFecha.Text = Now
        TxtTipo.Enabled = True
        btnConcepto.Enabled = True
        renSelec = 0
        TxtTipo.Text = ""
        CmbOrdPro.Text = ""
        TxtProd.Text = ""
        txtDescrip.Text = ""
        TxtAlm.Text = ""
        mktAlmacen.Text = ""
        txtCant.Text = ""
        txtCosto.Text = ""
        DgvEntradas.Rows.Clear()
        dgvExtra.Rows.Clear()
        dgvMovExtra.Rows.Clear()
        ldatos.Clear()
        tsbAgregar.Enabled = True
        tsbGuardar.Enabled = True
        txtCantProd.Text = ""
        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "")
        ' Overwrites the empty string set above so the field always ends as a formatted zero.
        txtCantProd.Text = FormatNumber(0, iDecimalesUnidades)
        txtCantRes.Text = FormatNumber(0, iDecimalesUnidades)
        lstCapas.Clear()
        lstCaracteristicas.Clear()
        txtSerieDoc.Text = ""
        txtObservDoc.Text = ""
        TxtTipo.Focus()
        txtOrdProd.Text = ""
        bGuardar = False
        lstCaracteristicas.Clear()
    End Sub
    Private Sub DgvEntradas_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvEntradas.CellBeginEdit
        PicMsg.Visible = True
        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Editando registro", 4)
        ' Saves column 2 of the row being edited before the edit is committed, whichever column is
        ' edited, so dValAnt holds the value prior to the change.
        dValAnt = DgvEntradas.Item(2, e.RowIndex).Value
        PicMsg.Focus()
    End Sub
    Private Sub DgvEntradas_Click(sender As Object, e As EventArgs) Handles DgvEntradas.Click
        If DgvEntradas.RowCount > 0 Then
            tsbEliminar.Enabled = True
        End If
    End Sub
    Private Sub DgvEntradas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvEntradas.EditingControlShowing
        iclsLlenaControl.editaGrid(DgvEntradas, e)
    End Sub
    ''' <summary>
    ''' After confirmation, removes the current line, every dgvExtra row whose column 0 matches the
    ''' line's column 0, and the ldatos entry for the line. Eliminar is disabled afterwards even
    ''' when the user answers No.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            Dim datos As New List(Of datosCorreo)
            ' 36 is a Yes/No box with a question icon.
            If MsgBox("Desea eliminar el registro seleccionado", 36, "") = MsgBoxResult.Yes Then
                Dim bEncontro As Boolean = True
                Dim cCod As String = DgvEntradas.Item(0, DgvEntradas.CurrentCell.RowIndex).Value
                Dim indice As Integer = -1


                ' Each pass scans dgvExtra from the top and deletes one match, because removal
                ' shifts indices. For codes A,B,A with cCod=A, pass one removes index 0, pass two
                ' removes the new index 1, and pass three finds nothing and ends the loop.
                While bEncontro

                    Dim bEncontro2 As Byte = 0
                    For i = 0 To dgvExtra.RowCount - 1
                        If dgvExtra.Item(0, i).Value = cCod Then
                            indice = i
                            bEncontro2 = 1
                            Exit For
                        End If
                    Next
                    If bEncontro2 = 1 Then
                        dgvExtra.Rows.RemoveAt(indice)
                    Else
                        bEncontro = False
                    End If
                End While
                ' Columns 1 and 2 of the current row must still be readable here, so ldatos is
                ' updated before the row is removed below.
                Dim cont As Integer = DgvEntradas.CurrentCell.RowIndex
                For Each dato As datosCorreo In ldatos
                    ' Matching entries are kept but flagged with bActivo=0. Adding each iteration
                    ' value to a new list carries the flag change whether datosCorreo is a class
                    ' or a structure.
                    If dato.sCodigProd = DgvEntradas.Item(1, cont).Value And dato.sSerie = DgvEntradas.Item(2, cont).Value Then dato.bActivo = 0
                    datos.Add(dato)
                Next
                ldatos.Clear()
                ldatos = datos

                DgvEntradas.Rows.RemoveAt(DgvEntradas.CurrentCell.RowIndex)
            End If

            tsbEliminar.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With no lines, only the administrative movements in dgvEntradas2 are posted, or a
    ''' nothing-to-save message is shown. With lines, a matching concept opens the authorization
    ''' panel and locks the toolbar and header; otherwise the document is saved.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        Try
            If DgvEntradas.RowCount = 0 Then
                If dgvEntradas2.RowCount > 0 Then
                    tsbGuardar.Enabled = False
                    cargaMovAdmin()
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Se realizaron movimientos administrativos ocultos", 3)
                    PicMsg.Focus()
                    tsbGuardar.Enabled = True
                    Exit Sub
                Else
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "No hay datos que guardar", 1)
                    PicMsg.Focus()
                    Exit Sub
                End If
            Else


                ' LIKE '%serie%' accepts any clave that contains serie anywhere, with single
                ' quotes doubled before concatenation.
                Dim bOd1 As Boolean = iclsDevuelveDts.DevuelveBand("clave", "tblconceptostk", "WHERE clave like '%" & Replace(serie, "'", "''") & "%' AND ctipodoc=1000 AND ident=6") > 0
                If bOd1 Then
                    pnlAutoriza.Visible = True
                    tsbGuardar.Enabled = False
                    tstMenu.Enabled = False
                    grbEncabezado.Enabled = False
                    grbDetalle.Enabled = True
                Else
                    tsbGuardar.Enabled = False
                    ' Repaints so the disabled Guardar button shows before the save starts.
                    Me.Refresh()

                    cargar()
                    ' nuevo clears the captured grids but not dgvEntradas2, so the check below
                    ' still sees its rows after the save.
                    nuevo()
                    If dgvEntradas2.RowCount > 0 Then
                        cargaMovAdmin()

                    End If

                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the whole form through limpiarControl and leaves Nuevo as the only enabled toolbar
    ''' action. The date comes from FechaServer formatted dd/MM/yyyy.
    ''' </summary>
    Private Sub limpiar()
        DgvEntradas.Rows.Clear()
        dgvExtra.Rows.Clear()
        dgvMovExtra.Rows.Clear()
        ProgressBar1.Visible = False
        iclsLlenaControl.limpiarControl(Me, False)
        TxtFecha.Text = iclsLlenaControl.FechaServer.ToString("dd/MM/yyyy")
        txtExis.Enabled = False
        tsbNuevo.Enabled = True
        tsbAgregar.Enabled = False
        tsbEliminar.Enabled = False
        tsbGuardar.Enabled = False
        ProgressBar1.Visible = False
        txtOrdP.Clear()
        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Proceso terminado", 3)
        PicMsg.Focus()
    End Sub
    ''' <summary>
    ''' Returns 1 and shows PnlMovAuto at the fixed point (243,13) when dgvMovExtra has rows.
    ''' Otherwise it returns 0 and leaves the panel as it was.
    ''' </summary>
    Public Function buscaMov() As Byte
        Dim bol As Byte = 0
        If dgvMovExtra.RowCount > 0 Then
            Dim ponto As New Drawing.Point()
            ponto.X = 243
            ponto.Y = 13
            PnlMovAuto.Location = ponto
            PnlMovAuto.Visible = True
            bol = 1
        End If
        Return bol
    End Function
    ''' <summary>
    ''' Resolves the typed warehouse code against Mgw10003 when sTipoSistema is AdminPAQ and against
    ''' admAlmacenes otherwise. An empty box does nothing.
    ''' </summary>
    Private Sub TxtAlm_LostFocus(sender As Object, e As System.EventArgs)
        Try
            If TxtAlm.Text <> "" Then
                Dim dtView As DataTable = Nothing
                Dim bEncontro As Integer
                If sTipoSistema = "AdminPAQ" Then
                    bEncontro = iclsDevuelveDts.DevuelveBand("Ccodigoa01", "Mgw10003", "WHERE Ccodigoa01 ='" & Replace(TxtAlm.Text, "'", "''") & "'")
                Else
                    bEncontro = iclsDevuelveDts.DevuelveBand("CCODIGOALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN ='" & Replace(TxtAlm.Text, "'", "''") & "'")
                End If

                If bEncontro = 0 Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El código del Almacén no existe", 2)
                    PicMsg.Focus()
                Else
                    If sTipoSistema = "AdminPAQ" Then
                        ' Rows(0) is read only after the existence check above found the code, so
                        ' the result has at least one row.
                        dtView = iclsDevuelveDts.DevuelveDTS("Cnombrea01,Cidalmacen", "Mgw10003", " WHERE Ccodigoa01 ='" & Replace(TxtAlm.Text, "'", "''") & "'", 0).Tables(0)
                    Else
                        dtView = iclsDevuelveDts.DevuelveDTS("CNOMBREALMACEN,CIDALMACEN", "admAlmacenes", " WHERE CCODIGOALMACEN ='" & Replace(TxtAlm.Text, "'", "''") & "'", 0).Tables(0)
                    End If


                    mktAlmacen.Text = UCase(dtView.Rows(0)(0))
                    idAlmacen = dtView.Rows(0).Item(1).ToString()


                    ' Runs after idAlmacen is updated, so existencias sees the newly chosen
                    ' warehouse.
                    existencias()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub TxtTipo_LostFocus(sender As Object, e As System.EventArgs) Handles TxtTipo.LostFocus
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
