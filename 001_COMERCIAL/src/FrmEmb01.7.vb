Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    Private Sub buscalote(ByVal lote As DataGridView)
        For i = 0 To lote.RowCount - 3
            If lote.Item(3, i).Value = DgvDetalle.Item(0, DgvDetalle.CurrentRow.Index).Value Then
                lote.CurrentCell = lote.Item(13, i)
                Exit For
            End If
        Next

    End Sub
    Function acumuladoProd() As Double
        Dim sumador As Double = 0
        For indice = 0 To dgvEmbarques.RowCount - 1
            If CStr(dgvEmbarques.Item(1, indice).Value) <> "" Then
                If DgvDetalle.Item(7, DgvDetalle.CurrentRow.Index).Value = dgvEmbarques.Item(9, indice).Value Then
                    sumador += dgvEmbarques.Item(23, indice).Value
                End If
            Else
                If DgvDetalle.Item(3, DgvDetalle.CurrentRow.Index).Value = dgvEmbarques.Item(11, indice).Value Then
                    sumador += dgvEmbarques.Item(20, indice).Value
                End If
            End If
        Next
        Return sumador
    End Function
    Private Sub checaExistenciasGrid(ByRef gridLote As DataGridView, ByRef sCodProd As String)
        Try
            Dim Lote As String
            Dim CodAlma As String
            Dim dCantidad As Double
            For i = 0 To gridLote.RowCount - 2
                Lote = gridLote.Item(2, i).Value
                CodAlma = gridLote.Item(3, i).Value
                If dgvEmbarques.RowCount > 0 Then
                    dCantidad = 0
                    For pos = 0 To dgvEmbarques.RowCount - 2
                        If Lote = dgvEmbarques.Item(2, pos).Value And CodAlma = dgvEmbarques.Item(11, pos).Value And sCodProd = dgvEmbarques.Item(4, pos).Value Then
                            dCantidad += dgvEmbarques.Item(1, pos).Value
                        End If
                    Next
                Else
                    Exit Sub
                End If

                If dCantidad > 0 Then
                    gridLote.Item(0, i).Value = gridLote.Item(0, i).Value - dCantidad
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DgvDetalle_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub btnBusca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusca.Click

        buscaUnidad()
        despliega()

    End Sub

    Private Sub buscaUnidad()

        Try
            OdbConnection.GCampo1 = "RTRIM(LTRIM(str(Unidad)))"
            OdbConnection.GCampo2 = "Nombre"
            OdbConnection.GCampo3 = "Unidad"

            OdbConnection.Gtabla = "Cat_Unidades"
            OdbConnection.GCondicion = "WHERE Estado=1 AND "

            IClsConfiguraControl.BuscaF3(TxtCodUni, 1, 0, Nothing)
            TxtCodUni.Text = FrmGen002_Busquedas.GCodigo
            txtNomUni.Text = FrmGen002_Busquedas.GDescripcion
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TrimDataGridView(ByRef miDataGrid As DataGridView)
        Dim miFila As Integer
        Dim miColumna As Integer
        For miFila = 0 To miDataGrid.Rows.Count - 2
            For miColumna = 0 To miDataGrid.Columns.Count - 1
                miDataGrid.Rows(miFila).Cells(miColumna).Value = Trim(miDataGrid.Rows(miFila).Cells(miColumna).Value)
            Next
        Next
    End Sub

    Private Sub tstaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstaceptar.Click

        Dim fechaPicker As DateTime = dtpEmbarques.Value

        Dim lDirFecha As DateTime
        Dim sFechaGuardar As String
        Dim ldiraModula As Integer
        Dim statusExistencia As Byte = 3
        Try


            If txtEstatus.Text = "1" Then
                statusExistencia = 0
                If txtPwd.Text <> "<password>" Or txtPwd.Text = "" Then
                    MsgBox("La clave no es correcta")
                    Exit Sub
                End If
            End If
            If dgvEmbarques.RowCount > 0 And txtNomUni.Text <> "" And TxtElabora.Text <> "" Then

                If operacion = "nuevo" Then

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus)" _
                                                   & "VALUES (" & CLng(txtFolio.Text) & ",{^" & fechaPicker.ToString("yyyy-MM-dd") & "}," & CLng(TxtCodUni.Text) & ",'" _
                                                   & Replace(TxtElabora.Text, "'", "''") & "','" & Replace(txtInstruccion.Text, "'", "''") & "',0)")
                    Else
                        IClsManttoTablas.operacion("INSERT INTO doc_embarque (Folio,Fecha,Unidad,Elaboro,Instruccio,Estatus)" _
                                                   & "VALUES (" & CLng(txtFolio.Text) & ",'" & fechaPicker.ToString("yyyyMMdd") & "'," & CLng(TxtCodUni.Text) & ",'" _
                                                   & Replace(TxtElabora.Text, "'", "''") & "','" & Replace(txtInstruccion.Text, "'", "''") & "',0)")
                    End If
                    ldiraModula = 0
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("UPDATE doc_embarque SET Fecha = {^" & fechaPicker.ToString("yyyy-MM-dd") & "}," _
                        & "Unidad = " & CLng(TxtCodUni.Text) & ",Elaboro='" & Replace(TxtElabora.Text, "'", "''") & "',Instruccio='" & Replace(txtInstruccion.Text, "'", "''") & "'," _
                         & "Estatus=" & statusExistencia & " WHERE Folio =" & CLng(txtFolio.Text))

                    Else
                        IClsManttoTablas.operacion("UPDATE doc_embarque SET Fecha = '" & fechaPicker.ToString("yyyyMMdd") & "'," _
                        & "Unidad = " & CLng(TxtCodUni.Text) & ",Elaboro='" & Replace(TxtElabora.Text, "'", "''") & "',Instruccio='" & Replace(txtInstruccion.Text, "'", "''") & "'" _
                         & ",Estatus=" & statusExistencia & " WHERE Folio =" & CLng(txtFolio.Text))
                    End If
                    ldiraModula = totalReg
                End If
                For i = ldiraModula To dgvEmbarques.RowCount - 2

                    If dgvEmbarques.Rows.Item(i).Cells(6).Value <> "" Then
                        lDirFecha = dgvEmbarques.Item(25, i).Value
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sFechaGuardar = lDirFecha.ToString("{^yyy-MM-dd}")
                        Else
                            sFechaGuardar = "'" & lDirFecha.ToString("yyyyMMdd") & "'"
                        End If
                    Else
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sFechaGuardar = "{}"
                        Else
                            sFechaGuardar = "NULL"
                        End If
                    End If

                    IClsManttoTablas.operacion("INSERT INTO Mov_embarque(folio,empresa,pedido,encabezado,idclien01,crazonso01,pedidocli,cidprodu01,cnombrep01,lote,op,cantidad,formaemp,piezasemp," _
                    & "observacio,movorigen,statusemb,tipoemb,Partida,Smaquila,Cfechae,Cidalmacen,Movfinal,Identpar) " _
                & "VALUES (" & dgvEmbarques.Item(16, i).Value & ",''," _
                & dgvEmbarques.Item(0, i).Value & ",''," _
                & dgvEmbarques.Item(5, i).Value & ",'" & dgvEmbarques.Item(24, i).Value & "','" _
                & dgvEmbarques.Item(23, i).Value & "'," & dgvEmbarques.Item(20, i).Value & ",'" _
                & dgvEmbarques.Item(22, i).Value & "','" & dgvEmbarques.Item(11, i).Value & "',''," _
                & CDbl(dgvEmbarques.Item(31, i).Value) & ",'" _
                & dgvEmbarques.Item(19, i).Value & "'," _
                & dgvEmbarques.Item(21, i).Value & ",'" _
                & dgvEmbarques.Item(13, i).Value & "'," _
                & dgvEmbarques.Item(30, i).Value & ",0," _
                & dgvEmbarques.Item(12, i).Value & ",'" _
                & dgvEmbarques.Item(8, i).Value & "'," _
                & dgvEmbarques.Item(14, i).Value & "," & sFechaGuardar & "," _
                & dgvEmbarques.Item(26, i).Value & ",0," _
                & dgvEmbarques.Item(1, i).Value & ")")

                    If dgvEmbarques.Rows.Item(i).Cells(27).Value <> 0 Then

                        IClsManttoTablas.operacion("UPDATE log_entregas_parciales SET Embarque = 1 WHERE ident=" & dgvEmbarques.Rows(i).Cells(28).Value)

                        Dim dcantidadr As Double = IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & dgvEmbarques.Rows(i).Cells(26).Value, "S")
                        Dim resultado As Double = dcantidadr - dgvEmbarques.Rows(i).Cells(29).Value
                        IClsManttoTablas.operacion("UPDATE log_entregas_parciales set Cantidadr =" & resultado & "WHERE ident=" & dgvEmbarques.Rows(i).Cells(26).Value)

                    End If


                    Dim DCunidades As String = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & dgvEmbarques.Rows(i).Cells(30).Value & "AND Lote='" & dgvEmbarques.Rows(i).Cells(11).Value & "' AND Cidalmacen=" & dgvEmbarques.Rows(i).Cells(17).Value, "S")
                    Dim cunidadesD As Double
                    If DCunidades <> "NULL" Then
                        cunidadesD = DCunidades

                    Else
                        cunidadesD = 0
                    End If
                    Dim dcunidadOriginal As Double = dgvEmbarques.Rows(i).Cells(9).Value
                    Dim restahall As Double = cunidadesD - dcunidadOriginal

                    IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades = " & restahall & " WHERE Cidprodu01=" & dgvEmbarques.Rows(i).Cells(18).Value _
                                              & "AND Lote='" & dgvEmbarques.Rows(i).Cells(8).Value & "' AND Cidalmacen=" & dgvEmbarques.Rows(i).Cells(4).Value)
                Next

                IClsLlenaControl.Mensaje(LblInfo, picMsg, "El registro se guardo correctamente", 4)
                picMsg.Focus()
                limpia()
                Label22.Visible = False
                damefolio()
                ActivarDesactivar(True, True, True, False, False, False, False)


            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Faltan datos obligatorios", 2)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub



End Class
