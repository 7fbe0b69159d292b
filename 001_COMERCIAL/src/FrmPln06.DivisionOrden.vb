' Loads a production operations order ("OP") by folio and lets the user split an order line's
' quantity into several numbered partidas. Leaving txtFolio calls despliegaOrden, which fills the
' header fields and DgvPedidos from the document's movements and sets which controls stay editable
' from the order's tracking status. On the division panel, btnAcepDiv_Click builds a proposal in
' dgvDivPart, either by quantity per partida or by number of partidas. It enables ToolStripButton9
' only when the proposal has rows, so it must run before ToolStripButton9_Click copies those
' partidas into DgvPedidos. tsbCanDiv_Click closes the panel without changes, and the two radio
' handlers reset the division input.
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Data
Imports System.ServiceModel
Imports System.ServiceModel.Description

Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    'Operaciones de produccion
    Private Sub despliegaOrden(ByRef folio As Integer)
        Try
            Dim dtsCte As DataTable
            ' The system type selects the table and column names. The fourteen columns keep the
            ' same order in all three queries, so the index reads below line up. The last query
            ' does not filter by series and excludes product type 4.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Folio is an Integer and goes into the SQL text as is. The series is read from
                ' Txtserie with single quotes doubled.
                dtsCte = iClsDevuelveDts.DevuelveDTS("fecha,codcteprov,Crazonso01,crfc,ccodigop01,cnombrep01,ccodigoa01,unidades,cnombreu01,idmovi,serie,observdoc,observmov,muestra", "transacciodocto INNER JOIN mgw10002 ON transacciodocto.codcteprov = mgw10002.ccodigoc01 INNER JOIN transacciomovi ON transacciodocto.iddocto=transacciomovi.iddocto INNER JOIN mgw10005 ON transacciomovi.idprod=mgw10005.cidprodu01 INNER JOIN mgw10003 ON transacciomovi.idalm=mgw10003.cidalmacen INNER JOIN mgw10026 ON transacciomovi.idunidad=mgw10026.cidunidad", "WHERE concep='OP' AND folio=" & folio & " and serie='" & Txtserie.Text.Replace("'", "''") & "' order by consec", 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtsCte = iClsDevuelveDts.DevuelveDTS("fecha,codcteprov,CRAZONSOCIAL,crfc,ccodigoproducto,CNOMBREPRODUCTO,CCODIGOALMACEN,unidades,CNOMBREUNIDAD,idmovi,serie,observdoc,observmov,muestra", "transacciodocto INNER JOIN admClientes ON transacciodocto.codcteprov = admClientes.CCODIGOCLIENTE INNER JOIN transacciomovi ON transacciodocto.iddocto=transacciomovi.iddocto INNER JOIN admProductos ON transacciomovi.idprod=admProductos.cidproducto INNER JOIN admAlmacenes ON transacciomovi.idalm=admAlmacenes.cidalmacen INNER JOIN admUnidadesMedidaPeso ON transacciomovi.idunidad=admUnidadesMedidaPeso.cidunidad", "WHERE concep='OP' AND folio=" & folio & " and serie='" & Txtserie.Text.Replace("'", "''") & "' order by consec", 0).Tables(0)
            Else
                dtsCte = iClsDevuelveDts.DevuelveDTS("fecha,codcteprov,OfficialName,IdentificationValue,codprod,ProductName,DepotID,unidades,Unit,idmovi,serie,observdoc,observmov,muestra", "transacciodocto INNER JOIN orgBusinessEntity ON transacciodocto.codcteprov = orgBusinessEntity.BusinessEntityKey INNER JOIN transacciomovi ON transacciodocto.iddocto=transacciomovi.iddocto INNER JOIN orgProduct ON transacciomovi.codprod=orgProduct.ProductKey INNER JOIN orgDepot ON transacciomovi.idalm=orgDepot.DepotID inner join orgIdentificationKey on orgBusinessEntity.BusinessEntityID=orgIdentificationKey.BusinessEntityID", "WHERE concep='OP' AND folio=" & folio & " and ProductTypeID<>4" & "", 0).Tables(0)
            End If

            ' With no rows, only the focus moves to the observations box, so the header fields and
            ' grid keep what they showed before.
            If dtsCte.Rows.Count > 0 Then
                ' Header fields come from the first row, since every row belongs to the same
                ' document. Column 13 is converted implicitly from text to Boolean for the check
                ' box.
                dtpFechaPed.Value = dtsCte(0).Item(0)
                TxtCodigo.Text = dtsCte(0).Item(1).ToString.Trim()
                TxtNombre.Text = dtsCte(0).Item(2).ToString.Trim()
                TxtRfc.Text = dtsCte(0).Item(3).ToString.Trim()
                ' Txtserie is overwritten from the data. This matters for the third query, which
                ' ignores the series, because the tracking queries below read Txtserie.
                Txtserie.Text = dtsCte(0).Item(10).ToString.Trim()
                txtObservOp.Text = dtsCte(0).Item(11).ToString.Trim
                chkMuestra.Checked = dtsCte(0).Item(13).ToString.Trim()


                DgvPedidos.Rows.Clear()
                btnGrid.Visible = If(0 = 1, True, False)

                For Each row As DataRow In dtsCte.Rows
                    ' The cells are product code, name, warehouse, units, unit name, two empty
                    ' cells, idmovi (eighth) and movement observations.
                    DgvPedidos.Rows.Add(row(4).ToString.Trim, row(5).ToString.Trim, row(6).ToString.Trim, row(7).ToString.Trim, row(8).ToString.Trim, "", "", row(9).ToString.Trim, row(12).ToString.Trim)
                    ' The partida number is the grid's row count right after the add, so the first
                    ' movement is checked as partida 1, the second as 2, and so on. A tracking
                    ' status above 21 makes that row read-only.
                    If iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "where cfolio=" & Val(txtFolio.Text) & " and tipodoc='OP' and SERIE='" & Txtserie.Text.Replace("'", "''") & "' and PARTIDA=" & DgvPedidos.Rows.Count, "I") > 21 Then
                        DgvPedidos.Rows(DgvPedidos.Rows.Count - 1).ReadOnly = If(0 = 0, True, False)
                    End If
                Next row

                ' Totals are recalculated once, after all rows are loaded.
                totalProd()
                Dim estado As String

                OdbConnection.lstCaracteristicas.Clear()
                If DgvPedidos.Rows.Count < 1 Then
                    DgvPedidos.Rows.Add()
                End If
                sOperacion = "MODIFICACION"
                ' The label shows the clave from tblconceptostk whose ident matches the status of
                ' partida 1. The next query reads that status number itself.
                lblEstado.Text = iClsDevuelveDts.DevuelveValor("clave", "tblconceptostk INNER JOIN seguimiento ON tblconceptostk.ident=seguimiento.estado", "WHERE cfolio=" & Val(txtFolio.Text) & " AND tipodoc='OP' and partida=1 and serie='" & Txtserie.Text.Replace("'", "''") & "'", "S").Trim
                estado = iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "WHERE cfolio=" & Val(txtFolio.Text) & " AND tipodoc='OP' and partida=1 and serie='" & Txtserie.Text.Replace("'", "''") & "'", "S").Trim

                ' An empty status makes CInt throw, and the Catch below reports it. Both branches
                ' disable btnDivProd and txtFolio. The series stays editable only while the status
                ' is below 14; for example, status 10 leaves Txtserie enabled and status 14
                ' disables it.
                If CInt(estado) < 14 Then
                    btnDivProd.Enabled = False
                    txtFolio.Enabled = If(0 = 1, True, False)
                    Txtserie.Enabled = If(0 = 0, True, False)
                Else
                    btnDivProd.Enabled = If(0 = 1, True, False)
                    txtFolio.Enabled = If(0 = 1, True, False)
                    Txtserie.Enabled = If(0 = 1, True, False)
                End If

            Else
                txtObservOp.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtFolio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFolio.LostFocus
        ' txtFolio must hold an integer. The conversion runs here, before despliegaOrden's own
        ' error handler.
        despliegaOrden(CInt(txtFolio.Text))
        Exit Sub
    End Sub

    Private Sub btnAcepDiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcepDiv.Click

        Try
            Dim valores() As String
            Dim cant As Double
            Dim decimales As Double
            Dim cuanto As Double
            Dim ultimo As Integer
            Dim contador As Integer
            Dim i As Integer
            Dim division As Double
            Dim dRes As Double
            Dim substring As String
            Dim numDec As Double
            dgvDivPart.Rows.Clear()

            If txtDivPart.Text = "0" Or txtDivPart.Text = "" Or txtDivPart.Text = 0 Then
                MsgBox("Por favor introduce un valor diferente de 0")
            Else
                ' txtDivCant must contain a decimal point, or valores(1) throws and the Catch
                ' reports it. For "25.5", cant is 25, decimales is 5 and numDec is 1, so decimales
                ' * 0.1 ^ numDec rebuilds the fraction 0.5.
                valores = txtDivCant.Text.Split(".")
                cant = valores(0)
                decimales = valores(1)
                ultimo = 0
                contador = 1
                i = 0
                substring = ""
                numDec = CDbl(valores(1).Length)

                ' Piece mode: txtDivPart is the quantity each partida receives. With 25.5 and 10,
                ' ultimo is 25 Mod 10 = 5 and contador is Fix(2.55) = 2.
                If rdbPzaOrd.Checked Then

                    ultimo = cant Mod txtDivPart.Text


                    contador = CInt(Fix(txtDivCant.Text / txtDivPart.Text))

                    ' The limit is checked before any row is added, so an oversized request leaves
                    ' the proposal empty.
                    If contador > 99 Then

                        MsgBox("No se pueden generar más de 99 partidas")
                        dgvDivPart.Rows.Clear()
                        Exit Sub

                    End If

                    For i = 0 To contador - 1
                        ' For i below 9 the label gets a leading zero, giving "Partida 01" through
                        ' "Partida 09", then "Partida 10".
                        If i < 9 Then
                            substring = "Partida 0" & CStr(i + 1)
                        Else
                            substring = "Partida " & CStr(i + 1)
                        End If

                        ' FormatNumber stores the quantity as text rounded to iDecimalesUnidades
                        ' decimals. ToolStripButton9_Click later copies that text into the order
                        ' grid.
                        dgvDivPart.Rows.Add(substring, FormatNumber(txtDivPart.Text, OdbConnection.iDecimalesUnidades))


                    Next i

                    ' After the loop, i equals contador. Continuing the example, cuanto = 25 - 10
                    ' * 2 + 0.5 = 5.5, which becomes "Partida 03".
                    cuanto = cant - txtDivPart.Text * i + decimales * 0.1 ^ numDec
                    If ultimo <> 0 Then
                        If i < 9 Then
                            substring = "Partida 0" & CStr(i + 1)
                        Else
                            substring = "Partida " & CStr(i + 1)
                        End If

                        dgvDivPart.Rows.Add(substring, FormatNumber(cuanto, OdbConnection.iDecimalesUnidades))
                    Else
                        ' With no integer remainder, a leftover fraction still gets its own row.
                        ' For 20.5 split by 10, cuanto is 0.5. For 20.0, cuanto is 0 and no extra
                        ' row is added.
                        If Math.Round(cuanto, 3) <> 0 Then
                            If i < 9 Then
                                substring = "Partida 0" & CStr(i + 1)
                            Else
                                substring = "Partida " & CStr(i + 1)
                            End If

                            dgvDivPart.Rows.Add(substring, FormatNumber(cuanto, OdbConnection.iDecimalesUnidades))
                        End If
                    End If
                Else ' si rdbDivOrd es la opcion seleccionada

                    ' Partidas mode: txtDivPart is the number of partidas, and each one gets total
                    ' / count.
                    division = txtDivCant.Text / txtDivPart.Text
                    ultimo = cant Mod txtDivPart.Text
                    contador = CInt(Fix(txtDivCant.Text / txtDivPart.Text))

                    If CInt(txtDivPart.Text) > 99 Then
                        MsgBox("No se pueden generar más de 99 partidas")
                        dgvDivPart.Rows.Clear()
                        Exit Sub
                    End If

                    For i = 0 To CInt(txtDivPart.Text) - 1
                        If i < 8 Then
                            substring = "Partida 0" & CStr(i + 1)
                        Else
                            substring = "Partida " & CStr(i + 1)
                        End If
                        ' The last partida takes whatever the earlier ones did not cover. For 10.0
                        ' in 3 partidas, dRes = 10 - 3.3333 * 2 = 3.3333. Rounding both values to
                        ' 6 decimals absorbs floating-point residue, so the last row shows the
                        ' same 3.3333.
                        If i = CInt(txtDivPart.Text) - 1 Then

                            dRes = txtDivCant.Text - (division * i)
                            If Math.Round(dRes, 6) = Math.Round(division, 6) Then

                                dgvDivPart.Rows.Add(substring, FormatNumber(division, OdbConnection.iDecimalesUnidades))
                            Else
                                dgvDivPart.Rows.Add(substring, FormatNumber(division + dRes, OdbConnection.iDecimalesUnidades))
                            End If
                        Else
                            dgvDivPart.Rows.Add(substring, FormatNumber(division, OdbConnection.iDecimalesUnidades))
                        End If

                    Next i

                End If

                ' The apply button's state follows the proposal, so an empty proposal cannot be
                ' applied.
                If dgvDivPart.RowCount <> 0 Then
                    ToolStripButton9.Enabled = If(0 = 0, True, False)
                Else
                    ToolStripButton9.Enabled = If(0 = 1, True, False)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tsbCanDiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCanDiv.Click
        ' Closes the panel without touching DgvPedidos and passes True to EstadoGrp, as the apply
        ' handler does.
        pnlDivCap.Visible = If(0 = 1, True, False)
        EstadoGrp(If(0 = 0, True, False))
    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        Try
            ' A last row with an empty code is removed, so the new partidas are appended after
            ' real lines. An unset cell value compares equal to "" in VB.
            If DgvPedidos.Item(0, DgvPedidos.RowCount - 1).Value = "" Then
                DgvPedidos.Rows.RemoveAt(DgvPedidos.Rows.Count - 1)
            End If
            ' The first partida replaces the quantity of row 0. Each further partida adds a row
            ' that copies row 0's code, name, warehouse, unit, Csegcont, Cobserv and cObserv1. The
            ' eighth cell, which despliegaOrden fills with idmovi, is left empty.
            For i As Integer = 0 To dgvDivPart.RowCount - 1

                If i = 0 Then
                    DgvPedidos.Item(Ccantidad.Index, i).Value = dgvDivPart.Item(1, i).Value
                    ' totalProd runs after every change, so totals stay current even if a later
                    ' row throws.
                    totalProd()
                Else
                    DgvPedidos.Rows.Add(DgvPedidos.Item(Ccodigo.Index, 0).Value, DgvPedidos.Item(Cnombre.Index, 0).Value, DgvPedidos.Item(Calmacen.Index, 0).Value,
                                               dgvDivPart.Item(1, i).Value, DgvPedidos.Item(Cunidad.Index, 0).Value, DgvPedidos.Item(Csegcont.Index, 0).Value, DgvPedidos.Item(Cobserv.Index, 0).Value, "", DgvPedidos.Item(cObserv1.Index, 0).Value)
                    totalProd()
                End If
            Next i

            pnlDivCap.Visible = If(0 = 1, True, False)
            EstadoGrp(If(1 = 1, True, False))
            ' Forces the grid to lay out again after the rows are added.
            DgvPedidos.PerformLayout()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub rdbPzaOrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPzaOrd.CheckedChanged
        ' Quantity mode shows "Cantidad" and defaults to 1.0 per partida. Unchecking a radio
        ' button also raises CheckedChanged, so both handlers run on every switch.
        Label40.Text = "Cantidad"
        txtDivPart.Clear()
        txtDivPart.Text = "1.0"

    End Sub

    Private Sub rdbDivOrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDivOrd.CheckedChanged
        ' Partidas mode shows "Partidas" and defaults to 1 partida, which keeps the whole quantity
        ' in one row.
        Label40.Text = "Partidas"
        txtDivPart.Clear()
        txtDivPart.Text = "1"

    End Sub


End Class
