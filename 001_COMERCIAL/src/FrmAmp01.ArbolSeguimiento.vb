' Shows a production order's component structure as a tree and handles the form's other actions.
' AgregarNodo adds a root row for a product. For types below 2 it also finds that product's
' top-level code and passes it to recursiveHijo. recursiveHijo queries the child rows of a code
' within the order picked in CmbOrdPro and recurses into them. Every query goes through
' iclsDevuelveDts, with table and column names chosen by OdbConnection.sTipoSistema. Other
' handlers fill and open Frmamp04 or Frmvts09, check quantities typed into dgvDevCapas, and let
' pnlSeries be dragged, sharing dragging, posicionX and posicionY across its three mouse handlers.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one child node under nodoP for each planning row whose parent is codigoP in the
    ''' selected order, and descends depth-first. It runs one query per expanded node. codigoP is
    ''' ByRef, so the reassignment below also changes the caller's variable.
    ''' </summary>
    Private Sub recursiveHijo(ByRef codigoP As String, ByRef padreHijo As String, ByRef nodoP As AdvancedDataGridView.TreeGridNode, ByVal sTipo As String, ByVal subgrupo As Integer)
        Dim nodoHijos As New AdvancedDataGridView.TreeGridNode
        Dim dtLeePadre As DataTable, sSql As String = ""

        ' Zero means no group filter. Any other value restricts the rows to that group, for
        ' example subgrupo 3 appends " and grupo=3".
        If subgrupo <> 0 Then
            sSql = " and grupo=" & subgrupo
        End If

        ' The order key compared with CmbOrdPro.Text is built in SQL as order number, folio, "->"
        ' and document type, plus "_" and the series when a series exists. The AdminPAQ branch
        ' uses IIF and the other branch uses CASE for the same key.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtLeePadre = iclsDevuelveDts.DevuelveDTS("EP.padre,EP.codigo,EP.producto,EP.idprodu01,Ccodigop01,M05.Cnombrep01,EP.Comp_mt,EP.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre,totalprod,salida_act,totalprod-salida_act saldo", "ESTRUC_PRODUCTO as EP INNER JOIN mgw10005 M05 ON EP.idprodu01=M05.cidprodu01 INNER JOIN planea_produccion PP ON EP.codigo=PP.codigo", "WHERE EP.padre='" & Replace(codigoP, "'", "''") & "' AND IIF(SERIEDOC='' or SERIEDOC is NULL,LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),rtrim(ltrim(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" + sSql, 3).Tables(0)
        Else
            dtLeePadre = iclsDevuelveDts.DevuelveDTS("pp.padre,pp.codigo,pp.producto,pp.idprodu01,CCODIGOPRODUCTO,M05.CNOMBREPRODUCTO Cnombrep01,EP.Comp_mt,pp.Cantidad,EP.Id_Molde,EP.Rh,comp_mt,EP.Proceso,EP.n_optimo,EP.nombre,totalprod,salida_act,totalprod-salida_act saldo,subgrupo",
                                                  "planea_produccion PP INNER JOIN admproductos M05 ON pP.idprodu01=M05.cidproducto left JOIN ESTRUC_PRODUCTO as EP  ON EP.codigo=PP.codigo",
                                                  "WHERE PP.padre='" & Replace(codigoP, "'", "''") & "' and case when SERIEDOC='' or SERIEDOC is NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else rtrim(ltrim(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "'" + sSql, 3).Tables(0)
        End If


        ' Rows come back already filtered to this parent. An empty table adds no nodes and ends
        ' this level.
        For i As Integer = 0 To dtLeePadre.Rows.Count - 1
            Dim Direccion As String = dtLeePadre.Rows(i)("padre")
            Dim Id As Integer, numHijos As String, NomImg As String = Nothing, band As String = Nothing
            numHijos = dtLeePadre.Rows(i)("saldo").ToString.Trim

            If numHijos.Contains("E") Then
                Dim numero As String = numHijos.Substring(0, numHijos.IndexOf("E"))
                Dim exponente As Integer = CDbl(numHijos.Substring(numHijos.IndexOf("E") + 1))
                If numero.Contains(".") Then
                    numero = numero.Replace(".", "")
                End If
                Dim valor As String = "0."
                For a As Integer = 1 To exponente - 1
                    valor += "0"
                Next
                valor += numero
                numHijos = valor
            End If

            ' The five cells are type, product name, quantity, output so far and balance. The
            ' formatting differs between branches only in the parentheses and digit-grouping
            ' arguments of FormatNumber.
            If sTipo = "General" Then
                If dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "4" = True Or dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "2" = True Or dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "1" = True Then
                    Dim nodosHijos As AdvancedDataGridView.TreeGridNodeCollection = nodoP.Nodes
                    nodoHijos = nodosHijos.Add({dtLeePadre.Rows(i)("comp_mt").ToString.Trim, dtLeePadre.Rows(i)("Cnombrep01").ToString.Trim, FormatNumber(dtLeePadre.Rows(i)("Cantidad"), iDecimalesUnidades, , , False), FormatNumber(dtLeePadre.Rows(i)("salida_act"), iDecimalesUnidades, , TriState.UseDefault, False), FormatNumber(dtLeePadre.Rows(i)("saldo"), iDecimalesUnidades, , , True)})
                Else
                    Dim nodosHijos As AdvancedDataGridView.TreeGridNodeCollection = nodoP.Nodes
                    nodoHijos = nodosHijos.Add({dtLeePadre.Rows(i)("comp_mt").ToString.Trim, dtLeePadre.Rows(i)("Cnombrep01").ToString.Trim, FormatNumber(dtLeePadre.Rows(i)("Cantidad"), iDecimalesUnidades, , , False), FormatNumber(dtLeePadre.Rows(i)("salida_act"), iDecimalesUnidades, , , True), FormatNumber(dtLeePadre.Rows(i)("saldo"), iDecimalesUnidades, , TriState.UseDefault, True)})
                End If

            Else

                Dim nodosHijos As AdvancedDataGridView.TreeGridNodeCollection = nodoP.Nodes
                nodoHijos = nodosHijos.Add({dtLeePadre.Rows(i)("comp_mt").ToString.Trim, dtLeePadre.Rows(i)("Cnombrep01").ToString.Trim, FormatNumber(dtLeePadre.Rows(i)("Cantidad"), iDecimalesUnidades, , , False), FormatNumber(dtLeePadre.Rows(i)("salida_act"), iDecimalesUnidades, , , True), FormatNumber(dtLeePadre.Rows(i)("saldo"), iDecimalesUnidades, , TriState.UseDefault, True)})

            End If
            ' An empty Rh value falls back to image 9. Otherwise the text is converted implicitly
            ' to the image index.
            Dim swImg As String = dtLeePadre.Rows(i)("Rh").ToString.Trim
            If swImg = "" Then
                Id = 9
            Else
                Id = swImg
            End If

            nodoHijos.ImageIndex = Id
            ' Only the "General" view recurses, and only for type codes 1, 2 and 4. Other types
            ' stay leaf nodes.
            If sTipo = "General" Then
                If dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "4" = True Or dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "2" = True Or dtLeePadre.Rows(i)("comp_mt").ToString.Trim = "1" = True Then
                    ' Overwriting codigoP does not disturb this loop, because dtLeePadre was
                    ' loaded before it. The row's own subgrupo becomes the group filter one level
                    ' down.
                    codigoP = dtLeePadre.Rows(i)("codigo")
                    nodoHijos.Expand()
                    recursiveHijo(codigoP, dtLeePadre.Rows(i)("padre").ToString.Trim, nodoHijos, sTipo, dtLeePadre.Rows(i)("subgrupo"))
                End If
            End If

        Next
    End Sub

    Private Sub tsbAutoriza_Click(sender As System.Object, e As System.EventArgs) Handles tsbAutoriza.Click
        Dim sDescrip As String

        ' Both the order and the component must be filled before Frmamp04 is opened.
        If txtOrdProd.Text = "" Then
            MsgBox("Debe de existir la orden de producción")
            Exit Sub
        End If
        If TxtCodigo.Text = "" Then
            MsgBox("Debe de existir el componente")
            Exit Sub
        End If

        Frmamp04.txtOrdProd.Text = txtOrdProd.Text
        sDescrip = txtDescComp.Text
        ' The product text is cut from txtDescComp at offsets measured from its last ">". A
        ' description too short for these offsets makes Substring throw.
        Frmamp04.cmbProductos.Text = TxtCodigo.Text & "  |  " & sDescrip.Substring(0, sDescrip.LastIndexOf(">") - 10) & " | " & txtSeriePla.Text
        Frmamp04.cmbProductos.SelectedValue = TxtCodigo.Text & "  |  " & sDescrip.Substring(1, sDescrip.LastIndexOf(">") - 7) & " | " & txtSeriePla.Text
        Frmamp04.txtCodigo.Text = TxtCodigo.Text & "  |  " & sDescrip.Substring(22, sDescrip.LastIndexOf(">") - 9) & " | " & txtSeriePla.Text

        ' The parent code is read from planea_produccion using the ident stored in identif.
        Frmamp04.txtPadre.Text = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", "where ident=" & identif, "I")
        Frmamp04.txtIdent.Text = identif
        Frmamp04.banderaSalidas = 0
        ' The dialog is modal, so this handler waits until Frmamp04 closes.
        Frmamp04.ShowDialog()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Creates a top-level row with blank numeric columns and stores it in the form-level nodoP.
    ''' </summary>
    Private Sub AgregarNodo(ByVal iTipoSec As Integer, ByVal sCodigo As String, ByVal sDescrip As String, ByVal dConsumo As Double, ByVal dEntrega As Double, sTipo As String, sGrupo As Integer)
        Dim sCamino As String
        nodoP = TreeGridView1.Nodes.Add({sCodigo, sDescrip, "", "", ""})
        nodoP.ImageIndex = iTipoSec
        nodoP.Expand()
        ' Types 0 and 1 get a subtree. Higher types show only the root row.
        If iTipoSec < 2 Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' padre='0' selects the product's top-level structure entry. The non-AdminPAQ
                ' query also narrows by the selected order key and by sGrupo.
                sCamino = iclsDevuelveDts.DevuelveValor("codigo", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO inner join planea_produccion PP ON PP.idprodu01=M05.CIDPRODUCTO", "where CCODIGOP01='" & Replace(sCodigo, "'", "''") & "' and padre='0'", "S").Trim
            Else
                sCamino = iclsDevuelveDts.DevuelveValor("pp.codigo", "estruc_producto EP inner join admProductos M05 on EP.idprodu01=M05.CIDPRODUCTO inner join planea_produccion PP ON PP.idprodu01=M05.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & Replace(sCodigo, "'", "''") & "' and ep.padre='0' and case when SERIEDOC='' or SERIEDOC is NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else rtrim(ltrim(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and subgrupo=" & sGrupo, "S").Trim
            End If


            ' sCamino is passed ByRef, so after this call it may hold the code of a deeper node.
            recursiveHijo(sCamino, sCodigo, nodoP, sTipo, sGrupo)
        End If
    End Sub
    Private Sub txtCodMp_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodMp.TextChanged

    End Sub
    Private Sub dgvDevCapas_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvDevCapas.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' A quantity is accepted only when column 3 of the component row is greater
                ' than or equal to column 6. An equal value is accepted. A non-numeric cell makes CDbl
                ' throw, and the Catch shows the message.
                If CDbl(DgvComponente.Item(3, iRenEnter).Value) < CDbl(dgvDevCapas.Item(6, dgvDevCapas.CurrentRow.Index).Value) = False Then
                    ' Copies column 9 of the component row at index iRenEnter into column 5 of the
                    ' current return row.
                    dgvDevCapas.Item(5, dgvDevCapas.CurrentRow.Index).Value = DgvComponente.Item(9, iRenEnter).Value
                Else
                    MsgBox("La cantidad no debe ser mayor a lo consumido")
                    Exit Sub
                End If
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pnlSeries_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlSeries.MouseMove
        Me.Cursor = Cursors.Arrow
        If dragging = True Then
            ' The panel moves by the pointer's offset from the grab point. Grabbed at (10,5) with
            ' the mouse now at (14,8), it shifts right 4 and down 3.
            pnlSeries.Location = New Point(pnlSeries.Location.X + e.X - posicionX, pnlSeries.Location.Y + e.Y - posicionY)
            Me.Refresh()
        End If
    End Sub

    Private Sub pnlSeries_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlSeries.MouseUp
        ' Ends the drag started in pnlSeries_MouseDown, so further mouse moves no longer
        ' reposition the panel.
        dragging = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' banderaG is set to 3 only for the duration of the catalogoF3 call and reset to 0 afterward.
    ''' Frmvts09 keeps the mode only while the lookup runs.
    ''' </summary>
    Private Sub btnGrid_Click(sender As System.Object, e As System.EventArgs) Handles btnGrid.Click
        Frmvts09.lblElimina.Visible = 0
        Frmvts09.dCantReq = 0
        Frmvts09.banderaG = 3
        ' Resolves the warehouse id from the code in column 2 of the current component row. It
        ' queries mgw10003 under AdminPAQ and admAlmacenes otherwise.
        Frmvts09.iidAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMACEN", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigoa01='", "where ccodigoalmacen='") & Replace(Convert.ToString(DgvComponente.Item(2, DgvComponente.CurrentRow.Index).Value), "'", "''") & "'", "I")
        ' The value returned by the catalogue lookup is formatted to iDecimalesUnidades places and
        ' written into column 5.
        DgvComponente.Item(5, DgvComponente.CurrentRow.Index).Value = FormatNumber(catalogoF3("", "", "", "", "", Frmvts09), iDecimalesUnidades, , TriState.UseDefault, False)
        Frmvts09.banderaG = 0
    End Sub
    ''' <summary>
    ''' Records where inside the panel the mouse was pressed. pnlSeries_MouseMove measures its
    ''' offsets from this point.
    ''' </summary>
    Private Sub pnlSeries_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlSeries.MouseDown
        dragging = True
        posicionX = e.X
        posicionY = e.Y
    End Sub
End Class
