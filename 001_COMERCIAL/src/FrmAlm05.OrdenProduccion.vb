' Loads the components of a selected production order into dgvComponente, sets each row's status
' from planned, produced and already-issued quantities, and lets the user cap the quantity
' requested per component. A second grid, dgvExistencias, works as a toggle for picking substitute
' materials. Clicking a row adds or removes a cSustitutos entry in the shared list lSustitutos and
' recolours the row to show its state. btnOrdProd_Click fills the component grid first and then
' calls checarMov, which relies on totalSalidas. totalSalidas reads the order key from txtOrdProd,
' so that text box must hold the chosen order before those calls. Grid column 7 holds the required
' quantity and column 8 the editable requested quantity.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

#Region "Events"
    Private Sub dgvComponente_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvComponente.CellEndEdit
        ' The column is read from CurrentCell, not from e. Column 8 is the requested quantity and
        ' column 7 the required one, and both must convert with CDbl.
        If dgvComponente.CurrentCell.ColumnIndex = 8 Then
            ' A request above the requirement is replaced by the requirement. With 10 required and
            ' 12 typed, the cell goes back to 10.
            If CDbl(dgvComponente.Item(7, dgvComponente.CurrentRow.Index).Value) < CDbl(dgvComponente.Item(8, dgvComponente.CurrentRow.Index).Value) Then
                MsgBox("El valor solicitado es mayor a lo requerido", MsgBoxStyle.MsgBoxSetForeground)
                dgvComponente.Item(8, dgvComponente.CurrentRow.Index).Value = dgvComponente.Item(7, dgvComponente.CurrentRow.Index).Value
            Else
                ' An accepted value is reformatted to iDecimalesUnidades places. With 2 decimals,
                ' 4.5 becomes 4.50.
                dgvComponente.Item(8, dgvComponente.CurrentRow.Index).Value = FormatNumber(dgvComponente.Item(8, dgvComponente.CurrentRow.Index).Value, OdbConnection.iDecimalesUnidades)
            End If
        End If
    End Sub

    Private Sub dgvExistencias_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExistencias.CellClick
        Dim Presupuesto As cSustitutos = New cSustitutos

        ' Clicking a header gives a negative row index, which is ignored.
        If e.RowIndex < 0 Then Exit Sub

        ' The row colour is the selection state. SkyBlue rows can be chosen as substitutes and
        ' LightCoral rows are already in lSustitutos. Rows of any other colour do nothing.
        If dgvExistencias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.SkyBlue Then
            ' Only one substitute is allowed per parent code, taken from column 1, so a second
            ' pick for the same parent is refused before any prompt.
            For i As Integer = 0 To lSustitutos.Count - 1
                If lSustitutos(i).sCodigoP = dgvExistencias.Item(1, e.RowIndex).Value Then
                    MsgBox("Ya has elegido una materia sustituta... En los movimientos en automáticos no permite realizar varias sustituciones al producto padre", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Next

            ' 6 is the Yes result of MsgBox.
            If 6 = MsgBox("Es la materia sustituta correcta... que deseas reemplazar?", (MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground)) Then
                ' The entry takes the quantity from column 3, the parent code from column 1, the
                ' child code from column 0 and the row position from column 5.
                Presupuesto.dCantidad = dgvExistencias.Item(3, e.RowIndex).Value
                Presupuesto.sCodigoP = dgvExistencias.Item(1, e.RowIndex).Value
                Presupuesto.sCodigoH = dgvExistencias.Item(0, e.RowIndex).Value
                'Cantidad hija, codigo padre, codigo hijo, posicion fila seleccionada
                Presupuesto.iPosicion = dgvExistencias.Item(5, e.RowIndex).Value
                lSustitutos.Add(Presupuesto)

                dgvExistencias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightCoral
            End If
        ElseIf dgvExistencias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightCoral Then
            If 6 = MsgBox("Deseas quitar esta materia sustituta seleccionada", (MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground)) Then

                ' Removal needs all four stored values to match the row, and only the first match
                ' is removed. The row turns SkyBlue again even when no entry matched.
                For i As Integer = 0 To lSustitutos.Count - 1
                    If lSustitutos(i).dCantidad = dgvExistencias.Item(3, e.RowIndex).Value And lSustitutos(i).sCodigoH = dgvExistencias.Item(0, e.RowIndex).Value And lSustitutos(i).sCodigoP = dgvExistencias.Item(1, e.RowIndex).Value And lSustitutos(i).iPosicion = dgvExistencias.Item(5, e.RowIndex).Value Then
                        lSustitutos.RemoveAt(i)
                        Exit For
                    End If
                Next

                dgvExistencias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.SkyBlue
            End If
        End If
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

    End Sub

    Private Sub btnOrdProd_Click(sender As Object, e As EventArgs) Handles btnOrdProd.Click
        Try
            ' The order table is refilled and sorted by order, folio and document type before the
            ' search uses it.
            llenarTablas()
            dtOrdProd.DefaultView.Sort = "orden ASC, folio ASC, tipodoc ASC"
            IClsConfiguraControl.BuscaF3(txtOrdProd, 13, 3, dtOrdProd)
            ' When bChecaExis is 1 the generate button is disabled.
            If bChecaExis = 1 Then
                tsbGenera.Enabled = False
            End If

            ' An empty GCodigo means no order was picked, and nothing else runs.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtOrdProd.Text = FrmGen002_Busquedas.GCodigo
                txtOrdNom.Text = FrmGen002_Busquedas.GDescripcion
                ' txtOrdProd and CmbOrdPro now hold the same key, and totalSalidas later reads it
                ' from txtOrdProd.
                CmbOrdPro.Text = txtOrdProd.Text

                Dim dtProd As DataTable
                Dim sTipoDoc As String
                sTipoDoc = CmbOrdPro.Text.Trim()
                If CmbOrdPro.Text <> "" Then
                    ' Order keys are built in SQL from orden, folio, '->' and tipodoc, plus '_'
                    ' and seriedoc when the key has an underscore. For orden 15, folio A, tipodoc
                    ' OP and serie B the key is 15A->OP_B.
                    If sTipoDoc.Contains("_") Then
                        'Para el caso de N.O y N.S
                        sTipoDoc = "'_'+RTRIM(LTRIM(seriedoc))"
                    Else
                        sTipoDoc = "''"
                    End If

                    ' Both queries return the same seven columns: product name, process name,
                    ' ident, product code, planned quantity, requirement (quantity minus ent_prod)
                    ' and product id. The AdminPAQ branch escapes quotes with CHR(39) and also
                    ' requires an empty fcierre date. The other branch doubles quotes and has no
                    ' fcierre test.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtProd = iclsDevuelveDts.DevuelveDTS("ALLTRIM(MGW10005.Cnombrep01),ALLTRIM(nombre),ident,ccodigop01,cantidad,cantidad-ent_prod as requerido,Cidprodu01",
                                                         "Planea_Produccion INNER JOIN MGW10005 ON Planea_Produccion.Idprodu01=MGW10005.Cidprodu01 INNER JOIN procesos ON planea_produccion.proceso=procesos.clave",
                                                         "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)+" & sTipoDoc & "='" & CmbOrdPro.Text.Replace("'", "'+CHR(39)+'") & "' AND Ctipopro01 <> 2 AND fcierre = {/ /} AND Estado=0 AND Movdestino=0 order by sufijo", 0).Tables(0)
                    Else
                        dtProd = iclsDevuelveDts.DevuelveDTS("admProductos.Cnombreproducto,nombre,ident,admProductos.ccodigoproducto,cantidad,cantidad-ent_prod as requerido,Cidproducto",
                                                        "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.Cidproducto INNER JOIN procesos ON planea_produccion.proceso=procesos.clave",
                                                         "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+" & sTipoDoc & "='" & CmbOrdPro.Text.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND Estado=0 AND Movdestino=0 order by sufijo", 0).Tables(0)
                    End If
                    ' Old rows are cleared only after the query returns, so a failing query leaves
                    ' the previous grid in place.
                    dgvComponente.Rows.Clear()

                    For index = 0 To dtProd.Rows.Count - 1
                        ' The requirement, result column 5, goes raw into grid column 7 and
                        ' formatted into column 8 as the starting request.
                        Dim nCantidad As Double = CDbl(dtProd.Rows(index).Item(5))
                        ' A product id of 0 gives status 1 in grid column 11, with a cross.
                        Dim bMovimiento As Boolean = (CDbl(dtProd.Rows(index).Item(6)) = 0)
                        If bMovimiento Then
                            dgvComponente.Rows.Add(dtProd.Rows(index).Item(0).ToString.Trim, dtProd.Rows(index).Item(1).ToString.Trim, dtProd.Rows(index).Item(2).ToString.Trim, My.Resources.nada, dtProd.Rows(index).Item(3).ToString.Trim, "0",
                                                   dtProd.Rows(index).Item(4), dtProd.Rows(index).Item(5), FormatNumber(nCantidad, OdbConnection.iDecimalesUnidades), My.Resources.cross, dtProd.Rows(index).Item(6).ToString.Trim, 1)
                        Else
                            ' A planned quantity that differs from the requirement means part was
                            ' already produced and gives status 3. Equal values give status 0, a
                            ' tick and 1 in column 5. With 10 planned and 4 produced the
                            ' requirement is 6, so the status is 3.
                            Dim bExistencia As Boolean = (dtProd.Rows(index).Item(4) <> nCantidad)
                            If bExistencia Then
                                dgvComponente.Rows.Add(dtProd.Rows(index).Item(0).ToString.Trim, dtProd.Rows(index).Item(1).ToString.Trim, dtProd.Rows(index).Item(2).ToString.Trim, My.Resources.nada, dtProd.Rows(index).Item(3).ToString.Trim, "0",
                                                   dtProd.Rows(index).Item(4), dtProd.Rows(index).Item(5), FormatNumber(nCantidad, OdbConnection.iDecimalesUnidades), My.Resources.cross, dtProd.Rows(index).Item(6).ToString.Trim, 3)
                            Else
                                dgvComponente.Rows.Add(dtProd.Rows(index).Item(0).ToString.Trim, dtProd.Rows(index).Item(1).ToString.Trim, dtProd.Rows(index).Item(2).ToString.Trim, My.Resources.nada, dtProd.Rows(index).Item(3).ToString.Trim, "1",
                                                    dtProd.Rows(index).Item(4), dtProd.Rows(index).Item(5), FormatNumber(nCantidad, OdbConnection.iDecimalesUnidades), My.Resources.tick, dtProd.Rows(index).Item(6).ToString.Trim, 0)
                            End If
                        End If
                    Next

                    ' checarMov runs after the rows exist because it overwrites their status.
                    If dgvComponente.Rows.Count > 0 Then
                        checarMov()
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub checarMov()
        ' Every row is checked, with one query per row. Any positive issue total for the row's
        ' product id in column 10 sets status 2 and a cross, replacing the status set on load.
        For i As Integer = dgvComponente.Rows.Count - 1 To 0 Step -1
            If totalSalidas(dgvComponente.Item(10, i).Value) > 0 Then
                dgvComponente.Item(11, i).Value = 2
                dgvComponente.Item(9, i).Value = My.Resources.cross
            End If
        Next
    End Sub

    ''' <param name="sIdProd">ID del producto padre</param>
    Public Function totalSalidas(ByRef sIdProd As String) As Double
        ' The key expression is built as in btnOrdProd_Click but from txtOrdProd. The sum covers
        ' salida_act of this order's planning rows whose product is a direct child of the
        ' product's top-level structure entry (padre '0'). sIdProd goes unquoted into the query,
        ' so it must be numeric.
        Dim dblSalidas As Double
        Dim sTipoDoc As String
        If txtOrdProd.Text.Contains("_") Then
            'Para el caso de N.O y N.S
            sTipoDoc = "'_'+RTRIM(LTRIM(seriedoc))"
        Else
            sTipoDoc = "''"
        End If

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dblSalidas = iclsDevuelveDts.DevuelveValor("sum(salida_act)",
                                "estruc_producto EP1 inner join estruc_producto EP2 on EP1.codigo=EP2.padre inner join planea_produccion PP on EP2.idprodu01=PP.idprodu01",
                                "where EP1.idprodu01=" & sIdProd & " and EP1.padre='0' AND ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)+" & sTipoDoc & "='" & txtOrdProd.Text.Replace("'", "'+CHR(39)+'") & "'",
                                "I")
        Else
            dblSalidas = iclsDevuelveDts.DevuelveValor("sum(salida_act)",
                                "estruc_producto EP1 inner join estruc_producto EP2 on EP1.codigo=EP2.padre inner join planea_produccion PP on EP2.idprodu01=PP.idprodu01",
                                "where EP1.idprodu01=" & sIdProd & " and EP1.padre='0' AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+" & sTipoDoc & "='" & txtOrdProd.Text.Replace("'", "''") & "'",
                                "I")
        End If
        Return dblSalidas
    End Function
#End Region

    Partial Public Class cSustitutos
        ''' <summary>
        ''' One chosen substitution, read from dgvExistencias: parent code, child code and quantity.
        ''' </summary>
        Private s_CodigoP As String
        Private s_CodigoH As String
        Private d_Cantidad As Double
        Private i_Posicion As Integer

        Public Sub New()
        End Sub

        Public Property sCodigoP() As String
            Get
                Return s_CodigoP
            End Get
            Set(value As String)
                s_CodigoP = value
            End Set
        End Property

        Public Property sCodigoH() As String
            Get
                Return s_CodigoH
            End Get
            Set(value As String)
                s_CodigoH = value
            End Set
        End Property

        Public Property dCantidad() As Double
            Get
                Return d_Cantidad
            End Get
            Set(value As Double)
                d_Cantidad = value
            End Set
        End Property
    End Class

End Class
