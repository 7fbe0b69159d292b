' Spreads the layers or lots entered in dgvCapas over the production orders chosen by folio range,
' date range or free list, and stores the results in the shared lstCapas. The accept handler
' totals the positive quantities in column 4 and checks them against the current raw-material row
' (iRenEnter). llenarListaCapas then queries the orders, adds one entry per order for each layer,
' and rescales each entry by that order's share of salida_act. The cancel handler removes entries
' by layer id. Both handlers close pnlMovCapas and enable PnlRango again, so iRenEnter must still
' point at the row that opened the panel.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of checks matters: an empty grid is rejected first, then a total above the
    ''' consumption, then a zero total. Any exception raised here or inside llenarListaCapas reaches
    ''' the Catch at the end and is shown as a message.
    ''' </summary>
    Private Sub tsbAceptaLote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAceptaLote.Click
        Try
            Dim sEntradas As Double = 0
            If dgvCapas.RowCount = 0 Then
                MsgBox("No hay elemento que agregar")
            Else
                For i As Integer = 0 To dgvCapas.Rows.Count - 1 Step 1
                    ' Only quantities above zero are added. A cell left as Nothing converts to 0,
                    ' while text that is not numeric raises.
                    If CDbl(dgvCapas.Item(4, i).Value) > 0 Then
                        sEntradas = sEntradas + CDbl(dgvCapas.Item(4, i).Value)
                    End If
                Next
                ' A total equal to the consumption passes. For example, layers of 5 and 3 give 8,
                ' which passes against a consumption of 8 and fails against 7.9.
                If sEntradas > CDbl(dgvMateriaPrima.Item(cConsumos.Index, iRenEnter).Value) Then
                    MsgBox("No hay suficientes existencias", MsgBoxStyle.Exclamation)
                Else
                    If sEntradas = 0 Then
                        MsgBox("La cantidad no debe ser 0", MsgBoxStyle.Exclamation)
                    Else
                        llenarListaCapas(sEntradas)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The numbered queries all use the same ordprod label (order number plus folio, '-&gt;',
    ''' tipodoc, and '_' and the series when one exists) as column 0. The matching below depends on
    ''' that shared label. The dsuma argument is only written back to the grid.
    ''' </summary>
    Private Sub llenarListaCapas(ByRef dsuma As Double)
        Dim sQuery As String = Nothing
        Dim LidProd As String
        ' This code is read before the branch below because the folio mode cuts each folio text at
        ' its first occurrence.
        Dim idMov As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
        Dim sFolio1 As String = cmbFolioInicio.Text
        Dim sFolio2 As String = cmbFolioFin.Text
        Dim dtsOrdProd As DataTable = Nothing
        Dim sSaldo As Double = 0
        Dim dCatidadMatera As Double
        Dim ban_Ubi As Integer
        ban_Ubi = CInt(iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where ccodigoproducto='" & Convert.ToString(Me.dgvMateriaPrima.Item(4, Me.iRenEnter).Value).Replace("'", "''") & "'", "I"))
        sQuery = Nothing
        ' Column 0 is placed unquoted inside each IN list, so it must hold product ids in SQL
        ' form.
        LidProd = dgvMateriaPrima.Item(0, iRenEnter).Value
        If rdbFolio.Checked = True Then
            ' Only the text before the code is kept and parsed as an integer, which also drops
            ' leading zeros. For example, with a code "X", the text "00120X" becomes "120". If the
            ' code is missing, IndexOf gives -1 and Substring raises.
            sFolio1 = Long.Parse(sFolio1.Substring(0, sFolio1.IndexOf(idMov)), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            sFolio2 = Long.Parse(sFolio2.Substring(0, sFolio2.IndexOf(idMov)), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The AdminPAQ branch uses IIF and the BETWEEN function, while the other branch uses
            ' CASE and SQL between on the admProductos names. Both return the same column aliases.
            If sTipoSistema = "AdminPAQ" Then
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "where BETWEEN(orden," & sFolio1 & "," & sFolio2 & ") and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0)
            Else
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where orden between " & sFolio1 & " and " & sFolio2 & " and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0)
            End If
        ElseIf rdbFecha.Checked = True Then
            Dim dInicio As Date = dtpFechaI.Value, dFinal As Date = dtpFechaF.Value
            If sTipoSistema = "AdminPAQ" Then
                ' Dates go out as yyyy/MM/dd text. This query covers tipodoc 'P' orders whose
                ' document falls in the range.
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01", "where seccion between 3 and 6 and M8.cfecha between '" & dInicio.ToString("yyyy/MM/dd") & "' and '" & dFinal.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0)
                ' Merge appends the 'OP' orders from transacciodocto to the 'P' rows, so the order
                ' loop sees both kinds.
                dtsOrdProd.Merge(iclsDevuelveDts.DevuelveDts("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01", "where CONVERT(date,fecha,103) between '" & dInicio.ToString("yyyy/MM/dd") & "' and '" & dFinal.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0))
            Else
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where seccion between 3 and 6 and M8.cfecha between '" & dInicio.ToString("yyyy/MM/dd") & "' and '" & dFinal.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0)
                dtsOrdProd.Merge(iclsDevuelveDts.DevuelveDts("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where CONVERT(date,fecha,103) between '" & dInicio.ToString("yyyy/MM/dd") & "' and '" & dFinal.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0))
            End If
        ElseIf rdbLibre.Checked = True Then
            Dim sincod As String = Nothing
            ' Each destination folio is quoted, with inner quotes doubled, and followed by a
            ' comma. With no rows the text stays Nothing, and the Substring below raises.
            For i As Integer = 0 To dgvDestino.RowCount - 1 Step 1
                sincod = sincod & "'" & dgvDestino.Item(0, i).Value.ToString.Trim.Replace("'", "''") & "',"
            Next
            sincod = sincod.Substring(0, sincod.Length - 1)
            If sTipoSistema = "AdminPAQ" Then
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & sincod & ") and idprodu01 in(" & LidProd & ") order by orden", 0).Tables(0)
            Else
                ' This branch selects orders by the labels of the plan rows listed in idents. Its
                ' column names differ, but column 0 and ident are still there for the loops below.
                dtsOrdProd = iclsDevuelveDts.DevuelveDts("CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as ordprod, m5.ccodigoproducto, m5.cnombreproducto, pp.ident, pp.idprodu01 as cidproducto, m5.cidunidadbase", "planea_produccion pp inner join admProductos m5 on PP.idprodu01=M5.CIDPRODUCTO", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in (select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where pp.ident in(" & idents & ")) and pp.idprodu01 in(" & LidProd & ") order by pp.orden", 0).Tables(0)
            End If
        End If
        ' Each positive layer row gets one entry per order. Two orders and three layers give six
        ' entries, each tagged with its order label in sOrdProd.
        For iord As Integer = 0 To dtsOrdProd.Rows.Count - 1 Step 1
            ' salida_act of the order is read as an integer and added to sSaldo after the layer
            ' loop. sSaldo becomes the denominator of the shares.
            dCatidadMatera = iclsDevuelveDts.DevuelveValor("salida_act as entrada", "planea_produccion", "WHERE ident=" & dtsOrdProd(iord).Item("ident").ToString.Trim, "I")
            sQuery = dtsOrdProd(iord).Item(0)
            For cap As Integer = 0 To dgvCapas.RowCount - 1 Step 1
                If CDbl(dgvCapas.Item(4, cap).Value) > 0 Then
                    ' The caption decides which kind of entry is built. Customs layers take their
                    ' fields from columns 0, 10, 11, 14 and 15 and their codes from material
                    ' columns 4 and 2. Lots use columns 0 to 5 and material columns 1 and 3.
                    If lblCapa.Text <> "Asignación de Lotes" Then
                        lstCapas.Add(New Odbconnection.clsCapas() With {.sPedimento = dgvCapas.Item(0, cap).Value, .sFechaPedimento = dgvCapas.Item(14, cap).Value, .sAduana = dgvCapas.Item(15, cap).Value, .dUnidades = dgvCapas.Item(10, cap).Value, .sCodigoP = dgvMateriaPrima.Item(4, iRenEnter).Value, .sCodigoA = dgvMateriaPrima.Item(2, iRenEnter).Value, .iIdCapas = dgvCapas.Item(11, cap).Value, .sOrdProd = sQuery})
                    Else
                        Dim sCapaLote As Odbconnection.clsCapas = New Odbconnection.clsCapas
                        ' The suffix "-D" marks the lot number. The raw quantity in column 4 is
                        ' kept here and is replaced by the rescaling below.
                        sCapaLote.sNumeroLote = dgvCapas.Item(0, cap).Value & "-D"
                        sCapaLote.sFechaFabricacion = dgvCapas.Item(1, cap).Value
                        sCapaLote.sFechaCaducidad = dgvCapas.Item(2, cap).Value
                        sCapaLote.dUnidades = dgvCapas.Item(4, cap).Value
                        sCapaLote.sCodigoP = dgvMateriaPrima.Item(1, iRenEnter).Value
                        sCapaLote.sCodigoA = dgvMateriaPrima.Item(3, iRenEnter).Value
                        sCapaLote.iIdCapas = dgvCapas.Item(5, cap).Value
                        sCapaLote.sOrdProd = sQuery
                        sCapaLote.iPartida = 0
                        lstCapas.Add(sCapaLote)
                    End If
                End If
            Next
            sSaldo += dCatidadMatera
        Next
        Dim iCantPorcent As Double
        Dim iMovMateria As Double = 0
        ' The scan covers the whole shared list. Every entry whose code equals material column 1
        ' is rescaled, not only the entries added in this call.
        For i As Integer = 0 To lstCapas.Count - 1 Step 1
            If lstCapas(i).sCodigoP = dgvMateriaPrima.Item(1, iRenEnter).Value Then
                ' A Double division is used, so a zero sSaldo does not raise.
                iCantPorcent = lstCapas(i).dUnidades / sSaldo
                For m As Integer = 0 To dtsOrdProd.Rows.Count - 1 Step 1
                    dCatidadMatera = iclsDevuelveDts.DevuelveValor("salida_act as entrada", "planea_produccion", "WHERE ident=" & dtsOrdProd(m).Item("ident").ToString.Trim, "I")
                    ' The share is applied to the order whose label matches. For example, a
                    ' 30-unit layer over orders with salida_act 60 and 40 gives sSaldo 100 and a
                    ' share of 0.3, so the entries become 18 and 12.
                    If lstCapas(i).sOrdProd = dtsOrdProd(m).Item(0).ToString.Trim Then
                        iMovMateria = dCatidadMatera * iCantPorcent
                        lstCapas(i).dUnidades = FormatNumber(iMovMateria, iDecimalesUnidades)
                    End If
                Next
            End If
        Next
        dgvMateriaPrima.Rows(iRenEnter).Selected = True
        dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Item(1, iRenEnter)
        ' The row shows the total accepted quantity, rounded to iDecimalesUnidades, and not the
        ' rescaled per-order units.
        dgvMateriaPrima.Item(4, iRenEnter).Value = FormatNumber(dsuma, iDecimalesUnidades)
        Me.pnlMovCapas.Visible = False
        Me.PnlRango.Enabled = True
        dgvMateriaPrima.Focus()
        ' Focus moves to the quantity cell of the row that is current after the earlier selection.
        dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Rows.Item(dgvMateriaPrima.CurrentRow.Index).Cells(4)
        dgvMateriaPrima.RefreshEdit()
    End Sub
    Private Sub tsbCancelaLote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelaLote.Click
        Try
            Me.pnlMovCapas.Visible = False
            Me.PnlRango.Enabled = True
            ' Each grid row removes at most one list entry, matched by the id in its column 5.
            For i As Integer = 0 To dgvCapas.Rows.Count - 1 Step 1
                cancelaCapas(dgvCapas.Item(5, i).Value)
            Next
            dgvMateriaPrima.Rows(iRenEnter).Selected = True
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Item(4, iRenEnter)
            ' The row's quantity is reset to zero in the configured number of decimals and the
            ' edit is committed.
            dgvMateriaPrima.Item(4, iRenEnter).Value = FormatNumber(0, iDecimalesUnidades)
            dgvMateriaPrima.RefreshEdit()
            dgvMateriaPrima.EndEdit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Removes only the first entry whose iIdCapas equals the id. If none matches, nothing changes.
    ''' Text that is not numeric makes CInt raise, and the caller's Catch handles it.
    ''' </summary>
    Private Sub cancelaCapas(ByVal sidCapa As String)
        Dim ban As Byte = 0
        Dim iposEliminar As Integer = 0
        ' The loop only records the position. The removal happens after the loop, because removing
        ' from a list while For Each runs over it raises.
        For Each oCapas As OdbConnection.clsCapas In OdbConnection.lstCapas
            If oCapas.iIdCapas = CInt(sidCapa) Then
                ban = 1
                Exit For
            End If
            ' The index is counted only for entries that do not match, so on Exit For it equals
            ' the position of the match.
            iposEliminar = iposEliminar + 1
        Next
        If ban = 1 Then
            OdbConnection.lstCapas.RemoveAt(iposEliminar)
        End If
    End Sub
End Class
