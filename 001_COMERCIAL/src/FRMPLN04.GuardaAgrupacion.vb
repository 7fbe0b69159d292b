' Builds and stores the grouping of customer order lines for planning. The two grid builders take
' the order rows whose folios are checked (getFolios, then getStringFolios). They can keep only
' product codes whose slice matches txtLinea, sort by product code, and fold consecutive rows with
' the same code into one grid row. For each source row they record an agrupaPedido linking its
' origin document and movement to numbered destination positions. agruparEnGridPrueba fills
' PedidosAgrupados, while agruparEnGridPrueba1 fills PedidosAgrupadosActualizados and then pulls
' saved delivery dates for the existing links. GuardaAgrupacion writes PedidosAgrupados to
' TBL00005tk plus a seguimiento row with state 20, and EliminaAgrupacion removes both.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports fwConsultas.cnx
Imports fwConexiones.cnn
Imports Comercial.fwAdmintrzrTools
Partial Public Class FRMPLN04
    Inherits System.Windows.Forms.Form

    Private Sub GuardaAgrupacion(ByVal Folio As String)

        ' FechaL is read once, so every link row and the seguimiento row get the same moment; the
        ' link rows keep only its date part.
        Dim FechaL As DateTime
        FechaL = DateTime.Now
        For Each pedido In PedidosAgrupados
            ' AdminPAQ connections take literal SQL with a DATE(year, month, day) expression built
            ' from FechaL; every other connection type goes through ConsultaParametros with
            ' positional @p0..@p5 parameters.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ICLSManttoTablas.operacion("INSERT INTO TBL00005tk (ociddocum, ocidmovim,dciddocum, dcidmovim, fecha, usuario)  VALUES(" + pedido.idDocumentoOrigen + "," + pedido.idMovimientoOrigen + "," + pedido.IdDocumentoDestino + "," + pedido.idMovimientoDestino + ", DATE(" & FechaL.Year & "," & FechaL.Month & ", " & FechaL.Day & ")," & usuario & ")")
            Else
                ' Val turns each id string into a number; a string with no leading digits becomes
                ' 0, so an empty id is stored as 0 instead of raising an error.
                ClsFuncionesTK.ConsultaParametros("INSERT INTO TBL00005tk (ociddocum, ocidmovim, dciddocum, dcidmovim, fecha, usuario) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                                                  Val(pedido.idDocumentoOrigen), Val(pedido.idMovimientoOrigen), Val(pedido.IdDocumentoDestino), Val(pedido.idMovimientoDestino), FechaL.Date, Val(usuario))
            End If

        Next

        ' One seguimiento row per save marks the folio with state 20 and department 'Planeacion';
        ' EliminaAgrupacion and the F3 search in ConsultaFoliosAgrupados both find groupings
        ' through that state.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
        ' This branch passes the columns by position, with .F. literals for the two flag columns,
        ' while the other branch names the columns and uses 0; both store the full date and time
        ' of FechaL.
        ICLSManttoTablas.operacion("INSERT INTO SEGUIMIENTO VALUES(" + Folio + ",20,'Planeacion',.F.,.F.,0, DATETIME(" & FechaL.Year & "," & FechaL.Month & "," & FechaL.Day & "," & FechaL.Hour & "," & FechaL.Minute & "," & FechaL.Second & "))")
        Else
            ClsFuncionesTK.ConsultaParametros("INSERT INTO seguimiento (cfolio, estado, depto, etiquetas, agrupa_lot, observacio, fecha) VALUES (@p0, 20, 'Planeacion', 0, 0, 0, @p1)", Val(Folio), FechaL)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when iCLSDocumento reports it can be removed; otherwise its message goes
    ''' into ExError for the caller to show and nothing is deleted.
    ''' </summary>
    Private Function EliminaAgrupacion(ByVal Folio As String, ByVal idDocumento As String) As Boolean
        Dim eliminada = False
        If iCLSDocumento.isRemovable = True Then
            ' The links for idDocumento and the state-20 seguimiento row of the folio are deleted
            ' before the document itself.
            ICLSManttoTablas.operacion("DELETE FROM TBL00005tk WHERE dciddocum=" + idDocumento)
            ICLSManttoTablas.operacion("Delete FROM SEGUIMIENTO WHERE ESTADO=20 AND cfolio=" + Folio)
            iCLSDocumento.Delete()
            eliminada = 1
        Else
            ExError = iCLSDocumento.getMessage()
        End If
        Return eliminada
    End Function

    ''' <summary>
    ''' Rebuilds dgvDetallesNP and PedidosAgrupados from scratch, reading dttDatos when isNewPedido
    ''' is set and dttTodosPedidos otherwise.
    ''' </summary>
    Private Sub agruparEnGridPrueba()
        dgvDetallesNP.Rows.Clear()
        Dim UltimoCodigo As String = ""
        Dim rows() As DataRow = Nothing
        Dim IdDocumentoD As Integer = 0
        Dim idMovimientoD As Integer = 0
        ' Clone copies only the columns of dttDatos, so dttTemporal starts empty with a schema
        ' that ImportRow can fill.
        Dim dttTemporal As System.Data.DataTable = dttDatos.Clone
        If isNewPedido Then
            ' The filter text comes from getStringFolios; for example, folios 12 and 15 give FOLIO
            ' IN(12,15).
            rows = dttDatos.Select("FOLIO IN(" + getStringFolios() + ")")
            If txtLinea.Text = "" Then

                For Each row As DataRow In rows
                    dttTemporal.ImportRow(row)
                Next
            Else
                For Each row As DataRow In rows
                    ' Only the slice of the product code starting at position inivalue (1-based)
                    ' with length LongLinevalue is compared with txtLinea. For example, inivalue 3
                    ' and LongLinevalue 2 compare '12' from 'AB12X'. A code too short for the
                    ' slice makes Substring throw.
                    If (row("codigop").ToString.Substring(inivalue - 1, LongLinevalue) = txtLinea.Text) Then
                        dttTemporal.ImportRow(row)
                    End If
                Next
            End If
        Else
            rows = dttTodosPedidos.Select("FOLIO IN(" + getStringFolios() + ")")
            If txtLinea.Text = "" Then

                For Each row As DataRow In rows
                    dttTemporal.ImportRow(row)
                Next
            Else
                For Each row As DataRow In rows
                    If (row("codigop").ToString.Substring(inivalue - 1, LongLinevalue) = txtLinea.Text) Then
                        dttTemporal.ImportRow(row)
                    End If
                Next
            End If
        End If


        ' Sorting by product code puts equal codes next to each other, which the merge below needs
        ' because it only compares each row with the previous one.
        dttTemporal.DefaultView.Sort = "CODIGOP"
        dttTemporal = dttTemporal.DefaultView.ToTable


        ' The counters number the destination positions. Traced through the loop, codes A, A, B
        ' give destination documents 0, 1, 1 and destination movements 0, 0, 1. A repeated code
        ' steps idMovimientoD back before the shared increment, so it reuses the previous movement
        ' number.
        PedidosAgrupados.Clear()
        For Each row As DataRow In dttTemporal.Rows
            PedidoAgrupado = New agrupaPedido
            ' Option Strict Off lets .Trim run on the late-bound row value. A row whose code
            ' equals the previous one is folded into the last grid row: its client and units are
            ' appended to cell 5 and to the tooltip of cell 4.
            If UltimoCodigo = row("Codigop").Trim Then
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(5).Value = dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(5).Value.ToString() + " / " + row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")"
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).ToolTipText = dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).ToolTipText() + row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")" + vbNewLine
                ' With Option Strict Off, + between a Double and a numeric string adds
                ' numerically, so units 5 then 3 leave 8 in cell 4, not a concatenation.
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).Value = CDbl(dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).Value.ToString()) + CDbl(row("U").ToString.Trim).ToString()

                PedidoAgrupado.idDocumentoOrigen = row("IDDOC").ToString.Trim
                PedidoAgrupado.idMovimientoOrigen = row("IDM").ToString.Trim
                PedidoAgrupado.IdDocumentoDestino = IdDocumentoD.ToString
                idMovimientoD -= 1
                PedidoAgrupado.idMovimientoDestino = idMovimientoD.ToString
            Else
                ' A new code gets its own grid row; cells 0 and 1 keep the first source document
                ' and movement of the group, and the last value puts dtpFechaEnt in the row.
                dgvDetallesNP.Rows.Add(row("IDDOC").ToString.Trim, row("IDM").ToString.Trim, row("Codigop").ToString.Trim, row("Nombre").ToString.Trim, row("U").ToString.Trim, row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")", dtpFechaEnt.Value)
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).ToolTipText = row("Cliente").ToString().Trim + "(" + row("U").ToString.Trim + ")" + vbNewLine
                UltimoCodigo = row("Codigop").ToString.Trim
                PedidoAgrupado.idDocumentoOrigen = row("IDDOC").ToString.Trim
                PedidoAgrupado.idMovimientoOrigen = row("IDM").ToString.Trim
                PedidoAgrupado.IdDocumentoDestino = IdDocumentoD.ToString
                PedidoAgrupado.idMovimientoDestino = idMovimientoD.ToString

                IdDocumentoD += 1
            End If
            idMovimientoD += 1
            PedidosAgrupados.Add(PedidoAgrupado)
        Next
    End Sub


    ''' <summary>
    ''' Same selection and merge as agruparEnGridPrueba, but the source lines go to
    ''' PedidosAgrupadosActualizados, merged tooltips go to cell 13 and new rows get no date; the
    ''' dates are then filled from the saved links.
    ''' </summary>
    Private Sub agruparEnGridPrueba1()
        dgvDetallesNP.Rows.Clear()
        Dim UltimoCodigo As String = ""
        Dim rows() As DataRow = Nothing
        Dim IdDocumentoD As Integer = 0
        Dim idMovimientoD As Integer = 0
        Dim dttTemporal As System.Data.DataTable = dttDatos.Clone
        If isNewPedido Then
            rows = dttDatos.Select("FOLIO IN(" + getStringFolios() + ")")
            If txtLinea.Text = "" Then

                For Each row As DataRow In rows
                    dttTemporal.ImportRow(row)
                Next
            Else
                For Each row As DataRow In rows
                    If (row("codigop").ToString.Substring(inivalue - 1, LongLinevalue) = txtLinea.Text) Then
                        dttTemporal.ImportRow(row)
                    End If
                Next
            End If
        Else
            rows = dttTodosPedidos.Select("FOLIO IN(" + getStringFolios() + ")")
            If txtLinea.Text = "" Then

                For Each row As DataRow In rows
                    dttTemporal.ImportRow(row)
                Next
            Else
                For Each row As DataRow In rows
                    If (row("codigop").ToString.Substring(inivalue - 1, LongLinevalue) = txtLinea.Text) Then
                        dttTemporal.ImportRow(row)
                    End If
                Next
            End If
        End If


        dttTemporal.DefaultView.Sort = "CODIGOP"
        dttTemporal = dttTemporal.DefaultView.ToTable


        PedidosAgrupadosActualizados.Clear()
        For Each row As DataRow In dttTemporal.Rows
            PedidoAgrupadoActualizado = New agrupaPedido
            If UltimoCodigo = row("Codigop").Trim Then
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(5).Value = dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(5).Value.ToString() + " / " + row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")"
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(13).ToolTipText = dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(13).ToolTipText() + row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")" + vbNewLine
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).Value = CDbl(dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).Value.ToString()) + CDbl(row("U").ToString.Trim).ToString()

                PedidoAgrupadoActualizado.idDocumentoOrigen = row("IDDOC").ToString.Trim
                PedidoAgrupadoActualizado.idMovimientoOrigen = row("IDM").ToString.Trim
                PedidoAgrupadoActualizado.IdDocumentoDestino = IdDocumentoD.ToString
                idMovimientoD -= 1
                PedidoAgrupadoActualizado.idMovimientoDestino = idMovimientoD.ToString
            Else
                dgvDetallesNP.Rows.Add(row("IDDOC").ToString.Trim, row("IDM").ToString.Trim, row("Codigop").ToString.Trim, row("Nombre").ToString.Trim, row("U").ToString.Trim, row("Cliente").ToString.Trim + "(" + row("U").ToString.Trim + ")")
                dgvDetallesNP.Rows(dgvDetallesNP.Rows.Count - 1).Cells(4).ToolTipText = row("Cliente").ToString().Trim + "(" + row("U").ToString.Trim + ")" + vbNewLine
                UltimoCodigo = row("Codigop").ToString.Trim
                PedidoAgrupadoActualizado.idDocumentoOrigen = row("IDDOC").ToString.Trim
                PedidoAgrupadoActualizado.idMovimientoOrigen = row("IDM").ToString.Trim
                PedidoAgrupadoActualizado.IdDocumentoDestino = IdDocumentoD.ToString
                PedidoAgrupadoActualizado.idMovimientoDestino = idMovimientoD.ToString

                IdDocumentoD += 1
            End If
            idMovimientoD += 1
            PedidosAgrupadosActualizados.Add(PedidoAgrupadoActualizado)
            PedidosAgrupados = PedidosAgrupados
        Next
        ' The comma list is built from PedidosAgrupados, the links already loaded, not from the
        ' list just rebuilt, so the dates come from the grouping as saved.
        Dim strIDMovimientoOrigen As String = ""
        For Each pedido In PedidosAgrupados
            If strIDMovimientoOrigen = "" Then
                strIDMovimientoOrigen += pedido.idMovimientoOrigen
            Else
                strIDMovimientoOrigen += "," + pedido.idMovimientoOrigen
            End If
        Next
        Dim dttTem As System.Data.DataTable
        ' For each saved origin movement, this fetches cfechaex01 of the destination movement it
        ' links to, limited to MGW10010 rows with ciddocum02=2.
        dttTem = ICLSdevuelveDTS.DevuelveDTS("distinct(ocidmovim), cfechaex01", "MGW10010 M10 INNER JOIN TBL00005tk T5 ON (M10.cidmovim01=T5.dcidmovim)", "WHERE T5.ocidmovim IN (" + strIDMovimientoOrigen + ") AND M10.ciddocum02=2", 0).Tables(0)
        For Each row As DataRow In dttTem.Rows
            ' Each result is matched against cell 1, which holds the first origin movement of a
            ' merged grid row, and its date goes to cell 7. A grid row whose first movement has no
            ' result keeps its date cell empty.
            For Each row2 As DataGridViewRow In dgvDetallesNP.Rows
                If row2.Cells(1).Value.ToString.Trim = row("ocidmovim").ToString.Trim Then
                    row2.Cells(7).Value = row("cfechaex01")
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Collects the folio in cell 0 of every dgvPedidos row whose cell 3 is checked, replacing the
    ''' previous list.
    ''' </summary>
    Private Sub getFolios()
        folios.Clear()
        For Each row As DataGridViewRow In dgvPedidos.Rows
            If row.Cells(3).Value = True Then
                folios.Add(row.Cells(0).Value.ToString)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks cell 11 for rows whose folio is in folios; rows are never unchecked here, so earlier
    ''' checks stay.
    ''' </summary>
    Private Sub setFolios()
        For Each row As DataGridViewRow In dgvPedidos.Rows
            If folios.Contains(row.Cells(0).Value.ToString()) Then
                row.Cells(11).Value = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Joins folios with commas in list order; for example, {12, 15} gives '12,15', and an empty
    ''' list gives an empty string.
    ''' </summary>
    Private Function getStringFolios() As String
        Dim toret = ""
        Dim coma = ""
        Dim i = 0
        For Each fol As String In folios
            If i = 0 Then
                coma = ""
            Else
                coma = ","
            End If
            toret += coma + fol
            i += 1
        Next
        Return toret
    End Function

End Class
