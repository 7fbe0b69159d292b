' Fills the report grid with the delivery report for production orders. rptEntregas first reads
' the top-level orders that match the caller's WHERE clause. For each order it then sums the units
' and the units times captured cost of the movements that carry that order's label, and uses them
' to price what the order delivered. A total row closes the grid. A wait cursor is shown while
' this runs and is always restored at the end.
Partial Public Class FrmRpCos01

    ''' <summary>Posición de la búsqueda F3 (BuscaF3, argumento pos): la predeterminada.</summary>
    Private Enum sTipoFocus As Byte
        Alfabetico = 0
    End Enum

    ''' <summary>Indicador de carga antes de un reporte largo: cursor de espera.</summary>
    Private Class CanvasCarga
        Public Sub IniciaCarga()
            Cursor.Current = Cursors.WaitCursor
        End Sub
    End Class
    Private CLSCanvasCarga As New CanvasCarga

    ''' <summary>
    ''' Entregas por órdenes de producción: un renglón por orden (padre '0') con lo producido
    ''' (cantidad), reservado y entregado (ent_prod), y el costo medio de sus entradas de producto
    ''' terminado (documentos 32 cuyo texto extra 1 es la orden), según el layout de gridEntregas.
    ''' </summary>
    Private Sub rptEntregas(ByVal sCondicion As String, ByVal stipoCosto As String)
        CLSCanvasCarga.IniciaCarga()
        Try
            Dim dts As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' sCondicion must begin with WHERE, because " AND padre='0'" is appended to it.
                ' The ordprod label is built as orden followed by folio, then "->" and tipodoc,
                ' plus "_" and seriedoc when a series exists. That label is the value matched
                ' against the movement extra text below, so both places must build it in the same
                ' way.
                dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,ccodigop01,mgw10005.cnombrep01,folio,codigo,seriedoc,cantidad,reservado,ent_prod", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01", sCondicion & " AND padre='0' order by orden", 0).Tables(0)
            Else
                dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,ccodigoproducto,admproductos.cnombreproducto,folio,codigo,seriedoc,cantidad,reservado,ent_prod", "planea_produccion inner join admproductos on planea_produccion.idprodu01=admproductos.cidproducto", sCondicion & " AND padre='0' order by orden", 0).Tables(0)
            End If
            Dim rTotal As Double = 0
            For X As Integer = 0 To dts.Rows.Count - 1
                Dim sOrden As String = dts.Rows(X).Item("ordprod").ToString.Trim
                Dim dtEnt As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtEnt = ClsFuncionesTK.ConsultaParametros("SELECT sum(CUNIDADES), sum(CUNIDADES*CCOSTOCA01) FROM mgw10010 WHERE CIDDOCUM02=32 AND CTEXTOEX01=@p0", sOrden)
                Else
                    dtEnt = ClsFuncionesTK.ConsultaParametros("SELECT sum(CUNIDADES), sum(CUNIDADES*CCOSTOCAPTURADO) FROM admMovimientos WHERE CIDDOCUMENTODE=32 AND CTEXTOEXTRA1=@p0", sOrden)
                End If
                ' SUM returns NULL when the order has no matching movements, and NULL is mapped to
                ' 0 here. Cost is divided only when units are positive, so it never divides by
                ' zero. For example, 10 units costing 250 in total give a unit cost of 25. With
                ' ent_prod at 4, the row cost is 100, which is added to rTotal.
                Dim rUnidades As Double = If(IsDBNull(dtEnt.Rows(0)(0)), 0, CDbl(dtEnt.Rows(0)(0)))
                Dim rCosto As Double = If(rUnidades > 0, CDbl(dtEnt.Rows(0)(1)) / rUnidades, 0)
                Dim rEntregado As Double = If(IsDBNull(dts.Rows(X).Item("ent_prod")), 0, CDbl(dts.Rows(X).Item("ent_prod")))
                rTotal += rCosto * rEntregado
                ' The 13 values fill the columns in the order set by gridEntregas. The eleventh
                ' column is left blank, and the cost figures use the unit decimals setting.
                dgvReporte.Rows.Add(sOrden, dts.Rows(X).Item(1).ToString.Trim, dts.Rows(X).Item(2).ToString.Trim, stipoCosto, dts.Rows(X).Item("folio").ToString.Trim, dts.Rows(X).Item("codigo").ToString.Trim, dts.Rows(X).Item("seriedoc").ToString.Trim,
                                    FormatNumber(dts.Rows(X).Item("cantidad"), OdbConnection.iDecimalesUnidades), FormatNumber(dts.Rows(X).Item("reservado"), OdbConnection.iDecimalesUnidades), FormatNumber(rEntregado, OdbConnection.iDecimalesUnidades), "",
                                    FormatNumber(rCosto, OdbConnection.iDecimalesUnidades), FormatNumber(rCosto * rEntregado, OdbConnection.iDecimalesUnidades))
            Next
            ' The total row is added only when at least one order was listed. Its sum goes in the
            ' last column.
            If dts.Rows.Count > 0 Then dgvReporte.Rows.Add("", "", "Total", "", "", "", "", "", "", "", "", "", FormatNumber(rTotal, OdbConnection.iDecimalesUnidades))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Finally restores the cursor even when a query fails and the Catch shows the message.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
