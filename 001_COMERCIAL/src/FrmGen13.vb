''' <summary>
''' Looks up a production order and shows its planned products, the planning rows of the chosen
''' product, a date for that product and the mold and machine assigned to each row. Three background
''' workers split the work. Worker 3 loads the whole mold/machine table once when the form loads.
''' Worker 1 runs when an order number is entered and fills the product combo. Worker 2 runs when a
''' product is picked and fills the grid and the date label. Shared fields carry state between
''' steps: the combo handler sets CPRODUCTO and sFolio before worker 2 starts, and the grid handler
''' sets CIDENT and CPROD before MoldeMaquina filters dtMDMQ; the form stays locked from each
''' worker's start until its completion handler.
''' </summary>
Public Class FrmGen13
    Private ICLSLlenaControl As New CLSLlenaControl
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private ICLSDevuelveDts As New CLSdevuelveDts
    Dim dtOrdenProd As New DataTable
    Dim dtÓrdenesProd As New DataTable
    Dim dtÓrdenesProdRec As New DataTable
    ''' <summary>
    ''' Filled once by worker 3, then filtered in memory by MoldeMaquina on every grid selection
    ''' instead of querying again.
    ''' </summary>
    Dim dtMDMQ As DataTable
    Dim OrdenP As String = ""
    Dim CIDENT As String = ""
    Dim CPROD As String = ""
    Dim rutactual As String = ""
    Dim rutatemp As String = ""
    Dim filas() As DataRow
    ''' <summary>
    ''' Written by worker 2 and read by its completion handler to decide what lblFE shows.
    ''' </summary>
    Dim Fecha As Date
    Dim CPRODUCTO As String = ""
    Dim sFolio As String = ""

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Try
            ' The workers are disposed before the form itself, which is then closed.
            Me.BackgroundWorker1.Dispose()
            Me.BackgroundWorker2.Dispose()
            Me.BackgroundWorker3.Dispose()
            Me.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmGen13_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'ruta que se envio
            rutactual = FrmPrincipal.PRutaEmpresa

            ' Parsed as (sTipoSistema = "AdminPAQ") = True, so it is simply true for AdminPAQ.
            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                ' Keeps the text before the last backslash: with rutactual "C:\Emp\Demo",
                ' LastIndexOf returns 6 and Mid(…, 1, 6) yields "C:\Emp". The backslash is dropped
                ' because Mid is 1-based while LastIndexOf is 0-based.
                rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
            Else
                rutatemp = "CompaWAdmin"
            End If

            'inicio conecction
            OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
            'configuracion del form

            ICLSConfiguraControl.InicializaForm(Me, "Calendario de producción por pedidos")
            ' The form is locked until the mold/machine table is loaded, so no order can be
            ' entered before MoldeMaquina has data; the completion handler unlocks it.
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 0)
            ICLSLlenaControl.BloqueaControl(Me, True)
            Me.BackgroundWorker3.RunWorkerAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Try

            ' The inner joins keep only plan rows that have both a machine and a mold. IDENT and
            ' IDPRODU01 are the keys MoldeMaquina filters on.
            dtMDMQ = ICLSDevuelveDts.DevuelveDTS("PP.IDENT, PP.IDPRODU01, PP.MAQUINA, MQ.NOMBRE, PP.MOLDE, MD.NOMBRE AS NOMBRE_MD, MD.N_CAV",
                                                 " PLANEA_PRODUCCION PP INNER JOIN MAQUINAS MQ ON PP.MAQUINA=MQ.CLAVE INNER JOIN  MOLDES MD ON PP.MOLDE=MD.CODIGO_M",
                                                 "",
                                                 Auxiliar).Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 2)
        ICLSLlenaControl.BloqueaControl(Me, False)
        ' The order box gets focus because it is the user's next step.
        Me.txtPedido.Focus()
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Try
            ' Reset so that a failed date lookup leaves Nothing (Date.MinValue). That value is
            ' always earlier than the picker date, so the label then shows the placeholder.
            Fecha = Nothing
            ' Clone copies only the schema, so if the query throws, the grid is bound to an empty
            ' table with the same columns.
            dtÓrdenesProd = dtÓrdenesProd.Clone
            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                ' The argument is the order text from txtPedido; CLng makes it a number in the
                ' WHERE clause, and non-numeric text throws into the Catch. Rows are limited to
                ' sections up to 2 and the folio chosen in the combo, sorted by sufijo. The
                ' select-list order fixes grid columns 7 and 8 (ident, cidprodu01), which the
                ' selection handler reads by index.
                dtÓrdenesProd = ICLSDevuelveDts.DevuelveDTS(" M5.CCODIGOP01 AS Codigo, PP.CNOMBREP01 AS Nombre, PP.FINICIAL AS FechaI, PP.TINICIAL AS TurnoI, PP.FFINAL AS FechaF, PP.TFINAL AS TurnoF, PP.IDENT as ident, M5.CIDPRODU01  as cidprodu01, PP.sufijo SUFIJO",
                                                            " PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON PP.IDPRODU01=M5.CIDPRODU01 ",
                                                            " WHERE PP.ORDEN=" & CLng(CStr(e.Argument)).ToString & " AND PP.SECCION<=2 AND FOLIO='" & sFolio.Replace("'", "''") & "' ORDER BY PP.sufijo ASC",
                                                            Unidades_Producción).Tables(0)
            Else

                ' Same query against admProductos. The aliases match the AdminPAQ branch, so all
                ' later code reads both results the same way.
                dtÓrdenesProd = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO AS Codigo,PP.CNOMBREP01 AS Nombre,PP.FINICIAL AS FechaI, PP.TINICIAL AS TurnoI,PP.FFINAL AS FechaF,PP.TFINAL AS TurnoF,PP.IDENT as ident,M5.CIDPRODUCTO as cidprodu01, PP.sufijo SUFIJO",
                                                                "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON PP.IDPRODU01=M5.CIDPRODUCTO",
                                                                "WHERE PP.ORDEN=" & CLng(CStr(e.Argument)).ToString & " AND PP.SECCION<=2 AND FOLIO='" & sFolio.Replace("'", "''") & "' ORDER BY PP.sufijo ASC",
                                                                CALENDARIO1).Tables(0)
            End If

            ' Reads the date for the selected product (CPRODUCTO, set by the combo handler) within
            ' this order and folio.
            Fecha = CType(ICLSDevuelveDts.DevuelveValor(" CFECHAEX01 ", " PLANEA_PRODUCCION ", " WHERE IDPRODU01=" & CPRODUCTO & " AND ORDEN=" & CLng(CStr(e.Argument)).ToString & " AND FOLIO='" & sFolio.Replace("'", "''") & "'", "S"), Date)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            ' Binding happens here on the UI thread, not in DoWork.
            dgvÓrdenesP.DataSource = dtÓrdenesProd

            ICLSLlenaControl.TrimDataGridView(dgvÓrdenesP)
            'acomodo el formato de los datos
            If dgvÓrdenesP.RowCount > 0 Then
                ' The loop uses the grid's row count to index the table, which relies on the grid
                ' showing the table's rows in their original order.
                For row = 0 To dgvÓrdenesP.RowCount - 1
                    ' A date that prints as 30/12/1899 midnight is treated as no date and blanked.
                    ' The match is made on the string form, so it depends on the current culture's
                    ' date format.
                    If dtÓrdenesProd.Rows(row)("FechaI").ToString = "30/12/1899 12:00:00 a.m." Then
                        dtÓrdenesProd.Rows(row)("FechaI") = DBNull.Value
                    End If
                    If dtÓrdenesProd.Rows(row)("FechaF").ToString = "30/12/1899 12:00:00 a.m." Then
                        dtÓrdenesProd.Rows(row)("FechaF") = DBNull.Value
                    End If
                Next
            End If
            'acomodo los datos de cada columna
            AcomodaColumnas()

            Dim FechaV As Date
            FechaV = DTPFV.Value

            ' "Fecha < FechaV = False" means Fecha >= FechaV. With the picker at 10/05 and Fecha
            ' 12/05 the date is shown; with Fecha 08/05 or Nothing, the placeholder is shown.
            If Fecha < FechaV = False Then
                lblFE.Text = ""
                lblFE.Text = CStr(Fecha)
            Else
                lblFE.Text = ""
                lblFE.Text = "__/__/____"
            End If

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
            ICLSLlenaControl.BloqueaControl(Me, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvÓrdenesP_SelectionChanged(sender As Object, e As EventArgs) Handles dgvÓrdenesP.SelectionChanged
        Try
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
            LimpiarCampos()

            If dgvÓrdenesP.CurrentRow IsNot Nothing Then
                ' Indexes 7 and 8 are the ident and cidprodu01 columns from worker 2's select
                ' list; reordering that list breaks this lookup.
                CIDENT = dgvÓrdenesP.Item(7, dgvÓrdenesP.CurrentRow.Index).Value.ToString.Trim
                CPROD = dgvÓrdenesP.Item(8, dgvÓrdenesP.CurrentRow.Index).Value.ToString.Trim

                MoldeMaquina()
            End If
            ' Headers are reapplied because each rebinding can reset them.
            AcomodaColumnas()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MoldeMaquina()

        ' Index 0 is the placeholder row added by LLenaProductos, so the lookup runs only for a
        ' real product.
        If cbOrdenProd.SelectedIndex > 0 Then
            Try

                Dim rows() As DataRow
                Dim rowc As Integer
                rowc = dtMDMQ.Rows.Count
                ' The filter values are unquoted, so CIDENT and CPROD must be numeric text. Column
                ' names in DataTable.Select ignore case, so ident matches IDENT. Only the first
                ' matching row is used below.
                rows = dtMDMQ.Select("ident=" & CIDENT & " AND idprodu01=" & CPROD)

                If rows.Count > 0 Then

                    txtoperacion.Text = rows(0).Item("molde").ToString.Trim
                    ' The cavity count from the mold is appended after the mold name.
                    txtoper.Text = rows(0).Item("nombre_md").ToString.Trim & "-->Unidades de Procucción  " & rows(0).Item("n_cav").ToString.Trim
                    txtcentrot.Text = rows(0).Item("maquina").ToString.Trim
                    txtcentro.Text = rows(0).Item("nombre").ToString.Trim
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto se encuentra asignado", 3)
                Else
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto no se encuentra asignado", 10)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub AcomodaColumnas()
        Try
            ' The grid has no columns before its first binding; exiting here keeps indexes 0–5
            ' from throwing.
            If dgvÓrdenesP.ColumnCount = 0 Then Exit Sub
            dgvÓrdenesP.Columns(0).HeaderText = "Codigo"
            dgvÓrdenesP.Columns(1).HeaderText = "Nombre"
            dgvÓrdenesP.Columns(2).HeaderText = "Fecha I"
            dgvÓrdenesP.Columns(3).HeaderText = "Ciclo I"
            dgvÓrdenesP.Columns(4).HeaderText = "Fecha F"
            dgvÓrdenesP.Columns(5).HeaderText = "Ciclo F"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtPedido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPedido.KeyPress
        Try
            Dim valor As Short
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes)

            ' SoloNumeros returns 0 for any key to reject, and setting Handled then drops the
            ' character.
            valor = Asc(e.KeyChar)
            valor = SoloNumeros(valor)
            If valor = 0 Then
                e.Handled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Function SoloNumeros(ByVal Keyascii As Short) As Short
        Try
            ' Digits keep their code. Backspace (8) and Ctrl+V (22) are then let through as well.
            ' For example, 'a' (97) gives 0 and is blocked, while '5' (53) passes.
            If InStr("1234567890", Chr(Keyascii)) = 0 Then
                SoloNumeros = 0
            Else
                SoloNumeros = Keyascii
            End If
            Select Case Keyascii
                Case 8   'retroceso
                    SoloNumeros = Keyascii
                Case 22   'pegado
                    SoloNumeros = Keyascii
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try


            ' Lists only top-level products (padre='0') of the order; the display text is the
            ' product code followed by the folio.
            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                dtOrdenProd = ICLSDevuelveDts.DevuelveDTS(" idprodu01, LTRIM(CCODIGOP01)+ LTRIM(folio)  as producto ",
                                                          " mgw10005 m5 INNER JOIN planea_produccion pp ON m5.CIDPRODU01=pp.idprodu01 ",
                                                          " WHERE  pp.padre='0' AND pp.orden=" & CLng(CStr(e.Argument)).ToString,
                                                          Calendario_Prod).Tables(0)
            Else
                ' DISTINCT drops repeated product/folio pairs. The folio column is read back from
                ' the selected item by the combo handler.
                dtOrdenProd = ICLSDevuelveDts.DevuelveDTS(" DISTINCT idprodu01, LTRIM(m5.CCODIGOPRODUCTO)+ LTRIM(folio)  as producto, folio ",
                                                          " admProductos m5 INNER JOIN planea_produccion pp ON m5.CIDPRODUCTO=pp.idprodu01 ",
                                                          " WHERE  pp.padre='0' AND pp.orden=" & CLng(CStr(e.Argument)).ToString,
                                                          CALENDARIO1).Tables(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LLenaProductos()
            AcomodaColumnas()

            ' The placeholder row is always present, so a count of 1 means the order returned no
            ' products.
            If cbOrdenProd.Items.Count > 1 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Seleccione una orden de producción", 5)
                ICLSLlenaControl.BloqueaControl(Me, False)
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Folio no encontrado", 2)
                ICLSLlenaControl.BloqueaControl(Me, False)
                txtPedido.Text = ""
                txtPedido.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LLenaProductos()
        Try

            ' A placeholder row is put at index 0. The selection handlers skip index 0, so its
            ' idprodu01 value is never used for a lookup.
            Dim dtRow As DataRow = dtOrdenProd.NewRow
            dtRow("producto") = "Seleccione una opción."
            dtRow("idprodu01") = "1"
            dtOrdenProd.Rows.InsertAt(dtRow, 0)
            cbOrdenProd.DataSource = dtOrdenProd
            cbOrdenProd.DisplayMember = "producto"
            cbOrdenProd.ValueMember = "idprodu01"
            ' Sorting stays off so the placeholder remains first.
            cbOrdenProd.Sorted = False
            ' With nothing selected, the value-changed handler takes its else branch and blanks
            ' the grid.
            cbOrdenProd.SelectedIndex = -1

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtPedido_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPedido.KeyDown
        Try

            Dim dtÓrdenesProd2 As New DataTable
            dtÓrdenesProd2 = Nothing

            ' Backspace or Delete resets the whole lookup: combo, mold/machine fields, date label
            ' and grid.
            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
                If cbOrdenProd.Items.Count > 0 Then
                    ICLSLlenaControl.LimpiaCombo(cbOrdenProd, dtOrdenProd)
                End If
                LimpiarCampos()
                lblFE.Text = "__/__/____"
                dtÓrdenesProd.Clear()
                dgvÓrdenesP.DataSource = dtÓrdenesProd

            ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                ' "Text > """ holds for any non-empty text, so this starts the search whenever the
                ' box has content.
                If txtPedido.Text > "" Or txtPedido.Text <> Nothing Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 9)
                    ICLSLlenaControl.BloqueaControl(Me, True)
                    Me.BackgroundWorker1.RunWorkerAsync(txtPedido.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LimpiarCampos()
        Try

            ' Fields are cleared only when the grid has rows.
            If dgvÓrdenesP.RowCount > 0 Then
                txtcentro.Text = ""
                txtcentrot.Text = ""
                txtoper.Text = ""
                txtoperacion.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cbOrdenProd_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbOrdenProd.SelectedValueChanged
        ' This local shadows the field of the same name. It clones the current grid schema and is
        ' used only to blank the grid.
        Dim dtÓrdenesProdRec As DataTable = dtÓrdenesProd.Clone

        Try
            ' Index 0 is the placeholder and -1 means no selection; both fall through to clearing
            ' the grid.
            If cbOrdenProd.Items.Count > 0 And cbOrdenProd.SelectedIndex > 0 Then

                ' CPRODUCTO is used by worker 2's date query, so it must be set before that worker
                ' starts.
                CPRODUCTO = cbOrdenProd.SelectedValue.ToString.Trim

                If cbOrdenProd.Items.Count > 1 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 8)
                    ICLSLlenaControl.BloqueaControl(Me, True)
                    LimpiarCampos()
                    OrdenP = cbOrdenProd.SelectedValue.ToString.Trim
                    ' The folio is the chosen row's own, whatever its length (the shown text is code followed by folio).
                    sFolio = CType(cbOrdenProd.SelectedItem, DataRowView)("folio").ToString.Trim

                    ' Worker 2 receives the order text again; the product and folio reach it
                    ' through CPRODUCTO and sFolio.
                    Me.BackgroundWorker2.RunWorkerAsync(txtPedido.Text.Trim)
                Else
                    If txtPedido.Text = "" And cbOrdenProd.Items.Count > 0 Then
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Escriba la orden de produccion y seleccione el producto", 6)
                    End If
                End If
            Else

                ' The grid is bound to an empty clone so the columns stay while the rows
                ' disappear.
                dtÓrdenesProdRec.Clear()
                dgvÓrdenesP.DataSource = dtÓrdenesProdRec
                lblFE.Text = "__/__/____"

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
