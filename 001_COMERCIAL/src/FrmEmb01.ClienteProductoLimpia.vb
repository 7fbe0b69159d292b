' Handles the client and product lookups used by the manual tab, the end of the background load,
' form clearing and shipment deletion. BackgroundWorker1_DoWork runs LlenarTablas off the UI
' thread, and RunWorkerCompleted then takes a folio, groups dtEmbarque into one row per order for
' dgvDocumento and unlocks the form. Client and product codes are resolved either through the F1
' search or on LostFocus, and both routes set idCliente or idProducto, which tstAgregar_Click
' writes into new shipment rows. Changing tab sets banderaAgregar and clears everything through
' limpia.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the shared OdbConnection search fields with the column names of the active system
    ''' before BuscaF3 opens the search. GCondicion ends with a trailing "and ", so whatever reads
    ''' it must append another condition. An empty GCodigo afterwards means nothing was chosen, and
    ''' the fields are left unchanged.
    ''' </summary>
    Private Sub buscaProducto()
        Try

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigop01"
                OdbConnection.GCampo2 = "Cnombrep01"
                OdbConnection.GCampo3 = "Cidprodu01"
                OdbConnection.Gtabla = "mgw10005"
                OdbConnection.GCondicion = "WHERE (Ctipopro01=1 or Ctipopro01=2) AND Cstatusp01=1 and "
            Else
                OdbConnection.GCampo1 = "Ccodigoproducto"
                OdbConnection.GCampo2 = "Cnombreproducto"
                OdbConnection.GCampo3 = "Cidproducto"
                OdbConnection.Gtabla = "admproductos"
                OdbConnection.GCondicion = "WHERE (Ctipoproducto=1 or Ctipoproducto=2) AND Cstatusproducto=1 and "
            End If


            IClsConfiguraControl.BuscaF3(txtProducto, 0, 0, Nothing)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtProducto.Text = FrmGen002_Busquedas.GCodigo
                txtDesProd.Text = FrmGen002_Busquedas.GDescripcion
                idProducto = FrmGen002_Busquedas.Gidentificador
                ' Same call as in txtProducto_LostFocus, so both routes load the same product
                ' data.
                detalle(Trim(txtProducto.Text), 0, idProducto)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub txtCliente_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyUp
        ' Moving focus to btnBuscar1 first also raises txtCliente_LostFocus, so any code already
        ' typed is checked before the search opens.
        If e.KeyCode = Keys.F1 Then
            btnBuscar1.Focus()
            buscaCliente()
        End If
    End Sub
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        Dim Dt As DataTable
        If txtCliente.Text <> "" Then
            ' The query always uses mgw10002, whatever the system type. When the code is not
            ' found, idCliente and txtDesCli keep their previous values.
            If IClsDevuelveDts.DevuelveBand("Ccodigoc01", "mgw10002", "WHERE Ccodigoc01 = " & LiteralCodigo(txtCliente.Text)) = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "El código de cliente no existe", 0)
                picMsg.Focus()
            Else
                Dt = IClsDevuelveDts.DevuelveDTS("Cidclien01,Crazonso01", "mgw10002", "WHERE Ccodigoc01 = " & LiteralCodigo(txtCliente.Text), 0).Tables(0)
                ' Only the first matching row is used.
                idCliente = Trim((Dt(0).Item("Cidclien01").ToString))
                txtDesCli.Text = Trim((Dt(0).Item("Crazonso01").ToString))

            End If
        End If
    End Sub
    ''' <summary>
    ''' Integer text is returned unquoted and everything else becomes a quoted literal with doubled
    ''' quotes. Example: "0042" returns 42, dropping the zeros, "-5" returns -5, and A'1 returns
    ''' 'A''1'.
    ''' </summary>
    Private Function LiteralCodigo(valor As String) As String
        Dim numero As Long
        If Long.TryParse(valor, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & valor.Replace("'", "''") & "'"
    End Function
    Private Sub txtProducto_KeyUp(sender As Object, e As KeyEventArgs) Handles txtProducto.KeyUp
        If e.KeyCode = Keys.F1 Then
            btnBuscar2.Focus()

            buscaProducto()
        End If
    End Sub
    Private Sub txtProducto_LostFocus(sender As Object, e As EventArgs) Handles txtProducto.LostFocus
        Try
            Dim Dt As DataTable
            If txtProducto.Text <> "" Then
                ' Product codes are always quoted, and the query uses mgw10005 whatever the system
                ' type.
                If IClsDevuelveDts.DevuelveBand("Ccodigop01", "mgw10005", "WHERE Ccodigop01 = '" & txtProducto.Text.Replace("'", "''") & "'") = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "El código de producto no existe", 0)
                    picMsg.Focus()
                Else
                    Dt = IClsDevuelveDts.DevuelveDTS("Cidprodu01,Cnombrep01", "mgw10005", "WHERE Ccodigop01 = '" & txtProducto.Text.Replace("'", "''") & "'", 0).Tables(0)
                    ' Positions follow the select list: 0 is Cidprodu01 and 1 is Cnombrep01.
                    txtDesProd.Text = Trim((Dt(0).Item(1).ToString))
                    idProducto = Trim((Dt(0).Item(0).ToString))
                    detalle(Trim(txtProducto.Text), 0, idProducto)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub TbCEmb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TbCEmb.SelectedIndexChanged
        ' Index 0 is the order mode of tstAgregar_Click and any other index is manual mode. limpia
        ' also empties dgvEmbarques, so lines added on the previous tab are dropped.
        banderaAgregar = TbCEmb.SelectedIndex
        'cada que cambie el tab ejecuta la función limpia
        limpia()
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' LlenarTablas catches its own errors, so RunWorkerCompleted still runs even if some
        ' tables were not filled.
        LlenarTablas()
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            'aqui hago el query para traer los datos 

            If operacion <> "actualizar" Then

                damefolio()
            End If

            ' Taken after damefolio, so it holds the folio this form is using.
            nuevoFolio = txtFolio.Text

            ' DevuelveValor returns the text NULL when there is no value, as tstElimina_Click also
            ' relies on, so the reasons combo is only bound when the table has rows.
            If IClsDevuelveDts.DevuelveValor("Ident", "tblconceptostk", "", "S").Trim <> "NULL" Then
                CmbMotivo.DataSource = IClsDevuelveDts.DevuelveDTS("Ident,Descrip", "tblconceptostk", "WHERE clave = 'V' AND Ctipodoc = 40", 0).Tables(0)
            End If

            ' Each distinct combination of folio and header columns becomes one row. Example:
            ' three dtEmbarque rows for folio 50 with identical client, series and text show as a
            ' single order. Estatus is not carried into the grid.
            Dim QueryFinal7 =
                From Embarques In dtEmbarque
                Group By Cfolio = Embarques!CFOLIO, CRAZONSO01P = Embarques!CRAZONSO01, Ciddocum01P = Embarques!Ciddocum01, Ctextoex01P = Embarques!Ctextoex01, Cidclien01P = Embarques!Cidclien01, tipodoctoP = Embarques!tipodocto, cseriedo01P = Embarques!cseriedo01 Into gCfolio = Group
                Select Cfolio, CRAZONSO01 = CRAZONSO01P, CIDDOCUM01 = Ciddocum01P, CTEXTOEX01 = Ctextoex01P, Cidclien01 = Cidclien01P, tipodocto = tipodoctoP, cseriedo01 = cseriedo01P


            dgvDocumento.DataSource = QueryFinal7.ToArray()

            TrimDataGridView(dgvDocumento)

            bandera = 1

            IClsLlenaControl.Mensaje(LblInfo, picMsg, "", 0)

            IClsLlenaControl.BloqueaControl(Me, False)

            letra = Trim(IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident =3 AND ctipodoc = 1000", "S"))
            If dgvDocumento.RowCount > 0 Then
                ' The folio is concatenated unquoted, and only the current row's status key is
                ' shown.
                Label23.Text = IClsDevuelveDts.DevuelveValor("E.Clave", "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado", "WHERE S.Cfolio =" & dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value & " AND E.ctipodoc=10", "S")
            End If
            dtpEmbarques.Value = IClsLlenaControl.FechaServer()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Every input is reset, and the shipment, lot and detail grids are emptied.
    ''' </summary>
    Private Sub limpia()
        Try
            TxtCodUni.Text = ""
            txtNomUni.Text = ""
            TxtElabora.Text = ""
            txtBusca.Text = ""
            txtCantidad.Text = ""
            txtFormaEmp.Text = ""
            txtPiezaEmp.Text = ""
            txtObserv.Text = ""
            txtCantidad.Text = ""
            txtCantidad2.Text = ""
            txtCliente.Text = ""
            txtDesCli.Text = ""
            txtProducto.Text = ""
            txtDesProd.Text = ""
            txtFormEmp2.Text = ""
            txtPzaEmp2.Text = ""
            txtObserv2.Text = ""
            txtInstruccion.Text = ""
            chkMaquila.Checked = False


            dgvEmbarques.Rows.Clear()

            Dim TblTotales As DataTable
            Dim Tblclonada As DataTable

            If dgvLote.RowCount > 0 Then
                TblTotales = dgvLote.DataSource
                ' Clone copies only the columns, so each lot grid keeps its layout but shows no
                ' rows.
                Tblclonada = TblTotales.Clone
                dgvLote.DataSource = Tblclonada
            End If


            If dgvLote2.RowCount > 0 Then
                TblTotales = dgvLote2.DataSource
                Tblclonada = TblTotales.Clone
                dgvLote2.DataSource = Tblclonada
            End If
            DgvDetalle.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Gives the folio back when setting 19 still equals this form's folio. Example: counter 120
    ''' and folio 120 set the counter to 119. If another form has since taken 121, 121 differs from
    ''' 120 and nothing changes. There is no Try here, so a non-numeric folio throws to the caller.
    ''' </summary>
    Private Sub cancelaFolio()
        Dim validarFolio As Integer
        validarFolio = IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident =19 AND ctipodoc =1000", "S")

        If validarFolio = txtFolio.Text Then
            IClsManttoTablas.operacion("UPDATE tblconfiguraciontk SET Valor =" & txtFolio.Text - 1 & " WHERE ident =19 AND ctipodoc =1000")
        End If
    End Sub
    Private Sub TstSalir_Click(sender As Object, e As EventArgs) Handles TstSalir.Click
        Me.Close()
    End Sub
    Private Sub tstElimina_Click(sender As Object, e As EventArgs) Handles tstElimina.Click
        ' Status 1 blocks deletion.
        If txtEstatus.Text = "1" Then
            IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede eliminar el movimiento", 0)
            picMsg.Focus()
            Exit Sub
        End If


        If MsgBox("Realmente deseas borrar el embarque seleccionado", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            'actualizo las tablas de acumulado por lote tomando en cuent que son muchas cantidades 
            For i As Integer = 0 To dgvEmbarques.RowCount - 1
                ' Returns each row's quantity to its product, lot and warehouse accumulator.
                ' Example: 50 stored plus 12 shipped writes 62. NULL, meaning no row, is taken as
                ' 0, and the UPDATE then matches nothing.
                Dim Querybuscade As String = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & Trim(dgvEmbarques.Rows(i).Cells("cidproducto").Value) & "AND Lote='" & Trim(dgvEmbarques.Rows(i).Cells("lote").Value) & "' AND Cidalmacen=" & Trim(dgvEmbarques.Rows(i).Cells("cidalmacen").Value), "S")
                Dim Canti As Double
                Dim Cantir As Double

                If Querybuscade <> "NULL" Then
                    Canti = CDbl(Querybuscade)
                Else
                    Canti = 0.0
                End If
                Cantir = CDbl(dgvEmbarques.Rows(i).Cells("ccantidad").Value)
                Canti = Canti + Cantir
                IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades = " & Canti & " WHERE Cidprodu01=" & Trim(dgvEmbarques.Rows(i).Cells("cidproducto").Value) & "AND Lote='" & Trim(dgvEmbarques.Rows(i).Cells("lote").Value) & "' AND Cidalmacen=" & Trim(dgvEmbarques.Rows(i).Cells("cidalmacen").Value))

                ' Only rows with a nonzero TipoEmb also restore Cantidadr in
                ' log_entregas_parciales. Rows added by tstAgregar_Click have TipoEmb 0 and skip
                ' this.
                If dgvEmbarques.Rows(i).Cells("TipoEmb").Value <> 0 Then
                    Dim Cantidadactualr As Double
                    Dim CantidadActuamasdev As Double
                    Cantidadactualr = CDbl(IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & dgvEmbarques.Rows(i).Cells("cidPartida").Value, "S"))
                    CantidadActuamasdev = CDbl(Cantidadactualr + dgvEmbarques.Rows(i).Cells("ccantidad").Value)
                    IClsManttoTablas.operacion("UPDATE log_entregas_parciales set Cantidadr =" & CantidadActuamasdev & "WHERE ident=" & dgvEmbarques.Rows(i).Cells("cidPartida").Value)
                End If

            Next
            'se elimina el Movimiento
            Dim folioEmbarque As Long = CLng(txtFolio.Text)
            ' The folio goes through CLng, so non-numeric text throws before any delete. Lines are
            ' removed before the header, then the form is cleared and a new folio is taken.
            IClsManttoTablas.operacion("DELETE FROM mov_embarque WHERE folio =" & folioEmbarque.ToString(System.Globalization.CultureInfo.InvariantCulture))
            IClsManttoTablas.operacion("DELETE FROM doc_embarque WHERE folio =" & folioEmbarque.ToString(System.Globalization.CultureInfo.InvariantCulture))
            'Lipiar las tablas 
            limpia()
            damefolio()
        End If
    End Sub
End Class
