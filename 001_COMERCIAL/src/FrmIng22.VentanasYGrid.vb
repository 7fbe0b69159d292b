' Fills a coupon form's picker fields and coupon grid from database catalogs. Five picker methods
' each query a catalog through iClsDevuelveDts.DevuelveDTS and hand the rows to
' IClsConfiguraControl.BuscaF3. They then read the choice back from the shared fields GCodigo,
' Gidentificador and GDescripcion of FrmGen002_Busquedas and copy it into an id textbox and a code
' textbox. llenar_grid loads the active coupons of the document in TxtIdDocto for coupon types 1
' to 3, merges and sorts them by barcode, and sets per-cell ReadOnly flags row by row, calling
' bloqueoImpreso for rows whose X0001 cell is nonzero. nuevo clears every input and the grid,
' limpiar resets only the piece and bundle fields, and the two combo methods fill the column
' filter and coupon type lists; most methods show errors in a MessageBox instead of raising them.
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    Public Sub desplegarVentanaCI()
        Try
            Dim A As String
            Dim B As String = Nothing
            Dim c As String = Nothing
            Dim dtConceptos As New DataTable
            ' Every picker aliases its columns as Codigo, Descripcion and Identificador, so
            ' BuscaF3 always receives a table of the same shape whatever the source catalog;
            ' Tables(NUMERO_CERO) takes the first result table.
            dtConceptos = iClsDevuelveDts.DevuelveDTS(
                "codigo as Codigo, nombre as Descripcion, id as Identificador",
                "tblConceptos_Improductivos",
                "where 1 = 1 order by id").Tables(NUMERO_CERO)
            If dtConceptos.Rows.Count > NUMERO_CERO Then
                ' The selection is not returned by this call; the next three lines read it from
                ' fields of FrmGen002_Busquedas, so they depend on what BuscaF3 left there.
                IClsConfiguraControl.BuscaF3(txtCodTiempoImp, 0, 35, dtConceptos)
                B = Trim(FrmGen002_Busquedas.GCodigo)
                A = Trim(FrmGen002_Busquedas.Gidentificador)
                c = Trim(FrmGen002_Busquedas.GDescripcion)
                ' Only a non-empty trimmed code updates the form; otherwise the textboxes keep
                ' their earlier values. Example: code "A1", id "7" and description "Limpieza" give
                ' txtIdTiempoImp "7" and txtCodTiempoImp "A1 / Limpieza".
                If B <> "" Then
                    txtIdTiempoImp.Text = A
                    txtCodTiempoImp.Text = B & " / " & c
                    ' Of the five pickers, only this one moves focus on to another field after a
                    ' selection.
                    txtNoCupones.Focus()
                End If
            Else
                ' When the catalog returns no rows, BuscaF3 is never called and the message
                ' appears in LblInfo and picMensajes instead.
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el catálogo de minutos improductivos.", TIPO_MENSAJE_CELESTE)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub desplegarVentanaProcesoaCI()
        Try
            Dim A As String
            Dim B As String = Nothing
            Dim c As String = Nothing
            Dim dtProcesos As New DataTable
            ' Same flow as desplegarVentanaCI, but over procesos keyed by id_pross, writing to
            ' txtIdProceso and txtCodProceso and leaving focus where it is.
            dtProcesos = iClsDevuelveDts.DevuelveDTS(
                "clave as Codigo, nombre as Descripcion, id_pross as Identificador",
                "procesos",
                "where 1 = 1 order by id_pross").Tables(NUMERO_CERO)
            If dtProcesos.Rows.Count > NUMERO_CERO Then
                IClsConfiguraControl.BuscaF3(txtCodProceso, 45, 38, dtProcesos)
                B = Trim(FrmGen002_Busquedas.GCodigo)
                A = Trim(FrmGen002_Busquedas.Gidentificador)
                c = Trim(FrmGen002_Busquedas.GDescripcion)
                If B <> "" Then
                    txtIdProceso.Text = A
                    txtCodProceso.Text = B & " / " & c
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el catálogo de procesos.", TIPO_MENSAJE_ROJO)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub desplegarVentanaACtividadCI()
        Try
            Dim A As String
            Dim B As String = Nothing
            Dim c As String = Nothing
            Dim dtActividades As New DataTable
            ' Filters tblActividades by tipo_act = 4, while desplegarVentanaCE reads the same
            ' table with tipo_act = 5, so the two pickers list disjoint sets of rows.
            dtActividades = iClsDevuelveDts.DevuelveDTS(
                "codactiv as Codigo, nomactiv as Descripcion, idactivid as Identificador",
                "tblActividades",
                "where tipo_act = 4 order by idactivid").Tables(NUMERO_CERO)
            If dtActividades.Rows.Count > NUMERO_CERO Then
                IClsConfiguraControl.BuscaF3(txtCodActividad, 0, 39, dtActividades)
                B = Trim(FrmGen002_Busquedas.GCodigo)
                A = Trim(FrmGen002_Busquedas.Gidentificador)
                c = Trim(FrmGen002_Busquedas.GDescripcion)
                If B <> "" Then
                    txtIdActividad.Text = A
                    txtCodActividad.Text = B & " / " & c
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el catálogo de actividades improductivas.", TIPO_MENSAJE_AMARILLO)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub desplegarVentanaCE()
        Try
            Dim A As String
            Dim B As String = Nothing
            Dim c As String = Nothing
            Dim dtActividades As New DataTable
            dtActividades = iClsDevuelveDts.DevuelveDTS(
                "codactiv as Codigo, nomactiv as Descripcion, idactivid as Identificador",
                "tblActividades",
                "where tipo_act = 5 order by idactivid").Tables(NUMERO_CERO)
            If dtActividades.Rows.Count > NUMERO_CERO Then
                IClsConfiguraControl.BuscaF3(txtCodActExt, 31, 41, dtActividades)
                B = Trim(FrmGen002_Busquedas.GCodigo)
                A = Trim(FrmGen002_Busquedas.Gidentificador)
                c = Trim(FrmGen002_Busquedas.GDescripcion)
                ' This picker and desplegarVentanaProcesoaCE store the code and the description in
                ' separate textboxes instead of one "code / description" text.
                If B <> "" Then
                    txtIdActExt.Text = A
                    txtCodActExt.Text = B
                    txtDescActExt.Text = c
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el catálogo de actividades extraordinarias.", TIPO_MENSAJE_OCRE)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub desplegarVentanaProcesoaCE()
        Try
            Dim A As String
            Dim B As String = Nothing
            Dim c As String = Nothing
            Dim dtProcesos As New DataTable
            ' Same query as desplegarVentanaProcesoaCI; only the target textboxes, the BuscaF3
            ' arguments and the message type differ.
            dtProcesos = iClsDevuelveDts.DevuelveDTS(
                "clave as Codigo, nombre as Descripcion, id_pross as Identificador",
                "procesos",
                "where 1 = 1 order by id_pross").Tables(NUMERO_CERO)
            If dtProcesos.Rows.Count > NUMERO_CERO Then
                IClsConfiguraControl.BuscaF3(txtCodigoProcesoCE, 45, 43, dtProcesos)
                B = Trim(FrmGen002_Busquedas.GCodigo)
                A = Trim(FrmGen002_Busquedas.Gidentificador)
                c = Trim(FrmGen002_Busquedas.GDescripcion)
                If B <> "" Then
                    txtIdProcesoCE.Text = A
                    txtCodigoProcesoCE.Text = B
                    txtDescripcionProcesoCE.Text = c
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el catálogo de procesos.", TIPO_MENSAJE_MORADO)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress handler: setting e.Handled to VERDADERO discards the keystroke, so only digits and
    ''' the ChrW(KEY_BUTTON) character reach the textbox. Text assigned in code does not pass
    ''' through here.
    ''' </summary>
    Private Sub Valida_numeros(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim tecla As Char = e.KeyChar
            If (Char.IsDigit(tecla) Or tecla = ChrW(KEY_BUTTON)) Then
                e.Handled = FALSO
            Else
                e.Handled = VERDADERO
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the pieces-per-bundle and total-bundles fields and re-enables TxtPzaxBulto for
    ''' typing; llenar_grid calls it when the loaded grid has no rows.
    ''' </summary>
    Private Sub limpiar()
        TxtPzaxBulto.Text = ""
        TxtPzaxBulto.Enabled = VERDADERO
        txtTotalBultos.Text = ""
        TxtPzaxBulto.Focus()
    End Sub

    Private Sub llenar_grid()
        Try
            Dim dtCuponesFiltro As New DataTable
            Dim dtCuponesFiltro02 As New DataTable
            Dim dtCuponesFiltro03 As New DataTable
            ' Nothing is loaded while no document id is set; a non-numeric id makes CLng throw,
            ' and the Catch shows the message.
            If TxtIdDocto.Text <> "" Then
                ' Inner joins drop coupons with no matching activity or process, while the left
                ' join keeps coupons whose type has no tblEtiqueta row, with null id_cupon and
                ' tipo_cupon. Only rows with estatus = 1 for this document are read.
                dtCuponesFiltro = iClsDevuelveDts.DevuelveDTS(
                "distinct c.cod_barra as cod_barra, p.clave as cod_proc, rtrim(ltrim(p.nombre)) as nombre_proc, " &
                "a.idactivid as id_act, a.codactiv as cod_act, rtrim(ltrim(a.nomactiv)) as nombre_act, c.num_bulto as num_bulto, c.num_piezas as num_piezas, c.impreso as impreso, " &
                "e.Id as id_cupon, e.Abrevia as tipo_cupon, c.Id_proceso as id_proceso, c.Id_ConImp as id_conimp,c.id idCupon1,Min_CI",
                "tblCupones c inner join tblActividades a on c.id_act = a.idactivid " &
                "inner join procesos p on c.Id_proceso = p.id_pross " &
                "left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                "where c.id_docto = " & CLng(TxtIdDocto.Text) & " and c.estatus = 1 and Tipo_cupon = 1").Tables(NUMERO_CERO)

                dtCuponesFiltro02 = iClsDevuelveDts.DevuelveDTS(
                    "distinct c.cod_barra as cod_barra, p.clave as cod_proc, rtrim(ltrim(p.nombre)) as nombre_proc, " &
                    "a.idactivid as id_act, a.codactiv as cod_act, rtrim(ltrim(a.nomactiv)) as nombre_act, c.num_bulto as num_bulto, c.num_piezas as num_piezas, c.impreso as impreso, " &
                    "e.Id as id_cupon, e.Abrevia as tipo_cupon, c.Id_proceso as id_proceso, c.Id_ConImp as id_conimp,c.id idCupon1,Min_CI",
                    "tblCupones c inner join tblActividades a on c.id_act = a.idactivid " &
                    "inner join procesos p on c.id_proceso = p.id_pross " &
                    "left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                    "where c.id_docto = " & CLng(TxtIdDocto.Text) & " and c.estatus = 1 and Tipo_cupon = 2").Tables(NUMERO_CERO)

                dtCuponesFiltro03 = iClsDevuelveDts.DevuelveDTS(
                    "distinct c.cod_barra as cod_barra, p.clave as cod_proc, rtrim(ltrim(p.nombre)) as nombre_proc, " &
                    "a.idactivid as id_act, a.codactiv as cod_act, rtrim(ltrim(a.nomactiv)) as nombre_act, c.num_bulto as num_bulto, c.num_piezas as num_piezas, c.impreso as impreso, " &
                    "e.Id as id_cupon, e.Abrevia as tipo_cupon, c.Id_proceso as id_proceso, c.Id_ConImp as id_conimp,c.id idCupon1,Min_CI",
                    "tblCupones c inner join tblActividades a on c.id_act = a.idactivid " &
                    "inner join procesos p on c.id_proceso = p.id_pross " &
                    "left join tblEtiqueta e on c.Tipo_cupon = e.Tipo",
                    "where c.id_docto = " & CLng(TxtIdDocto.Text) & " and c.estatus = 1 and Tipo_cupon = 3").Tables(NUMERO_CERO)

                ' DataTable.Merge without a primary key appends rows, so the grid holds coupon
                ' types 1, 2 and 3 together. The three queries differ only in the Tipo_cupon
                ' filter, so their columns (id_proceso from c.Id_proceso) have the same types.
                dtCuponesFiltro.Merge(dtCuponesFiltro02)
                dtCuponesFiltro.Merge(dtCuponesFiltro03)

                ' The sort by cod_barra fixes the row order that the loop below walks, and its
                ' look-back checks depend on that order.
                DgvCupones.DataSource = dtCuponesFiltro
                DgvCupones.Sort(DgvCupones.Columns("cod_barra"), ComponentModel.ListSortDirection.Ascending)

                ' contPares starts at zero and grows by one per row, so it equals the current
                ' row's index and is used as the base for the look-back.
                Dim contPares As Integer = NUMERO_CERO
                For Each row As DataGridViewRow In Me.DgvCupones.Rows
                    Console.WriteLine("BULTO: " & row.Cells(A00).Value & " PIEZAS: " & row.Cells(A02).Value & " LINEA: " & contPares)
                    ' A row whose X0001 cell is zero goes through the look-back rule. Any other
                    ' row gets A07 editable and A20 locked, and every row sharing its A00 value
                    ' gets A09 unlocked through bloqueoImpreso.
                    If row.Cells(X0001).Value = NUMERO_CERO Then
                        ' Example: for contPares 0, 1 and 2 only the A22 cell is made editable. At
                        ' contPares 3 the check reads the A04 cell of row 1 and the A01 cell of
                        ' row 0.
                        If contPares > NUMERO_DOS Then
                            ' Looks back NUMERO_DOS and NUMERO_TRES rows from the current one (so
                            ' from the fourth row on), so the outcome for a row depends on the rows
                            ' just before it in barcode order.
                            If DgvCupones.Item(A04, (contPares - NUMERO_DOS)).ReadOnly And (DgvCupones.Item(A01, (contPares - NUMERO_TRES)).Value = row.Cells(A02).Value) Then
                                row.Cells(A20).ReadOnly = VERDADERO
                            Else
                                row.Cells(A07).ReadOnly = FALSO
                            End If
                        Else
                            row.Cells(A22).ReadOnly = FALSO
                        End If
                    Else
                        row.Cells(A07).ReadOnly = FALSO
                        row.Cells(A20).ReadOnly = VERDADERO
                        ' bloqueoImpreso scans the whole grid on each call, so the work grows with
                        ' the row count times the number of such rows.
                        bloqueoImpreso(row.Cells(A00).Value)
                    End If
                    ' Independent of the branch above, a zero in the A14 cell makes the A05 cell
                    ' read-only.
                    If row.Cells(A14).Value = NUMERO_CERO Then
                        row.Cells(A05).ReadOnly = NUMERO_UNO
                    End If
                    contPares = contPares + NUMERO_UNO
                Next
                If DgvCupones.Rows.Count > NUMERO_CERO Then
                    ' Pieces per bundle and total bundles come from the lowest-id active coupon of
                    ' the document ("top 1 … order by id"), and TxtPzaxBulto is then disabled, so
                    ' it cannot be edited while the document has coupons.
                    TxtPzaxBulto.Text = iClsDevuelveDts.DevuelveValor("top 1 num_piezas", "tblCupones", "where id_docto = " & CLng(TxtIdDocto.Text) & " and estatus = 1 order by id", "S")
                    txtTotalBultos.Text = iClsDevuelveDts.DevuelveValor("top 1 total_bult", "tblCupones", "where id_docto = " & CLng(TxtIdDocto.Text) & " and estatus = 1 order by id", "S")
                    TxtPzaxBulto.Enabled = FALSO
                Else
                    ' With an empty result the piece fields are reset and TxtPzaxBulto becomes
                    ' editable again through limpiar.
                    limpiar()
                    If DgvCupones.RowCount > NUMERO_CERO Then
                        For i As Integer = NUMERO_CERO To DgvCupones.Rows.Count - NUMERO_UNO
                            DgvCupones.Rows.Remove(DgvCupones.CurrentRow)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A00 is the value the console line above labels "BULTO". This unlocks A09 on every row whose
    ''' A00 equals bultoNum, so all rows of one bundle change together.
    ''' </summary>
    Private Sub bloqueoImpreso(bultoNum As Integer)
        For Each row As DataGridViewRow In Me.DgvCupones.Rows
            If row.Cells(A00).Value = bultoNum Then
                row.Cells(A09).ReadOnly = FALSO
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the document header, the piece fields, all five pickers' textboxes and the filter,
    ''' blanks the message area, puts focus on btnFolio, and then empties the grid.
    ''' </summary>
    Private Sub nuevo()
        Try
            TxtFolio.Clear()
            TxtIdDocto.Clear()
            TxtCodigoProducto.Clear()
            TxtIdProd.Clear()
            TxtNombreProducto.Clear()
            TxtTotalProducir.Clear()
            TxtPzaxBulto.Clear()
            ' TxtPzaxBulto is left disabled here; limpiar is the method that enables it again.
            TxtPzaxBulto.Enabled = NUMERO_CERO
            txtTotalBultos.Clear()
            txtFiltro.Clear()
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", TIPO_MENSAJE_MECENTA)
            txtCodProceso.Clear()
            txtIdProceso.Clear()
            txtCodActividad.Clear()
            txtIdActividad.Clear()
            txtCodTiempoImp.Clear()
            txtIdTiempoImp.Clear()
            txtNoCupones.Clear()
            txtMinutosImp.Clear()
            txtCodigoProcesoCE.Clear()
            txtIdProcesoCE.Clear()
            txtDescripcionProcesoCE.Clear()
            txtCodActExt.Clear()
            txtIdActExt.Clear()
            txtDescActExt.Clear()
            btnFolio.Focus()

            If DgvCupones.RowCount > NUMERO_NO_SE_ENCONTRO Then
                For i As Integer = NUMERO_CERO To DgvCupones.Rows.Count - NUMERO_UNO
                    DgvCupones.Rows.Remove(DgvCupones.CurrentRow)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each entry is an anonymous object whose Text is one column's header and whose Value is the
    ''' DataPropertyName of the column index paired with it, for example the header of column
    ''' NUMERO_CUATRO with the property of column NUMERO_DOS. DisplayMember "Text" shows the
    ''' headers.
    ''' </summary>
    Private Sub llena_combo_filter()
        Try
            cmbColumnas.Items.Clear()
            ' The grid must already have columns up to index ENTERO_TRECE; with fewer, the index
            ' throws and the Catch shows the message, leaving only the entries added before it.
            cmbColumnas.Items.Add(New With {.Text = DgvCupones.Columns(NUMERO_CUATRO).HeaderText.ToString.Trim(),
                             .Value = DgvCupones.Columns(NUMERO_DOS).DataPropertyName.Trim.ToString()})
            cmbColumnas.Items.Add(New With {.Text = DgvCupones.Columns(NUMERO_SEIS).HeaderText.ToString.Trim(),
                             .Value = DgvCupones.Columns(ENTERO_SIETE).DataPropertyName.Trim.ToString()})
            cmbColumnas.Items.Add(New With {.Text = DgvCupones.Columns(NUMERO_DIEZ).HeaderText.ToString.Trim(),
                             .Value = DgvCupones.Columns(ENTERO_ONCE).DataPropertyName.Trim.ToString()})
            cmbColumnas.Items.Add(New With {.Text = DgvCupones.Columns(NUMERO_DOCE).HeaderText.ToString.Trim(),
                             .Value = DgvCupones.Columns(ENTERO_TRECE).DataPropertyName.Trim.ToString()})
            cmbColumnas.DisplayMember = "Text"
            ' Selecting index zero makes the first header the default filter column every time the
            ' list is rebuilt.
            cmbColumnas.SelectedIndex = NUMERO_CERO
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llena_combo_tipo_cupon()
        ' ValueMember and DisplayMember are set before DataSource, so the bound list shows Descrip
        ' and returns Tipo as the value. The query takes distinct (Tipo, Descrip) pairs ordered by
        ' Tipo.
        Me.cbTipoCupon.Items.Clear()
        cbTipoCupon.ValueMember = "Tipo"
        cbTipoCupon.DisplayMember = "Descrip"
        cbTipoCupon.DataSource = iClsDevuelveDts.DevuelveDTS("distinct Tipo, Descrip", "tblEtiqueta", "Where 1=1 order by Tipo").Tables(NUMERO_CERO)
    End Sub

End Class
