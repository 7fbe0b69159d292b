' Posts the production-entry document built in DgvEntradas, and handles the form's grid and
' toolbar events around it. Entradas saves a transaction, opens the SDK session, creates the
' higher-level document and closes the session. Only when the returned code is 0 does it run the
' follow-up updates: layer rows, lot totals, sacarMp's accumulation of Ent_prod on child planning
' rows, and characteristic balances. It relies on form-wide state set elsewhere (tipoMovimiento,
' lstCapas, lstCaracteristicas, and sTipoSistema, which picks between two table schemas). The
' dgvComponente handlers validate and commit the edits that tsbGenera_Click later reads.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns the code from documentoAltonivel, where 0 means the document was created;
    ''' tsbGenera_Click relies on that. If an exception is caught before the return value is
    ''' assigned, the function returns Integer's default of 0.
    ''' </summary>
    Private Function Entradas() As Integer
        Try
            Dim iFolioDocto As Long
            Dim iIdOrden As Integer
            Dim CodConc As String = sCodConE
            Dim fechamovs As Date = dtpfechaMov.Value
            ' tipoMovimiento must be set before sacarMp and the characteristic loop run, because
            ' both branch on it.
            tipoMovimiento = "Entrada" 'Pasamos el tipo de movimiento a una variable global
            CodConc = Trim(CodConc)
            ' The two SDK calls take the date in different orders: this one day-first,
            ' documentoAltonivel month-first. Keep each format with its call.
            iclsFuncionesSDK.guardarTransaccion(fechamovs.ToString("dd/MM/yyyy"), CodConc, DgvEntradas, "Produccion", numalmacen, "(Ninguno)", "", 1, 0, 1, "", 0, 0, tipoMovimiento, "PT", 1, "")
            ' The highest iddocto in transacciodocto becomes the order id passed to
            ' documentoAltonivel, so this read has to come right after guardarTransaccion.
            iIdOrden = iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim()

            ' iniciaSDK and terminaSDK bracket documentoAltonivel. The later database work uses
            ' iclsManttoTablas and iclsDevuelveDts, so it runs after the session is closed.
            iclsFuncionesSDK.iniciaSDK()
            iFolioDocto = iclsFuncionesSDK.documentoAltonivel(fechamovs.ToString("MM/dd/yyyy"), CodConc, DgvEntradas, "Produccion", numalmacen, "(Ninguno)", "", 1, 1, 0, "", 0, 1, iIdOrden, 1, "", 1, Tipo_Docto.Traslado, 1)

            iclsFuncionesSDK.terminaSDK()

            ' Only a 0 result runs the follow-up updates. Results 5 and 6 offer a retry by
            ' re-enabling Guardar. Any other value leaves the buttons as they are.
            If iFolioDocto = 0 Then
                ' Each pending layer is recorded against its production order. Single quotes are
                ' doubled so the order text stays inside its literal. The list is then emptied so
                ' the next posting cannot insert the same layers again.
                If lstCapas.Count > 0 Then
                    For Each objcapa In lstCapas
                        iclsManttoTablas.operacion("insert into tblcapamov(ordprod,cidcapa)values('" & Replace(objcapa.sOrdProd, "'", "''") & "'," & objcapa.iIdCapas & ")")
                    Next
                    lstCapas.Clear()
                End If
                'Calculamos el acumulado del lote
                iclsFuncionesSDK.AcumuladoExistencias(Me.DgvEntradas)

                'Calculamos la entrada de materia prima
                sacarMp()
                ' Each lstCaracteristicas entry is a set of segments separated by "-". Its first
                ' segment is matched against the grid, and every segment is a comma list whose
                ' third field is the characteristic value mnemonic used in the lookups.
                For x As Integer = 0 To lstCaracteristicas.Count - 1

                    Dim sCodigo As String = lstCaracteristicas.Item(x)
                    Dim SRegistro() As String
                    SRegistro = sCodigo.Split(CChar("-"))
                    Dim iposent As String = ""
                    Dim siddocto As String = ""
                    ' The scan stops one row before the grid's last row and keeps the first match
                    ' only.
                    For r As Integer = 0 To Me.DgvEntradas.RowCount - 2
                        If Me.DgvEntradas.Item(numalmacen, r).Value = SRegistro(0) Then
                            iposent = Me.DgvEntradas.Item(0, r).Value
                            siddocto = Me.DgvEntradas.Item(1, r).Value

                            Exit For
                        End If
                    Next

                    For d As Integer = 0 To SRegistro.Length - 1

                        Dim scodvarc As String = SRegistro(d)
                        Dim registro() As String
                        registro = scodvarc.Split(CChar(","))
                        Dim producto As String
                        Dim saldo As Double
                        Dim icidvalor As String
                        ' Both branches do the same thing on different schemas. They find the
                        ' characteristic value id from the mnemonic, find the child product with
                        ' that value under siddocto, read the extra-amount field of that product's
                        ' movement linked to the planning row, and then adjust it and write it
                        ' back.
                        If sTipoSistema = "AdminPAQ" Then


                            icidvalor = iclsDevuelveDts.DevuelveValor("cidvalor01", "mgw10022", "WHERE cnemocar01='" & Replace(registro(2), "'", "''") & "'", "S").Trim()

                            producto = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10004", "WHERE cidprodu02=" & siddocto & " and cidvalor01=" & icidvalor, "S")
                            saldo = iclsDevuelveDts.DevuelveValor("cimporte03", "mgw10010", "WHERE cidprodu01=" & producto & "AND cidmovto01=(select cidmovim01 FROM planea_produccion WHERE ident=" & iposent & ")", "S")

                            ' The sign depends on tipoMovimiento. An Entrada adds the segment
                            ' quantity; anything else subtracts it.
                            If tipoMovimiento = "Entrada" Then
                                saldo += CDbl(registro(0))
                            Else
                                saldo -= CDbl(registro(1))
                            End If

                            iclsManttoTablas.operacion("UPDATE MGW10010 SET cimporte03=" & saldo & " WHERE cidprodu01=" & producto & "AND cidmovto01=(select cidmovim01 FROM planea_produccion WHERE ident=" & iposent & ")")

                        Else

                            icidvalor = iclsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "WHERE CNEMOCARACTERISTICA='" & Replace(registro(2), "'", "''") & "'", "S").Trim()

                            producto = iclsDevuelveDts.DevuelveValor("cidproducto", "admProductosDetalles", "WHERE cidproductopadre=" & siddocto & " and cidvalorcaracteristica1=" & icidvalor, "S")
                            saldo = iclsDevuelveDts.DevuelveValor("cimporteextra3", "admMovimientos", "WHERE cidproducto=" & producto & "AND cidmovtoowner=(select cidmovim01 FROM planea_produccion WHERE ident=" & iposent & ")", "S")

                            If tipoMovimiento = "Entrada" Then
                                saldo += CDbl(registro(1))
                            Else
                                saldo -= CDbl(registro(1))
                            End If

                            iclsManttoTablas.operacion("UPDATE admMovimientos SET cimporteextra3=" & saldo & " WHERE cidproducto=" & producto & "AND cidmovtoowner=(select cidmovim01 FROM planea_produccion WHERE ident=" & iposent & ")")

                        End If


                    Next

                Next

                ' The layer list is cleared again and both toolbar buttons are re-enabled once
                ' every follow-up step is done.
                lstCapas.Clear()
                tsbExisten.Enabled = True
                tsbGuardar.Enabled = True
            ElseIf iFolioDocto = 6 Or iFolioDocto = 5 Then
                ' 36 is Yes/No buttons (4) plus the question icon (32). Only a Yes answer
                ' re-enables Guardar for a second attempt.
                If MsgBox("Deseas realizar nuevamente la operación de guardar....", 36) = MsgBoxResult.Yes Then
                    tsbGuardar.Enabled = True
                End If
            End If

            Entradas = iFolioDocto

            ' Calling SetProcessWorkingSetSize with -1 for both sizes asks Windows to trim this
            ' process's working set after the posting.
            Dim proc As Process = Process.GetCurrentProcess()
            SetProcessWorkingSetSize(proc.Handle, -1, -1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Clears the warehouse and concept boxes, the progress bars and the component grid. When
    ''' bChecaExis is 1, Genera stays available; otherwise both Genera and Existencias are disabled.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        txtAlmEnt.Text = ""
        txtAlmSal.Text = ""
        txtConcepEnt.Text = ""
        txtConcepSal.Text = ""
        pgbEntradas.Value = 0
        pgbSalidas.Value = 0
        dgvComponente.Rows.Clear()

        If bChecaExis = 1 Then 'si es 1 es mantenimiento
            tsbExisten.Enabled = False
            tsbGenera.Enabled = True
        Else
            tsbExisten.Enabled = False
            tsbGenera.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it explicitly.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' When the window handle goes away without the form being disposed, Close is called so the
    ''' form's closing logic still runs.
    ''' </summary>
    Private Sub FrmAlm05_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        If Not Disposing Then Me.Close()

    End Sub

    ''' <summary>
    ''' Restores the editing panels after the stock panel is dismissed. It marks column 3 with a
    ''' tick on every row that lSustitutos records through iPosicion.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click


        grbMovimientos.Enabled = True
        pnlMenu.Enabled = True
        pnlExistencias.Visible = False
        tsbGenera.Enabled = True
        If lSustitutos.Count > 0 Then
            For z As Integer = 0 To lSustitutos.Count - 1
                dgvComponente.Item(3, lSustitutos(z).iPosicion).Value = My.Resources.tick
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared G* fields that BuscaF3 reads for the lookup: code, name and id columns, the
    ''' concepts table for the active schema, and a condition limited to document type 2. It then
    ''' copies the chosen code, description and id back from FrmGen002_Busquedas.
    ''' </summary>
    Private Sub btnConcep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConcep.Click


        Try


            If sTipoSistema = "AdminPAQ" Then

                GCampo1 = "ccodigoc01"
                GCampo2 = "cnombrec01"
                GCampo3 = "cidconce01"
                Gtabla = "mgw10006"
                GCondicion = "WHERE ciddocum01=2 and "
            Else
                GCampo1 = "CCODIGOCONCEPTO"
                GCampo2 = "CNOMBRECONCEPTO"
                GCampo3 = "CIDCONCEPTODOCUMENTO"
                Gtabla = "admConceptos"
                GCondicion = "where CIDDOCUMENTODE=2 and "

            End If

            IClsConfiguraControl.BuscaF3(Me.txtCodConcep, 0, 0, Nothing)
            txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
            txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
            sIdConcep = FrmGen002_Busquedas.Gidentificador

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

    Private Sub CmbOrdPro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOrdPro.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only clicks on column 2 do anything. The checks run in order and the first one that fails
    ''' stops the toggle: column 5 is 0, the component already has outputs, column 4 differs from
    ''' column 8, or column 6 is 0 while bChecaExis is 1.
    ''' </summary>
    Private Sub dgvComponente_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvComponente.CellContentClick
        Try
            If dgvComponente.Rows.Count = 0 Then
                Exit Sub
            End If

            If e.ColumnIndex = 2 Then

                If dgvComponente.Item(5, e.RowIndex).Value = 0 Then
                    MsgBox("No es posible realizar movimientos en automático, el proceso cuenta con entradas o salidas parciales o totales", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                Dim salidas As Double = totalSalidas(dgvComponente.Item(3, e.RowIndex).Value)
                If salidas > 0 Then
                    MsgBox("No es posible realizar movimientos en automático, el proceso cuenta con entradas o salidas parciales o totales")
                    Exit Sub
                End If

                If dgvComponente.Item(4, e.RowIndex).Value <> dgvComponente.Item(8, e.RowIndex).Value Then
                    MsgBox("No es posible realizar movimientos en automático, el proceso cuenta con entradas o salidas parciales o totales", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


                If dgvComponente.Item(6, e.RowIndex).Value = 0 And bChecaExis = 1 Then
                    MsgBox("Algun insumo del componente no tiene existencias", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


                ' Column 9 decides the outcome. A 0 there shows a tick and stores "1" in column
                ' 10; any other value shows a cross and stores "0".
                If dgvComponente.Item(9, e.RowIndex).Value = 0 Then
                    dgvComponente.Item(7, e.RowIndex).Value = My.Resources.tick
                    dgvComponente.Item(10, e.RowIndex).Value = "1"
                Else
                    dgvComponente.Item(7, e.RowIndex).Value = My.Resources.cross
                    dgvComponente.Item(10, e.RowIndex).Value = "0"
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' In column 4 this accepts only digits, backspace and ".". The number of dots is not limited.
    ''' Keys in other columns pass through.
    ''' </summary>
    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim carater As Char
        carater = e.KeyChar

        If dgvComponente.CurrentCell.ColumnIndex = 4 Then

            If Char.IsDigit(carater) Or carater = ControlChars.Back Or CStr(carater) = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses its editing control, so the handler is removed before it is added. Without
    ''' the RemoveHandler, every new edit would attach another copy of Valid.
    ''' </summary>
    Private Sub dgvComponente_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvComponente.EditingControlShowing
        'Referenciamos el handler del evento al proceso de validación
        RemoveHandler e.Control.KeyPress, New _
            KeyPressEventHandler(AddressOf Valid)
        'Agregamos el evento Handler
        AddHandler e.Control.KeyPress, New _
            KeyPressEventHandler(AddressOf Valid)

    End Sub


    ''' <summary>
    ''' Commits a dirty cell at once, so value changes such as a check toggle reach the grid's value
    ''' without the user leaving the cell.
    ''' </summary>
    Private Sub dgvComponente_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvComponente.CurrentCellDirtyStateChanged
        If dgvComponente.IsCurrentCellDirty = True Then
            dgvComponente.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    ''' <summary>
    ''' For each DgvEntradas row, column 8 holds a planea_produccion ident and column 3 the quantity
    ''' entered. Child rows of that item in the same order gain cantidad_u times that quantity in
    ''' Ent_prod. Example: Ent_prod 10, cantidad_u 2 and a quantity of 5 give 20.
    ''' </summary>
    Private Sub sacarMp()
        Try

            For pl As Integer = 0 To DgvEntradas.RowCount - 1

                If tipoMovimiento = "Entrada" Then
                    Dim scodigop As String = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(8, pl).Value, "S").Trim()
                    Dim cantFam As String = iclsDevuelveDts.DevuelveValor("serie", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(8, pl).Value, "S").Trim()
                    Dim corden As String = iclsDevuelveDts.DevuelveValor("orden", "planea_produccion", "WHERE ident=" & DgvEntradas.Item(8, pl).Value, "S").Trim()
                    Dim iEntAct As Double = DgvEntradas.Item(3, pl).Value

                    ' A missing serie comes back as the text "NULL" and is treated as 1, so the
                    ' children are read from planea_produccion; any other value reads them from
                    ' planeaseries.
                    If cantFam = "NULL" Then
                        cantFam = "1"
                    End If

                    Dim dtentrada As DataTable
                    If cantFam = 1 Then
                        dtentrada = iclsDevuelveDts.DevuelveDTS("ident,salida_act,seccion,Ent_prod,cantidad_u", "planea_produccion", "WHERE padre='" & Replace(scodigop, "'", "''") & "' and orden=" & corden, 0).Tables(0)
                    Else
                        dtentrada = iclsDevuelveDts.DevuelveDTS("ident,salida_act,seccion,Ent_prod,cantidad_u", "planeaseries", "WHERE padre='" & Replace(scodigop, "'", "''") & "' and orden=" & corden, 0).Tables(0)
                    End If


                    For p As Integer = 0 To dtentrada.Rows.Count - 1

                        Dim acum As Double = 0

                        ' Only children whose salida_act (column 1) is greater than 1 are updated.
                        If dtentrada(p).Item(1) > 1 Then
                            acum = CDbl(dtentrada(p).Item(3)) + CDbl(dtentrada(p).Item(4)) * iEntAct

                            If cantFam = 1 Then
                                iclsManttoTablas.operacion("UPDATE planea_produccion SET Ent_prod =" & acum & " WHERE Ident =" & dtentrada(p).Item(0).ToString().Trim())
                            Else
                                iclsManttoTablas.operacion("UPDATE planeaseries SET ent_prod=" & acum & "WHERE ident=" & dtentrada(p).Item(0).ToString().Trim())
                            End If

                        End If

                    Next


                End If


            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
