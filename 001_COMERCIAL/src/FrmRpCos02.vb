' Builds a cost-proration report for production orders (documents with concept 'CT') and exports
' it to Excel. The user picks orders in one of three ways: a folio range chosen through F3
' lookups, a date range, or a free list moved between two grids. tsbAceptarMovEnl_Click turns that
' choice into a WHERE clause and joins the orders with the proration table. It then fills dgv1
' with one subtotal row after each folio and hands the grid to the Office exporter. The radio
' buttons go through activaOpcion, which switches which input controls are enabled.
Imports System
Public Class FrmRpCos02
    ''' <summary>
    ''' Shared helper that sets up the form and runs the F3 lookup dialog.
    ''' </summary>
    Dim iclsConfiguraControl As New CLSConfiguraControl
    ''' <summary>
    ''' Query helper used by every data read on this form. DevuelveDTS takes select list, FROM
    ''' clause and WHERE clause as separate strings and returns a DataSet.
    ''' </summary>
    Dim ICLSdevuelveDts As New CLSdevuelveDts

    Private Sub FrmRpCos02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iclsConfiguraControl.InicializaForm(Me, "Reportes")
        Me.BackColor = SystemColors.Control
        lblTitulo.Text = "Prorrateo de Órdenes de Producción"

        ''folio
        Dim dt As DataTable = ICLSdevuelveDts.DevuelveDTS("folio", "transacciodocto", "where concep='CT'", 0).Tables(0)
        Dim iRenglon As Integer
        For iRenglon = 0 To dt.Rows.Count - 1
            dgvFuente.Rows.Add(dt(iRenglon).Item(0))
        Next
    End Sub

    Private Sub btnProdIni_Click(sender As Object, e As EventArgs) Handles btnProdIni.Click
        Try
            Dim dtsProductos As DataTable
            ' The two branches build the same three lookup columns (code, description, identifier)
            ' for the two database dialects. The description is the product name when the
            ' movement's product is of type 3, and otherwise the 'NOR' extra-expense name.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsProductos = ICLSdevuelveDts.DevuelveDTS("folio Código,IIF(ISNULL(cnombrep01),nomgtoext,cnombrep01) Descripción,folio identificador", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto LEFT JOIN mgw10005 M05 ON (TM.idprod=M05.cidprodu01 and CTIPOPRO01=3) LEFT JOIN tblgextras GE ON (TM.idprod=GE.idgtoext and tipogasto='NOR')", "where concep='CT'", 0).Tables(0)
            Else
                dtsProductos = ICLSdevuelveDts.DevuelveDTS("folio Codigo,(case when (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) is NULL then  (select nomgtoext from  tblgextras where idgtoext= idprod and tipogasto='NOR') else (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) end ) Descripcion,folio identificador", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto", "where concep='CT'", 0).Tables(0)
            End If
            ' The lookup dialog leaves the chosen code in the shared FrmGen002_Busquedas.GCodigo,
            ' which the next line copies into the start-folio box.
            iclsConfiguraControl.BuscaF3(txtProdIni, 0, 1, dtsProductos)
            txtProdIni.Text = FrmGen002_Busquedas.GCodigo
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnProdFin_Click(sender As Object, e As EventArgs) Handles btnProdFin.Click
        Dim dtsProductos As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtsProductos = ICLSdevuelveDts.DevuelveDTS("folio codigo,IIF(ISNULL(cnombrep01),nomgtoext,cnombrep01) descripcion,folio identificador", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto LEFT JOIN mgw10005 M05 ON (TM.idprod=M05.cidprodu01 and CTIPOPRO01=3) LEFT JOIN tblgextras GE ON (TM.idprod=GE.idgtoext and tipogasto='NOR')", "where concep='CT'", 0).Tables(0)
        Else
            dtsProductos = ICLSdevuelveDts.DevuelveDTS("folio Codigo,(case when (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) is NULL then  (select nomgtoext from  tblgextras where idgtoext= idprod and tipogasto='NOR') else (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) end ) Descripcion,folio identificador", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto", "where concep='CT'", 0).Tables(0)
        End If
        ' The chosen value is read back from GCodigo into the end-folio box, not from the control
        ' passed to BuscaF3.
        iclsConfiguraControl.BuscaF3(txtProdIni, 5, 1, dtsProductos)
        txtProdFin.Text = FrmGen002_Busquedas.GCodigo

    End Sub
    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            ' Moves the highlighted row: copies its two cells to the destination grid, then
            ' removes it from the source. The removal must come second, because CurrentRow.Index
            ' is read again for the copy.
            dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value,
                                dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Dim iRenglon As Integer
        ' Copies every source row before clearing, so the source grid is left empty and the
        ' destination keeps all rows in their original order.
        For iRenglon = 0 To dgvFuente.RowCount - 1
            dgvDestino.Rows.Add(dgvFuente.Item(0, iRenglon).Value,
                                   dgvFuente.Item(1, iRenglon).Value)
        Next
        dgvFuente.Rows.Clear()
    End Sub
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        ' Mirror of btnAgregaUno_Click, moving the current destination row back to the source
        ' grid.
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value,
                              dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub
    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        Dim iRenglon As Integer
        For iRenglon = 0 To dgvDestino.RowCount - 1
            dgvFuente.Rows.Add(dgvDestino.Item(0, iRenglon).Value,
                                   dgvDestino.Item(1, iRenglon).Value)
        Next
        dgvDestino.Rows.Clear()
    End Sub
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            Dim dts As DataTable
            Dim condicion As String = ""
            ' Builds condicion from whichever mode is checked. Each branch either exits with a
            ' message or leaves a complete "where ..." clause that gets " and concep='CT'"
            ' appended later.
            If rdbFolio.Checked = True Then
                ' The message appears only when both boxes are empty. If just one is empty, CInt
                ' fails on the next test and the Catch shows the exception text.
                If txtProdIni.Text = "" And txtProdFin.Text = "" Then
                    MsgBox("No hay órdenes de producción a consultar", MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf CInt(txtProdIni.Text) > CInt(txtProdFin.Text) Then
                    MsgBox("El folio inicial no debe ser mayor al folio final", MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    Dim folioIni As Integer = CInt(txtProdIni.Text)
                    Dim folioFin As Integer = CInt(txtProdFin.Text)
                    ' Folios are parsed to Integer and written with invariant culture, so only
                    ' digits reach the SQL. For example, 15 and 20 give "where TD.folio>=15 and
                    ' TD.folio<=20".
                    condicion = "where TD.folio>=" + folioIni.ToString(Globalization.CultureInfo.InvariantCulture) + " and TD.folio<=" + folioFin.ToString(Globalization.CultureInfo.InvariantCulture)
                End If
            ElseIf rdbFecha.Checked = True Then

                ' Round-tripping through FormatDateTime's short-date text drops the time part, so
                ' the range covers whole days once formatted as yyyy-MM-dd.
                Dim fi As DateTime = FormatDateTime(dtpFechaI.Value, 2)
                Dim ff As DateTime = FormatDateTime(dtpFechaF.Value, 2)
                ' Asks the database for the lowest and highest 'CT' folio dated within the range
                ' and returns them as ready-made SQL text such as "PR.folio>=3 and PR.folio<=9".
                ' Any 'CT' folio between those two limits is then included, even one dated outside
                ' the range.
                condicion = "where " +
                    ICLSdevuelveDts.DevuelveValor("'PR.folio>=' + ltrim(str( min(folio))) + ' and PR.folio<=' + ltrim(str( max(folio)))", "transacciodocto", "where convert(date, fecha) between  '" & fi.ToString("yyyy-MM-dd") & "' and '" & ff.ToString("yyyy-MM-dd") & "' and concep='CT'", "S")
                ' With no documents in the range, min and max have no value, and a result that
                ' contains "NULL" is treated as "no data" before any report query runs.
                If condicion.Contains("NULL") Then
                    MsgBox("No existe información con este rango de fecha, intentelo nuevamente", vbOKOnly + MsgBoxStyle.Exclamation, "LORLEREL i Producción")
                    Exit Sub
                End If

            Else
                If dgvDestino.Rows.Count = 0 Then
                    MsgBox("No hay elementos seleccionados", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    Dim iRenglonD As Integer
                    For iRenglonD = 0 To dgvDestino.Rows.Count - 1
                        ' Each selected folio is parsed with CInt and joined with commas. Rows 5
                        ' and 7 give "5,7,", and the trailing comma is cut on the next line to
                        ' form "where TD.folio in (5,7)".
                        condicion = condicion & CInt(dgvDestino.Item(0, iRenglonD).Value).ToString(Globalization.CultureInfo.InvariantCulture) & ","

                    Next
                    condicion = condicion.Substring(0, condicion.Length - 1)
                    condicion = "where TD.folio in (" + condicion + ")"
                End If

            End If
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' In the AdminPAQ case this branch only assigns dts, and no grid filling or export
                ' follows.
                dts = ICLSdevuelveDts.DevuelveDTS("", "", "", 0).Tables(1)
            Else
                ' Selects 16 columns per proration row: 0 folio, 1 name, 2 order, 3 code, 4
                ' description, 5 quantity, 6 old cost, 7 new cost, 8 cost difference, 9 quantity
                ' times difference, 10 quantity times old cost, 11 quantity times new cost, 12 to
                ' 15 type, user, date and time.
                dts = ICLSdevuelveDts.DevuelveDTS("PR.folio,(case when (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) is NULL then  (select nomgtoext from  tblgextras where idgtoext= idprod and tipogasto='NOR') else (select CNOMBREPRODUCTO from admProductos where CIDPRODUCTO=idprod and CTIPOPRODUCTO=3) end ),PR.ordprod,codigo,descrip ,PR.cantidad,PR.costoant,PR.costonue,PR.costonue-PR.costoant,PR.cantidad*(PR.costonue-PR.costoant),PR.cantidad*PR.costoant,PR.cantidad*PR.costonue,PR.tipo,PR.usuario,PR.fecha,PR.hora", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto inner join tblprorrateoop PR on TD.folio=PR.folio", condicion & " and concep='CT'", 7).Tables(0)
                dgv1.Rows.Clear()
                ' Reading row 0 throws when the query returns nothing, and the Catch below then
                ' reports it. The grouping that follows expects rows of the same folio to arrive
                ' next to each other.
                Dim Identificador As String = dts(0).Item(0)
                Dim TOp As Double = 0
                Dim iRenglon As Integer
                For iRenglon = 0 To dts.Rows.Count - 1
                    ' Control-break on folio: TOp adds up column 9 (quantity times cost
                    ' difference) for the current folio. When the folio changes, a subtotal row is
                    ' written before the new folio's first row, and TOp restarts from that row's
                    ' value.
                    If Identificador = dts(iRenglon).Item(0) Then
                        If iRenglon = 0 Then
                            ' Grid column 10 is left blank here because it is where subtotal rows
                            ' place TOp. Every later query column therefore shifts one grid column
                            ' to the right.
                            dgv1.Rows.Add(dts(iRenglon).Item(0),
                                          dts(iRenglon).Item(1),
                                          dts(iRenglon).Item(2),
                                          dts(iRenglon).Item(3),
                                          dts(iRenglon).Item(4),
                                          dts(iRenglon).Item(5),
                                          dts(iRenglon).Item(6),
                                          dts(iRenglon).Item(7),
                                          dts(iRenglon).Item(8),
                                          dts(iRenglon).Item(9),
                                          "",
                                          dts(iRenglon).Item(10),
                                          dts(iRenglon).Item(11),
                                          dts(iRenglon).Item(12),
                                          dts(iRenglon).Item(13),
                                          dts(iRenglon).Item(14),
                                          dts(iRenglon).Item(15))
                        Else
                            ' Rows after the first of the same folio stop at column 11, so type,
                            ' user, date and time appear only on the first row of each folio.
                            dgv1.Rows.Add(dts(iRenglon).Item(0),
                                          dts(iRenglon).Item(1),
                                          dts(iRenglon).Item(2),
                                          dts(iRenglon).Item(3),
                                          dts(iRenglon).Item(4),
                                          dts(iRenglon).Item(5),
                                          dts(iRenglon).Item(6),
                                          dts(iRenglon).Item(7),
                                          dts(iRenglon).Item(8),
                                          dts(iRenglon).Item(9),
                                          "",
                                          dts(iRenglon).Item(10),
                                          dts(iRenglon).Item(11))
                        End If
                        TOp += CDbl(dts(iRenglon).Item(9))
                    Else
                        Identificador = dts(iRenglon).Item(0)
                        ' Subtotal row: ten blanks and then TOp in grid column 10, formatted with
                        ' the configured unit decimals. For example, folio 10 rows worth 100 and
                        ' 50 followed by a folio 12 row worth 30 write a 150 subtotal here before
                        ' folio 12's row.
                        dgv1.Rows.Add(
                            "",
                            "",
                            "",
                            "",
                            "",
                            "",
                            "",
                            "",
                            "",
                            "",
                            FormatNumber(TOp, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault))
                        dgv1.Rows.Add(dts(iRenglon).Item(0),
                                      dts(iRenglon).Item(1),
                                      dts(iRenglon).Item(2),
                                      dts(iRenglon).Item(3),
                                      dts(iRenglon).Item(4),
                                      dts(iRenglon).Item(5),
                                      dts(iRenglon).Item(6),
                                      dts(iRenglon).Item(7),
                                      dts(iRenglon).Item(8),
                                      dts(iRenglon).Item(9),
                                      "",
                                      dts(iRenglon).Item(10),
                                      dts(iRenglon).Item(11),
                                      dts(iRenglon).Item(12),
                                      dts(iRenglon).Item(13),
                                      dts(iRenglon).Item(14),
                                      dts(iRenglon).Item(15))
                        TOp = 0
                        TOp += CDbl(dts(iRenglon).Item(9))
                    End If
                Next
                ' Closes the last group, which no folio change follows. In the example above, this
                ' writes the 30 subtotal for folio 12.
                dgv1.Rows.Add(
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                            FormatNumber(TOp, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault))
                If dgv1.Rows.Count > 0 Then
                    Dim exportador As New ClsAutomatizacionOffice
                    Dim iRespuesta As Integer
                    ' Exports the grid with the form title and today's short date as header. The
                    ' result code is compared with the exporter's constants so export errors and a
                    ' missing Excel installation get different messages.
                    iRespuesta = exportador.ExportarGridAExcel(dgv1, lblTitulo.Text, "", "Fecha de impresión:    " & FormatDateTime(Now, 2), "")
                    If iRespuesta = ClsAutomatizacionOffice.ERROREXPORTAR Then
                        MsgBox("Error al tratar de exportar a MS Excel", MsgBoxStyle.OkOnly)
                    ElseIf iRespuesta = ClsAutomatizacionOffice.NOHAYEXCEL Then
                        MsgBox("Esta computadora no tiene instalado MS Excel", MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("No hay elementos que mostrar", MsgBoxStyle.Exclamation)

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the enabled state of each input control and the checked state of the three radio
    ''' buttons in one call. Parameters follow the order of the assignments below, so callers must
    ''' pass all fifteen in that order.
    ''' </summary>
    Private Sub activaOpcion(opc01 As Boolean,
                          opc02 As Boolean,
                          opc03 As Boolean,
                          opc04 As Boolean,
                          opc05 As Boolean,
                          opc06 As Boolean,
                          opc07 As Boolean,
                          opc08 As Boolean,
                          opc09 As Boolean,
                          opc10 As Boolean,
                          opc11 As Boolean,
                          opc12 As Boolean,
                          opc13 As Boolean,
                          opc14 As Boolean,
                          opc15 As Boolean)
        txtProdIni.Enabled = opc01
        txtProdFin.Enabled = opc02

        btnProdIni.Enabled = opc03
        btnProdFin.Enabled = opc04


        rdbFolio.Checked = opc05
        rdbFecha.Checked = opc06

        dtpFechaI.Enabled = opc07
        dtpFechaF.Enabled = opc08

        dgvFuente.Enabled = opc09
        dgvDestino.Enabled = opc10
        btnAgregaUno.Enabled = opc11
        btnAgregaTodo.Enabled = opc12
        btnRegresaUno.Enabled = opc13
        btnRegresaTodo.Enabled = opc14
        rdbLibre.Checked = opc15
    End Sub

    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged

    End Sub

    ''' <summary>
    ''' One handler for all three radio buttons. The clicked button is found by its Name, and each
    ''' mode turns on only its own inputs. The mode of the checked button also decides which branch
    ''' tsbAceptarMovEnl_Click takes.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click, rdbFecha.Click, rdbLibre.Click
        Dim Rboton As RadioButton = sender
        If Rboton.Name = "rdbFolio" Then
            activaOpcion(True, True, True, True, True, False, False, False, False, False, False, False, False, False, False)
        ElseIf Rboton.Name = "rdbFecha" Then
            activaOpcion(False, False, False, False, False, True, True, True, False, False, False, False, False, False, False)
        ElseIf Rboton.Name = "rdbLibre" Then
            activaOpcion(False, False, False, False, False, False, False, False, True, True, True, True, True, True, True)
            ' Focuses the source grid so the current row is set for the move buttons.
            dgvFuente.Select()
        End If
    End Sub


    Private Sub tsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click
        Me.Close()
    End Sub

    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
        ' Keeps the end date from going before the start date. If the end date is already earlier,
        ' the DateTimePicker moves it up to the new minimum.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    Private Sub FrmRpCos02_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is gone, unless disposal is already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub
End Class
