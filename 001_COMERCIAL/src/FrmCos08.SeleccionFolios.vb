' Form code that moves rows between two grids and that looks up and removes a cost apportionment
' by folio. The three radio buttons pick folio range, date range or free selection, and
' estadoControl enables the matching controls. In free mode the move buttons shift the first two
' columns of rows between dgvFuente and dgvDestino. btnProd runs a search, loads the chosen
' folio's rows from tblprorrateoop into dgvConsulta and enables tsbEliminar. eliminaProrrateo
' reads those same grid rows to reset entry costs through the SDK before it deletes the folio's
' records, so the grid must be loaded first.
Imports System
Imports System.Data.Odbc
Imports Newtonsoft
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"
#End Region

#Region "Controles Botones"
   ''' <summary>
   ''' Copies only columns 0 and 1 of the current source row into the destination, then removes that
   ''' row from the source; the RowCount check makes this a no-op when the source is empty.
   ''' </summary>
   Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
      If dgvFuente.RowCount > 0 Then
         dgvDestino.Rows.Add(dgvFuente(0, dgvFuente.CurrentRow.Index).Value, dgvFuente(1, dgvFuente.CurrentRow.Index).Value)
         dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
      End If
   End Sub
   ''' <summary>
   ''' Every row is copied before the single Clear, so removing rows never shifts the indexes the
   ''' loop is reading.
   ''' </summary>
   Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
      For i As Integer = 0 To dgvFuente.RowCount - 1
         dgvDestino.Rows.Add(dgvFuente(0, i).Value, dgvFuente(1, i).Value)
      Next
      dgvFuente.Rows.Clear()
   End Sub

   ''' <summary>
   ''' Mirror of btnAgregaUno, moving the current destination row back to the source.
   ''' </summary>
   Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
      If dgvDestino.RowCount > 0 Then
         dgvFuente.Rows.Add(dgvDestino(0, dgvDestino.CurrentRow.Index).Value, dgvDestino(1, dgvDestino.CurrentRow.Index).Value)
         dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
      End If
   End Sub

   Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
      For i As Integer = 0 To dgvDestino.RowCount - 1
         dgvFuente.Rows.Add(dgvDestino(0, i).Value, dgvDestino(1, i).Value)
      Next
      dgvDestino.Rows.Clear()
   End Sub

   Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
   End Sub
#End Region
#Region "Eventos Radio Button"
    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged
        ' Folio mode enables the start and end folio combos.
        If rdbFolio.Checked Then estadoControl(Verdadero, Verdadero, Falso, Falso, Falso, Falso, Falso, Falso, Falso, Falso)
    End Sub

    ''' <summary>
    ''' Date mode enables both date pickers and both grids, but only the add-one button among the
    ''' four move buttons.
    ''' </summary>
    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged
        If rdbFecha.Checked Then estadoControl(Falso, Falso, Verdadero, Verdadero, Verdadero, Verdadero, Verdadero, Falso, Falso, Falso)
    End Sub

    ''' <summary>
    ''' Free mode enables both grids and all four move buttons, and it leaves the folio combos and
    ''' date pickers disabled.
    ''' </summary>
    Private Sub rdbLibre_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLibre.CheckedChanged
        If rdbLibre.Checked Then
            estadoControl(Falso, Falso, Falso, Falso, Verdadero, Verdadero, Verdadero, Verdadero, Verdadero, Verdadero)
            dgvFuente.Refresh()
        End If
    End Sub

   ''' <summary>
   ''' The flags are positional: folio start, folio end, date start, date end, source grid,
   ''' destination grid, add one, add all, return one, return all.
   ''' </summary>
   Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean)
      cmbFolioInicio.Enabled = opc1
      cmbFolioFin.Enabled = opc2
      dtpFechaI.Enabled = opc3
      dtpFechaF.Enabled = opc4
      dgvFuente.Enabled = opc5
      dgvDestino.Enabled = opc6
      btnAgregaUno.Enabled = opc7
      btnAgregaTodo.Enabled = opc8
      btnRegresaUno.Enabled = opc9
      btnRegresaTodo.Enabled = opc10
   End Sub
#End Region
#Region "Folios"
   Private Sub cmbFolioFin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioFin.SelectedIndexChanged

   End Sub

   Private Sub cmbFolioInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedIndexChanged
   End Sub

   ''' <summary>
   ''' If any of the five text boxes has text, the user is asked to confirm; the ElseIf chain stops
   ''' at the first non-empty box, and answering No cancels the close.
   ''' </summary>
   Private Sub FrmCos08_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

      Dim opc As Boolean = Falso
      If TxtCodigo.Text > "" Then
         opc = Verdadero
      ElseIf txtCodConcep.Text > "" Then
         opc = Verdadero
      ElseIf txtCodAlm.Text > "" Then
         opc = Verdadero
      ElseIf txtCodMaq.Text > "" Then
         opc = Verdadero
      ElseIf txtImporte.Text > "" Then
         opc = Verdadero
      End If

      If opc Then
         If MsgBox("¿Deseas salir del módulo sin guardar cambios?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            e.Cancel = Verdadero
         Else

         End If
      End If


   End Sub

   ''' <summary>
   ''' Shows the query panel and clears dgvConsulta, so stale results from an earlier search are not
   ''' shown.
   ''' </summary>
   Private Sub tsbConsultar_Click(sender As Object, e As EventArgs) Handles tsbConsultar.Click
      pnlProrra.Visible = Verdadero
      tsbNuevo.Enabled = Verdadero
      tsbGuardar.Enabled = Falso
      tsbConsultar.Enabled = Verdadero
      tsbAgregar.Enabled = Falso
      dgvProrrateo.Visible = Falso
      dgvConsulta.Rows.Clear()
   End Sub

   ''' <summary>
   ''' Returns to the apportionment view and disables tsbEliminar, which is enabled again only once
   ''' btnProd loads a folio.
   ''' </summary>
   Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
      pnlProrra.Visible = Falso
      tsbNuevo.Enabled = Falso
      tsbGuardar.Enabled = Verdadero
      tsbConsultar.Enabled = Verdadero
      tsbAgregar.Enabled = Verdadero
      tsbEliminar.Enabled = Falso
      dgvProrrateo.Visible = Verdadero
   End Sub

   Private Sub btnProd_Click(sender As Object, e As EventArgs) Handles btnProd.Click
      OdbConnection.GCampo1 = "folio"
      ' The second field builds a text value by prefixing 'Importe' to the units.
      OdbConnection.GCampo2 = "'Importe' + str(TM.unidades)"
      OdbConnection.GCampo3 = "unidades"
      OdbConnection.Gtabla = "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto"
      ' The condition ends in an open "and ", so it is only complete once more text follows it.
      OdbConnection.GCondicion = "where concep='CT' and "

      dgvConsulta.Rows.Clear()
      ' After the search, the chosen code and identifier are read from FrmGen002_Busquedas's
      ' shared fields; an empty code skips loading and leaves the grid cleared.
      iclsConfiguraControl.BuscaF3(txtFolio, 1, 0, Nothing)
      txtFolio.Text = FrmGen002_Busquedas.GCodigo
      If txtFolio.Text > "" Then
         ' With the leading-digit option off, 0.5 at two decimals shows as ".50", and negatives
         ' appear in parentheses.
         lblImporte.Text = FormatNumber(FrmGen002_Busquedas.Gidentificador, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True)
         tsbEliminar.Enabled = Verdadero

         ' Val reads the leading number and CLng rounds it, so "00123" gives "123" and "12.7"
         ' gives "13".
         Dim folio As String = CStr(CLng(Val(txtFolio.Text)))
         Dim dtsConsulta As DataTable = iCLSdevuelveDts.DevuelveDTS("folio,ordprod,codigo,descrip,cantidad,costonue,costoant", "tblprorrateoop", "where folio=" & folio, 0).Tables(0)
         For i As Integer = 0 To dtsConsulta.Rows.Count - 1
            ' The columns are folio, order, code, description, quantity, new cost and old cost;
            ' the old cost in column 6 is formatted without digit grouping, and eliminaProrrateo
            ' later reads it back.
            dgvConsulta.Rows.Add(dtsConsulta(i)(0), dtsConsulta(i)(1), dtsConsulta(i)(2), dtsConsulta(i)(3), FormatNumber(dtsConsulta(i)(4), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True), FormatNumber(dtsConsulta(i)(5), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True), FormatNumber(dtsConsulta(i)(6), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
         Next
      End If
   End Sub


   Private Sub tsbEliminar_Click_1(sender As Object, e As EventArgs) Handles tsbEliminar.Click
      Try

         ' Confirming does not delete anything; it brings the password panel to the front and
         ' disables pnlProrra.
         If MsgBox("¿Desea eliminar el prorrateo? si selecciona sí, se verán afectados los costos actuales de la orden de producción y tendrá que aplicar un recosteo.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            pnlPwd.Visible = Verdadero
            pnlPwd.BringToFront()
            pnlProrra.Enabled = Falso

         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try
   End Sub

    ''' <summary>
    ''' Removes the apportionment for the folio in txtFolio and restores each product's entry cost.
    ''' The local rows and the CT transactions are deleted after the loop, so an early exit leaves
    ''' them in place.
    ''' </summary>
    Private Sub eliminaProrrateo()
        Dim aux As Long
        Dim folio As String = CStr(CLng(Val(txtFolio.Text)))

        ' Uses dgvConsulta's columns 1 (order), 2 (product code) and 6 (old cost) as btnProd
        ' filled them.
        For i As Integer = 0 To dgvConsulta.Rows.Count - 1
            Dim dtsProdMov As DataTable
            Dim codigo As String
            Dim existencia As String
            Dim sImpreso As String

            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' Finds the movement whose extra text equals the row's order (column 1) with the
                ' row's product code (column 2). Quotes are doubled for the SQL literal. Only row
                ' 0 of the result is used, and an empty result makes that indexing throw.
                dtsProdMov = iCLSdevuelveDts.DevuelveDTS("CIDMOVIM01,M08.CIDDOCUM01", "mgw10010 M10 inner join mgw10005 M05 on M10.CIDPRODU01=M05.CIDPRODU01 inner join mgw10008 M08 on M10.CIDDOCUM01=M08.CIDDOCUM01", "where M10.CTEXTOEX01='" & Replace(Convert.ToString(dgvConsulta(1, i).Value), "'", "''") & "' and CCODIGOP01='" & Replace(Convert.ToString(dgvConsulta(2, i).Value), "'", "''") & "'", 0).Tables(0)
                ' The document's printed flag is cleared before the SDK changes the entry cost. It
                ' is set back to its earlier value only after a successful call, so an SDK error leaves it at 0.
                sImpreso = iCLSdevuelveDts.DevuelveValor("cimpreso", "mgw10008", "WHERE ciddocum01=" & dtsProdMov(0)(1), "I")
                iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=0 WHERE ciddocum01=" & dtsProdMov(0)(1))
            Else
                ' Same lookup and printed-flag handling as the first branch, against the adm
                ' tables.
                dtsProdMov = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO,M08.CIDDOCUMENTO", "admMovimientos M10 inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admDocumentos M08 on M10.CIDDOCUMENTO=M08.CIDDOCUMENTO", "where M10.CTEXTOEXTRA1='" & Replace(Convert.ToString(dgvConsulta(1, i).Value), "'", "''") & "' and CCODIGOPRODUCTO='" & Replace(Convert.ToString(dgvConsulta(2, i).Value), "'", "''") & "'", 0).Tables(0)
                sImpreso = iCLSdevuelveDts.DevuelveValor("CIMPRESO", "admDocumentos", "WHERE CIDDOCUMENTO=" & dtsProdMov(0)(1), "I")
                iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=0 WHERE CIDDOCUMENTO=" & dtsProdMov(0)(1))
            End If

            ' The SDK is started for each row and ended on both the failure path and the success
            ' path.
            iclsFuncionesSDK.iniciaSDK()

            codigo = dtsProdMov(0)(0)
            ' The old cost text, for example "1234.50", becomes 1234.5 through CDbl and is passed
            ' as "1234.5".
            existencia = CStr(CDbl(dgvConsulta(6, i).Value))
            aux = SDK_ADMW.fModificaCostoEntrada(codigo, existencia)

            ' This delete runs before the result check, so the movement's SA and SP cost rows are
            ' removed even when the SDK call returns an error.
            iClsManttoTablas.operacion("delete from tblmovcostos where idmovim=" & dtsProdMov(0)(0) & " and (tipo='SA' or tipo='SP')")
            ' A nonzero result stops the whole method, so rows processed earlier keep their
            ' changed costs while this folio's records stay in place.
            If aux <> 0 Then
                MensajeError(aux)
                iclsFuncionesSDK.terminaSDK()
                Exit Sub
            End If

            iclsFuncionesSDK.terminaSDK()

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=" & sImpreso & " WHERE ciddocum01=" & dtsProdMov(0)(1))
            Else
                iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=" & sImpreso & " WHERE CIDDOCUMENTO=" & dtsProdMov(0)(1))

            End If
        Next
        ' Movements are deleted through a join on transacciodocto before the documents themselves,
        ' because that join needs the document rows to find them.
        iClsManttoTablas.operacion("DELETE FROM tblprorrateoop where folio=" & folio)
        iClsManttoTablas.operacion("delete transacciomovi from transacciomovi TM inner join transacciodocto TD on TM.iddocto=TD.iddocto where TD.folio=" & folio & " and concep='CT'")
        iClsManttoTablas.operacion(" delete from transacciodocto where folio=" & folio & " and concep='CT'")

        ' The log entry uses txtFolio's raw text, not the normalized folio used in the deletes.
        iClsManttoTablas.bitacora(txtFolio.Text, "ELIMINADO", "Prorrateo de gastos")
        MsgBox("La transacción se realizó de forma exitosa")
        dgvConsulta.Rows.Clear()
        tsbEliminar.Enabled = Falso
    End Sub
#End Region
End Class
