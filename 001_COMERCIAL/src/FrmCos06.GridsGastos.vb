' Fills and folds the expense-breakdown grids. LlenaGrupos calls llenarVariosGrid once per visible
' concept. It queries that concept's costs with estado 0, joined to their processes under
' FrmCos01's filter string, and walks FrmCos01._listaProc1 in order. For each process it appends
' at most one row with cost per hour or factor, hours and amount. pic1_Click serves all twenty
' expander pictures, indexing the shared expanded and grSize lists by the number in the picture's
' name.
Partial Public Class FrmCos06
    Inherits System.Windows.Forms.Form

    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private pic As PictureBox
    Private expanderPanel As Panel
    Private expanderGroup As GroupBox

    Private Sub FrmCos06_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub llenarVariosGrid(ByRef concepto As String, ByRef pos As Integer, ByRef lstDgv As List(Of DataGridView), ByRef cadena As String)
        Dim dt As DataTable
        dt = ICLSdevuelveDts.DevuelveDTS(
                "tblcostosgraltk.Codcosto,tblcostosgraltk.nomcosto,procesos.clave,tbldetalleCostostk.porcentaje,tblcostosgraltk.Montocosto,cantidad,Factor,tblcostosgraltk.idcosto,nombre",
                "tblcostosgraltk INNER JOIN tbldetalleCostostk ON tblcostosgraltk.idcosto = tbldetalleCostostk.idcosto INNER JOIN procesos ON procesos.id_pross =tbldetalleCostostk.idproceso INNER JOIN tblConcepGastosPrinovio ON tbldetalleCostostk.idconcepto = tblConcepGastosPrinovio.idconcepto",
                "WHERE (" & cadena & ") AND tblcostosgraltk.estado=0 AND tblConcepGastosPrinovio.Codconcep ='" & If(concepto, "").Replace("'", "''") & "'", 2).Tables(0)
        Dim val As Integer = 2
        Dim acumuladoProductos As Double

        For o As Integer = 0 To FrmCos01._listaProc1.Count - 1
            acumuladoProductos = 0
            For k As Integer = 0 To dt.Rows.Count - 1
                If dt(k)(2).ToString.Trim = FrmCos01._listaProc1(o).DcveProceso Then
                    acumuladoProductos = FrmCos01._listaProc1(o).Dprod_hr
                    If acumuladoProductos > 0 Then
                        lstDgv(pos).Rows.Add()
                        lstDgv(pos).Item(1, val).Value = dt(k)(0).ToString.Trim
                        lstDgv(pos).Item(2, val).Value = dt(k)(1).ToString.Trim & " <<" & dt(k)(8).ToString.Trim & ">>"

                        If CDbl(dt(k)(6).ToString.Trim) = 0 Then
                            Dim cantiHr As Double = ICLSdevuelveDts.DevuelveValor("cantidadhr", "tblcostunidmtks INNER JOIN tblcostosgraltk ON tblcostunidmtks.idunidad = tblcostosgraltk.idunidad", "WHERE idcosto=" & dt(k)(7).ToString.Trim, "S").Trim()
                            Dim monto As Double = dt(k)(4)

                            lstDgv(pos).Item(3, val).Value = FormatNumber(((CDbl(dt(k)(3).ToString.Trim) / 100 * monto / CDbl(dt(k)(5).ToString.Trim)) / cantiHr), CInt(FrmCos01.txtDecimal.Text), TriState.False, TriState.UseDefault, TriState.UseDefault)
                        Else
                            lstDgv(pos).Item(8, val).Value = dt(k)(6).ToString.Trim
                        End If

                        lstDgv(pos).Item(4, val).Value = FormatNumber((CDbl(FrmCos01.txtCantidad.Text) * 1 / acumuladoProductos), CInt(FrmCos01.txtDecimal.Text), TriState.UseDefault, TriState.UseDefault, TriState.True)
                        lstDgv(pos).Item(5, val).Value = FormatNumber(dt(k)(4) * lstDgv(pos).Item(4, val).Value, CInt(FrmCos01.txtDecimal.Text), TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        val += 1
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub

    Private Function crearLista(Of T)(ByVal ParamArray valores() As T) As List(Of T)
        Dim LisRes As New List(Of T)
        LisRes.AddRange(valores)
        Return LisRes
    End Function

    Private Sub pic1_Click(sender As Object, e As EventArgs) Handles pic1.Click, pic2.Click, pic3.Click, Pic4.Click, Pic5.Click, Pic6.Click, Pic7.Click, Pic8.Click, Pic9.Click, Pic10.Click, Pic11.Click, Pic12.Click, Pic13.Click, Pic14.Click, Pic15.Click, Pic16.Click, Pic17.Click, Pic18.Click, Pic19.Click, Pic20.Click
        pic = TryCast(sender, PictureBox)
        If pic Is Nothing Then Exit Sub
        expanderPanel = TryCast(pic.Parent, Panel)
        If expanderPanel Is Nothing Then Exit Sub
        expanderGroup = TryCast(expanderPanel.Parent, GroupBox)
        If expanderGroup Is Nothing Then Exit Sub

        Dim index As Integer = CInt(Mid(pic.Name, 4)) - 1
        Dim exp As Boolean = expanded(index)
        Dim gsize As Size = grSize(index)
        exp = (exp = False)
        If exp = True Then
            pic.Image = My.Resources.ExpanderUp
            expanderGroup.Size = gsize
        Else
            pic.Image = My.Resources.ExpanderDown
            expanderGroup.Size = expanderPanel.Size
        End If
        expanded(index) = exp
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
