' Maintains conversion factors between a product's administrative unit and its structure unit,
' stored as rows of the UNIDAD_CONVERSION table. On load, IniciaProceso queries the candidate
' products and the existing conversions, and terminaProceso binds both grids, then reloads the
' products without those that already have a conversion. Adding writes the factor for the selected
' product and removes that product from the left grid. Deleting removes the selected conversion
' and rebuilds both lists. The shared fields datCargados and filtrarProducto decide when selection
' and text events may update the other controls while data is being reloaded.
Imports Newtonsoft.Json.Linq
Public Class FrmIng08
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Load-stage flag: 0 while products are being bound, 1–2 while filtering, 3 while conversions
    ''' are bound or products are reloaded, 4 once everything is ready;
    ''' dgvProductos_SelectionChanged syncs the text boxes only at 4.
    ''' </summary>
    Dim datCargados As Byte = 0
    ''' <summary>
    ''' When False, typing in txtConProducto does not refilter the product grid; it is cleared when
    ''' code writes into that box and set again on GotFocus.
    ''' </summary>
    Dim filtrarProducto As Boolean = True
    Private WithEvents bsProductos As New BindingSource
    Private WithEvents bsConversiones As New BindingSource

    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the form when its window handle goes away, unless disposal is already in progress.
    ''' </summary>
    Private Sub FRMING08_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FRMING08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Controls stay blocked while both queries run and are unblocked at the end of
        ' terminaProceso, so this order must be kept.
        ICLSLlenaControl.BloqueaControl(Me)
        ICLSConfiguraControl.InicializaForm(Me, "Factor de conversión")
        tstEliminar.Enabled = True
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo")
        IniciaProceso()
        terminaProceso()
    End Sub

    ''' <summary>
    ''' Loads products whose base unit differs from their structure unit into bsProductos;
    ''' sCondicion is an extra SQL predicate that gets prefixed with " and ".
    ''' </summary>
    Private Sub CargarProductos(Optional ByVal sCondicion As String = "")
        Try
            Dim ds As New DataSet
            If sCondicion <> "" Then
                sCondicion = " and " & sCondicion
            End If

            ' The column and table names depend on which back-end system the connection targets,
            ' but every branch aliases them to the same names (codigop, nombrep, CIDPRODU01,
            ' CIDUNIDA01, UNIDAD) so the rest of the form can read any of them.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' ANOMBREU01 and ENOMBREU01 are selected as blank literals so the DataTable has
                ' writable columns that the loop below fills with unit names.
                ds = ICLSDevuelveDts.DevuelveDTS("DISTINCT " & _
                                       "M5.CCODIGOP01 AS codigop, " & _
                                       "M5.CNOMBREP01 AS nombrep, " & _
                                       "EP.COMP_MT, " & _
                                       "M5.CIDPRODU01, " & _
                                       "M5.CIDUNIDA01 AS CIDUNIDA01, " & _
                                       "EP.UNIDAD AS UNIDAD, " & _
                                       "'           ' AS ANOMBREU01, " & _
                                       "'                 ' AS ENOMBREU01" _
                                       , "ESTRUC_PRODUCTO EP, mgw10005 M5", _
                                           "WHERE M5.CIDPRODU01 = EP.IDPRODU01 AND (ALLTRIM(EP.COMP_MT) = '1' OR ALLTRIM(EP.COMP_MT) = '3' OR ALLTRIM(EP.COMP_MT) = '6') AND cidunida01!=unidad" _
                                       , 0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ds = ICLSDevuelveDts.DevuelveDTS("DISTINCT " & _
                                   "M5.CCODIGOPRODUCTO AS codigop," & _
                                   "M5.CNOMBREPRODUCTO AS nombrep," & _
                                   "EP.COMP_MT," & _
                                   "M5.CIDPRODUCTO as CIDPRODU01," & _
                                   "M5.CIDUNIDADBASE AS CIDUNIDA01, " & _
                                   "EP.UNIDAD AS UNIDAD ," & _
                                   "'           ' AS ANOMBREU01," & _
                                   "'                 ' AS ENOMBREU01" _
                                   , "ESTRUC_PRODUCTO EP, admProductos M5", _
                                   "WHERE M5.CIDPRODUCTO = EP.IDPRODU01 AND (RTRIM(LTRIM(EP.COMP_MT))='1' OR RTRIM(LTRIM(EP.COMP_MT))='3' OR RTRIM(LTRIM(EP.COMP_MT))='6') AND CIDUNIDADBASE!=unidad" & sCondicion _
                                   , 0)
            Else
                ds = ICLSDevuelveDts.DevuelveDTS("DISTINCT " & _
                                                                   "M5.ProductKey AS codigop," & _
                                                                   "M5.ProductName AS nombrep," & _
                                                                   "EP.COMP_MT," & _
                                                                   "M5.ProductID as CIDPRODU01," & _
                                                                   "(select ComboID from engRefCombo where CboGroupName = 'ProductUnits' and ItemValue = M5.Unit) AS CIDUNIDA01, " & _
                                                                   "EP.UNIDAD AS UNIDAD ," & _
                                                                   "'           ' AS ANOMBREU01," & _
                                                                   "'                 ' AS ENOMBREU01" _
                                                                   , "ESTRUC_PRODUCTO EP, orgProduct M5", _
                                                                       "WHERE M5.ProductID = EP.IDPRODU01 AND (RTRIM(LTRIM(EP.COMP_MT))='3' OR RTRIM(LTRIM(EP.COMP_MT))='6') AND (select ComboID from engRefCombo where CboGroupName = 'ProductUnits' and ItemValue = M5.Unit)!=EP.unidad" _
                                                                       , 2)
            End If
            ' Each row triggers two extra lookups, one for the name of the administrative unit
            ' (CIDUNIDA01) and one for the structure unit (UNIDAD); the trimmed names are then
            ' written into the placeholder columns.
            For Each data As DataRow In ds.Tables(0).Rows
                Dim unidad As String = data("UNIDAD")
                Dim idUnidad As String = data("CIDUNIDA01")
                Dim idUnidadA As String = ""
                Dim idUnidadE As String = ""
                ' AdminPAQ keeps unit names in MGW10026; every other system reads them from
                ' admUnidadesMedidaPeso.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    idUnidadA = Trim(ICLSDevuelveDts.DevuelveValor("CNOMBREU01", "MGW10026", "WHERE CIDUNIDAD = " & idUnidad, "S"))
                    idUnidadE = Trim(ICLSDevuelveDts.DevuelveValor("CNOMBREU01", "MGW10026", "WHERE CIDUNIDAD = " & unidad, "S"))
                Else
                    idUnidadA = Trim(ICLSDevuelveDts.DevuelveValor("CNOMBREUNIDAD", "admUnidadesMedidaPeso", "WHERE CIDUNIDAD = " & idUnidad, "S"))
                    idUnidadE = Trim(ICLSDevuelveDts.DevuelveValor("CNOMBREUNIDAD", "admUnidadesMedidaPeso", "WHERE CIDUNIDAD = " & unidad, "S"))
                End If
                data("ANOMBREU01") = idUnidadA
                data("ENOMBREU01") = idUnidadE
            Next
            ' Setting the data source here does not touch the grid; EnlazarGridProductos binds the
            ' grid to bsProductos.
            bsProductos.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' datCargados stays at 0 during binding, so SelectionChanged events raised by the rebind do
    ''' not overwrite the search box.
    ''' </summary>
    Private Sub EnlazarGridProductos()
        datCargados = 0
        Try
            dgvProductos.DataSource = bsProductos
            ' Only the code and name stay visible; the hidden ids and unit names are still read
            ' from CurrentRow by tstAgregar_Click and MostrarDatos.
            dgvProductos.Columns.Item("CIDPRODU01").Visible = False
            dgvProductos.Columns.Item("CIDUNIDA01").Visible = False
            dgvProductos.Columns.Item("UNIDAD").Visible = False
            dgvProductos.Columns.Item("ANOMBREU01").Visible = False
            dgvProductos.Columns.Item("ENOMBREU01").Visible = False
            dgvProductos.Columns.Item("COMP_MT").Visible = False
            If dgvProductos.Rows.Count > 0 Then
                ICLSLlenaControl.TrimDataGridView(dgvProductos)
                ' Shows the unit names of the row the grid selects first after binding.
                MostrarDatos(Trim(dgvProductos.CurrentRow.Cells.Item("ANOMBREU01").Value), Trim(dgvProductos.CurrentRow.Cells.Item("ENOMBREU01").Value))
            End If
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every saved conversion ordered by product code; column 0 (codigo) is later compared
    ''' against the product codes to exclude already-converted products.
    ''' </summary>
    Private Sub CargarDetalles()
        Try
            Dim ds = New DataSet
            ds = ICLSDevuelveDts.DevuelveDTS("" & _
                                             "CODIGOP AS codigo, NOMBREP AS mp, UENOM AS estruc, UANOM AS admin, FACTCONV AS fac, UIDESTRUC, UIDADMIN, IDENT", _
                                             "UNIDAD_CONVERSION", _
                                             "ORDER BY codigo", 1)
            ' The grid is unbound before the source is replaced, and EnlazarGridConversiones binds
            ' it again and re-hides the id columns.
            dgvConversiones.DataSource = Nothing
            bsConversiones.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the conversions grid and hides its id columns; IDENT stays available for the delete
    ''' statement.
    ''' </summary>
    Private Sub EnlazarGridConversiones()
        datCargados = 3
        Try
            dgvConversiones.DataSource = bsConversiones
            dgvConversiones.Columns.Item("UIDESTRUC").Visible = False
            dgvConversiones.Columns.Item("UIDADMIN").Visible = False
            dgvConversiones.Columns.Item("IDENT").Visible = False
            If dgvConversiones.Rows.Count > 0 Then
                ICLSLlenaControl.TrimDataGridView(dgvConversiones)
            End If
            datCargados = 4
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

    Private Sub tstEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstEliminar.Click
        Try
            Dim result As DialogResult
            If dgvConversiones.Rows.Count > 0 Then
                ' Nothing is deleted unless the user answers Yes.
                result = MessageBox.Show("¿Desea eliminar el factor de conversión? ", "LORLEREL i® Producción", MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 3)
                    ' Deletes the conversion in the currently selected row of the conversions
                    ' grid, found by its IDENT.
                    ICLSManttoTablas.operacion("" & _
                                               "DELETE FROM UNIDAD_CONVERSION " & _
                                               "WHERE IDENT=" & Trim(dgvConversiones.CurrentRow.Cells("IDENT").Value))
                    CargarDetalles()
                    EnlazarGridConversiones()
                    ' EnlazarGridConversiones has just set datCargados to 4; it is lowered back to
                    ' 3 so the product reload below does not fire the selection sync, and it
                    ' returns to 4 at the end.
                    datCargados = 3
                    Dim filtro As String = ""
                    If dgvConversiones.Rows.Count > 0 Then
                        ' Builds a quoted, comma-separated list of the remaining conversion codes,
                        ' e.g. codes A1 and B'2 give 'A1','B''2', after which the trailing comma
                        ' is cut and the list becomes CCODIGOP01 not in('A1','B''2') for AdminPAQ.
                        For index = 0 To dgvConversiones.Rows.Count - 1
                            filtro = filtro & "'" & TextoSql(dgvConversiones(0, index).Value) & "'" & ","
                        Next
                    End If

                    If filtro <> "" Then
                        filtro = filtro.Substring(0, filtro.Length - 1)
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            filtro = "CCODIGOP01 not in(" & filtro & ")"
                        Else
                            filtro = "CCODIGOPRODUCTO not in(" & filtro & ")"
                        End If
                    End If
                    ' Reloading with the exclusion list makes the product whose conversion was
                    ' just deleted show up again as a candidate.
                    CargarProductos(filtro)
                    EnlazarGridProductos()
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar")
                    datCargados = 4
                End If
            Else
                MsgBox("No hay elementos a eliminar", vbInformation, "LORLEREL i Producción")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the typed factor for the selected product: it updates or inserts the UNIDAD_CONVERSION
    ''' row, then removes the product from the candidate list and refreshes the conversions grid.
    ''' </summary>
    Private Sub tstAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAgregar.Click
        Try
            Dim idProducto As String
            If dgvProductos.Rows.Count = 0 Then
                MsgBox("No existen productos para realizar la operación", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Reads the product's stock-control value by code; idProducto is not used anywhere
            ' later in this method.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                idProducto = ICLSDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & TextoSql(dgvProductos.CurrentRow.Cells.Item("codigop").Value) & "'", "I")
            Else
                idProducto = ICLSDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TextoSql(dgvProductos.CurrentRow.Cells.Item("codigop").Value) & "'", "I")
            End If
            If dgvProductos.RowCount > 0 Then
                Dim fac As Decimal = 0
                ' Empty text and a lone "." are skipped because CDec would throw on them; they are
                ' treated as 0 and the user is asked for a factor.
                If txtFacConv.Text <> "" And txtFacConv.Text <> "." Then
                    fac = CDec(txtFacConv.Text)
                End If
                If fac = 0 Then
                    txtFacConv.Text = ""
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de teclear el Factor de Conversión")
                    txtFacConv.Focus()
                Else

                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 3)
                    ICLSLlenaControl.BloqueaControl(Me)
                    ' Keeps SelectionChanged from overwriting the search box while rows are
                    ' deleted and the grids rebound.
                    datCargados = 0
                    Dim idpProduct As String = Trim(dgvProductos.CurrentRow.Cells.Item("CIDPRODU01").Value)
                    Dim unid As String = Trim(dgvProductos.CurrentRow.Cells.Item("UNIDAD").Value)
                    Dim idUnid As String = Trim(dgvProductos.CurrentRow.Cells.Item("CIDUNIDA01").Value)
                    Dim codPrincipal As String = Trim(dgvProductos.CurrentRow.Cells.Item("codigop").Value)
                    Dim nomPrincipal As String = Trim(dgvProductos.CurrentRow.Cells.Item("nombrep").Value)
                    Dim facP As String = Trim(txtFacConv.Text)
                    Dim nomUEstruc As String = Trim(dgvProductos.CurrentRow.Cells.Item("ENOMBREU01").Value)
                    Dim nomUAdmin As String = Trim(dgvProductos.CurrentRow.Cells.Item("ANOMBREU01").Value)
                    Dim ident As String = ""

                    ' Looks up an existing conversion for this product id; the result comes back
                    ' as text.
                    ident = Trim(ICLSDevuelveDts.DevuelveValor("IDENT", "UNIDAD_CONVERSION", " WHERE CIDPRODU01 = " & idpProduct, "S"))

                    ' The UPDATE branch runs whenever the lookup does not return the text "NULL",
                    ' an empty result included; the INSERT runs only when the text is exactly
                    ' "NULL".
                    If ident <> "NULL" Or ident = "" Then
                        ICLSManttoTablas.operacion("" & _
                                         "UPDATE UNIDAD_CONVERSION SET FACTCONV = " & facP & " WHERE CIDPRODU01 = " & idpProduct)
                    Else
                        ' Text values have their single quotes doubled; the ids, unit ids and
                        ' factor are inserted as unquoted numeric literals.
                        ICLSManttoTablas.operacion("" & _
                                          "INSERT INTO UNIDAD_CONVERSION " & _
                                          "(CIDPRODU01, CODIGOP, NOMBREP, UENOM, UANOM, FACTCONV, UIDESTRUC, UIDADMIN) " & _
                                          "VALUES (" & idpProduct & ", '" & codPrincipal.Replace("'", "''") & "', '" & nomPrincipal.Replace("'", "''") & "', '" & nomUEstruc.Replace("'", "''") & "', '" & nomUAdmin.Replace("'", "''") & "', " & facP & ", " & unid & ", " & idUnid & ")")
                    End If
                    ' "0" is the resting value that FrmIng08_FormClosing treats as no pending
                    ' input.
                    txtFacConv.Text = "0"
                    ' Deleting the bound DataRowView drops the product from the in-memory table,
                    ' so the grid no longer lists it and no requery is needed.
                    CType(dgvProductos.CurrentRow.DataBoundItem, DataRowView).Delete()
                    CargarDetalles()
                    EnlazarGridConversiones()
                    txtConProducto.Focus()
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar")
                    datCargados = 4
                    ICLSLlenaControl.BloqueaControl(Me, False)
                    txtConProducto.Clear()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtConProducto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConProducto.GotFocus
        filtrarProducto = True
    End Sub

    Private Sub txtConProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConProducto.KeyPress
        ' Enter acts as Tab, so LostFocus fires and the box receives the selected product's name.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtConProducto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConProducto.LostFocus
        ' Only runs with more than one row; filtrarProducto is switched off first so writing the
        ' name (column 1, nombrep) does not refilter the grid on it.
        If dgvProductos.Rows.Count > 1 Then
            filtrarProducto = False
            txtConProducto.Text = Trim(dgvProductos.CurrentRow.Cells.Item(1).Value)
        End If
    End Sub

    ''' <summary>
    ''' Filters the product grid by code or name as the user types and shows the unit names of the
    ''' first match, or clears them when nothing matches.
    ''' </summary>
    Private Sub txtConProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConProducto.TextChanged
        If filtrarProducto Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

            datCargados = 1
            Dim filtro As String = ""

            ' A row filter expression for the binding source: with text "ab" it becomes codigop
            ' like '%ab%' Or nombrep like '%ab%'.
            filtro = "codigop like '%" & txtConProducto.Text & "%' Or nombrep like '%" & txtConProducto.Text & "%'"

            FiltrarDGV(filtro, dgvProductos, bsProductos)

            If dgvProductos.Rows.Count > 0 Then
                dgvProductos.Rows(0).Selected = True
                MostrarDatos(Trim(dgvProductos.CurrentRow.Cells.Item("ANOMBREU01").Value), Trim(dgvProductos.CurrentRow.Cells.Item("ENOMBREU01").Value))
            Else
                MostrarDatos("", "")
            End If
            datCargados = 2
        End If
    End Sub

    ''' <summary>
    ''' The filter is applied on the binding source, then the grid is pointed at the source's
    ''' underlying data; any error in the filter expression is shown in a message box.
    ''' </summary>
    Private Sub FiltrarDGV(ByVal filtro As String, ByRef GridV As DataGridView, ByRef bs As BindingSource)
        Try
            bs.Filter = filtro
            GridV.DataSource = bs.DataSource
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change resets the factor to "0" and disables delete; the search box and unit
    ''' names are synced only after loading has finished (datCargados = 4).
    ''' </summary>
    Private Sub dgvProductos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvProductos.SelectionChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        txtFacConv.Text = "0"
        If datCargados = 4 Then
            If dgvProductos.RowCount > 0 Then
                txtConProducto.Text = Trim(dgvProductos.CurrentRow.Cells.Item("codigop").Value)
                MostrarDatos(Trim(dgvProductos.CurrentRow.Cells.Item("ANOMBREU01").Value), Trim(dgvProductos.CurrentRow.Cells.Item("ENOMBREU01").Value))
            End If
        End If
        ' Delete is enabled again only by clicking a cell in the conversions grid, so it always
        ' acts on a conversion the user has just picked.
        tstEliminar.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the administrative and structure unit names of the current product in their text
    ''' boxes.
    ''' </summary>
    Private Sub MostrarDatos(ByVal uAdmin As String, ByVal uEstruc As String)
        Dim result As New Dictionary(Of Object, Object)
        txtUAdmin.Text = uAdmin
        txtUEstruc.Text = uEstruc
    End Sub

    Private Sub txtFacConv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFacConv.KeyPress
        ' Reads the allowed number of decimals from the configuration table on every key press and
        ' passes it to Numeros with a maximum length of 19.
        Dim decimales As Integer = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=26 AND ctipodoc=120", "S").Trim
        ICLSLlenaControl.Numeros(e, txtFacConv, 19, decimales)
    End Sub

    Private Sub txtFacConv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacConv.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
    End Sub

#Region "BackgroundWorker1"
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub
#End Region

    ''' <summary>
    ''' Runs both queries without touching the grids; terminaProceso must follow to bind them.
    ''' </summary>
    Private Sub IniciaProceso()
        CargarProductos("")
        CargarDetalles()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Binds both grids, unblocks the form, then collects the codes of products that already have a
    ''' conversion and reloads the products without them.
    ''' </summary>
    Private Sub terminaProceso()
        EnlazarGridProductos()
        EnlazarGridConversiones()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ICLSLlenaControl.BloqueaControl(Me, False)
        txtConProducto.Focus()
        Dim filtro As String = ""
        For x = 0 To dgvProductos.Rows.Count - 1
            For y = 0 To dgvConversiones.Rows.Count - 1
                ' Column 0 is codigop in the products grid and codigo in the conversions grid; the
                ' inner loop stops at the first match so each product code is added at most once.
                If dgvConversiones(0, y).Value = dgvProductos(0, x).Value Then
                    filtro = filtro & "'" & TextoSql(dgvProductos(0, x).Value) & "'" & ","
                    Exit For
                End If
            Next
        Next

        If filtro <> "" Then
            filtro = filtro.Substring(0, filtro.Length - 1)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                filtro = "CCODIGOP01 not in(" & filtro & ")"
            Else
                filtro = "CCODIGOPRODUCTO not in(" & filtro & ")"
            End If
            ' Prevents the search box from filtering while the product list is rebuilt.
            filtrarProducto = False
            CargarProductos(filtro)
            EnlazarGridProductos()
        End If
        ' Selects the unit names of whichever product is current after any reload.
        If dgvProductos.Rows.Count > 0 Then
            ICLSLlenaControl.TrimDataGridView(dgvProductos)
            MostrarDatos(Trim(dgvProductos.CurrentRow.Cells.Item("ANOMBREU01").Value), Trim(dgvProductos.CurrentRow.Cells.Item("ENOMBREU01").Value))
        End If
    End Sub

    Private Sub FrmIng08_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can be placed inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; Nothing is converted to an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Asks for confirmation when the search box has text or the factor is anything other than "0",
    ''' an empty box included; answering No cancels the close.
    ''' </summary>
    Private Sub FrmIng08_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim respuesta As Boolean = False
        If txtConProducto.Text <> "" Then
            respuesta = True
        ElseIf txtFacConv.Text <> "0" Then
            respuesta = True
        ElseIf txtFacConv.Text = "" Then
            respuesta = True
        End If
        If respuesta Then
            Dim Opcion As MsgBoxResult = MsgBox("¿Deseas salir del módulo sin guardar cambios?", +MsgBoxStyle.YesNo)
            If Opcion = MsgBoxResult.No Then
                ' The integer 1 is converted to True, which keeps the form open.
                e.Cancel = 1
            End If
        End If
    End Sub

    Private Sub dgvConversiones_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvConversiones.SelectionChanged

    End Sub

    ''' <summary>
    ''' A click on a conversion is what enables delete; see dgvProductos_SelectionChanged, which
    ''' disables it.
    ''' </summary>
    Private Sub dgvConversiones_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvConversiones.CellClick
        tstEliminar.Enabled = True
    End Sub

End Class
