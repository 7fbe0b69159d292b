' Fills the explosion grid once the background worker finishes. Each row of dttEstrucProducto
' becomes one grid row, and its code, name, unit, extra amount and destination unit are read one
' value at a time through ICLSDevuelveDts.DevuelveValor. The tables and columns queried depend on
' OdbConnection.sTipoSistema and on whether the row's CPRODUCTO or CEXTRAID is PROD-1 or PROD-2.
' The displayed cost comes from a conversion factor, the gross weight or the stored cost. The
' handler only reads dttEstrucProducto, so the table must be filled before the worker completes.
Imports System.Math
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when bgwExplosion completes, so it sees the worker's outcome through e.Error before
    ''' touching the grid.
    ''' </summary>
    Private Sub bgwExplosion_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwExplosion.RunWorkerCompleted

        ' Called outside the Try, so it runs even if building the grid later throws.
        ApagaAnimacion()

        ' Any exception in the lookups or casts below stops the loop, so only the rows added so
        ' far stay in the grid. The sort, status message and BloqueaControl call are then skipped
        ' as well.
        Try

            ' With no rows, or when the numbering in DoWork failed, the loop and sort are skipped, but
            ' the status message and control call below still run.
            If e.Error Is Nothing AndAlso dttEstrucProducto.Rows.Count - 1 >= 0 Then

                ' The rows are appended to grdExplosion without clearing it first, so any rows
                ' already in the grid remain.
                For i As Integer = 0 To dttEstrucProducto.Rows.Count - 1

                    ' Each row's values are declared fresh on every iteration. Each system branch
                    ' below assigns all six, but only the AdminPAQ and LORLEREL branches query an
                    ' extra amount.
                    Dim sCodigoExtra, sNomExtra, sIdUniExtra, sImporteExtra, sIdUniDestino, sFactor As String

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                        ' Or does not short-circuit, so both columns are read and trimmed. A row
                        ' matching either literal takes its code, name and unit from tblgextras,
                        ' and any other row takes them from the product catalog.
                        If dttEstrucProducto(i).Item("CPRODUCTO").ToString.Trim = "PROD-1" Or dttEstrucProducto(i).Item("CEXTRAID").ToString.Trim = "PROD-2" Then

                            sCodigoExtra = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("idprecio"), "S")
                            sNomExtra = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("CEXTRAID"), "S")
                            sIdUniExtra = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "tblgextras INNER JOIN mgw10026 ON tblgextras.iunigtoext=mgw10026.cidunidad", "WHERE idgtoext=" & dttEstrucProducto(i).Item("UNIDADESTRUCTURA"), "S")

                        Else
                            sCodigoExtra = ICLSDevuelveDts.DevuelveValor("Ccodigop01", "MGW10005", "WHERE CIDPRODU01=" & dttEstrucProducto(i).Item("CEXTRAID"), "S").Trim
                            sNomExtra = ICLSDevuelveDts.DevuelveValor("Cnombrep01", "MGW10005", "WHERE CIDPRODU01=" & dttEstrucProducto(i).Item("idprecio"), "S").Trim
                            sIdUniExtra = ICLSDevuelveDts.DevuelveValor("Cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE CIDPRODU01=" & dttEstrucProducto(i).Item("UNIDADESTRUCTURA"), "S")
                        End If

                        ' The extra amount, destination unit id and factor are queried after the
                        ' if/else, so they are read the same way whichever lookup source the row
                        ' took.
                        sImporteExtra = ICLSDevuelveDts.DevuelveValor("Cimporte02", "MGW10005", "WHERE CIDPRODU01=" & dttEstrucProducto(i).Item("IDSUBTIPO"), "S").Trim
                        sIdUniDestino = ICLSDevuelveDts.DevuelveValor("cidunida01", "MGW10005", "WHERE CIDPRODU01=" & dttEstrucProducto(i).Item("UNIDADESTRUCTURA"), "S").Trim
                        sFactor = ICLSDevuelveDts.DevuelveValor("UC.FactConv", "MGW10005 M5 LEFT JOIN UNIDAD_CONVERSION UC ON M5.CIDPRODU01=UC.CIDPRODU01", " Where CTIPOPRO01=1 and CSTATUSP01=1 and UC.CIDPRODU01=" & dttEstrucProducto(i).Item("PESOEXACTO"), "S").Trim
                    Else
                        ' Any system type other than AdminPAQ or LORLEREL I COMERCIAL takes the
                        ' e-kon branch.
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            ' para lorlerel i comercial
                            If dttEstrucProducto(i).Item("CPRODUCTO").ToString.Trim = "PROD-1" Or dttEstrucProducto(i).Item("CEXTRAID").ToString.Trim = "PROD-2" Then
                                sCodigoExtra = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("idextra"), "S")
                                sNomExtra = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("nomextra"), "S")
                                sIdUniExtra = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "tblgextras INNER JOIN admUnidadesMedidaPeso ON tblgextras.iunigtoext=admUnidadesMedidaPeso.cidunidad", "WHERE idgtoext=" & dttEstrucProducto(i).Item("IUNIGTOEXT"), "S")
                            Else
                                sCodigoExtra = ICLSDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dttEstrucProducto(i).Item("CEXTRAID"), "S").Trim
                                sNomExtra = ICLSDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dttEstrucProducto(i).Item("NOMEXTRA"), "S").Trim
                                sIdUniExtra = ICLSDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad", "WHERE CIDPRODUCTO=" & dttEstrucProducto(i).Item("PESOEXACTO"), "S")
                            End If
                            ' The LORLEREL branch reads the same three values from admProductos,
                            ' keyed by other row columns than the AdminPAQ branch uses.
                            sImporteExtra = ICLSDevuelveDts.DevuelveValor("CIMPORTEEXTRA2", "admProductos", "WHERE CIDPRODUCTO=" & dttEstrucProducto(i).Item("CPRECIOID"), "S").Trim
                            sIdUniDestino = ICLSDevuelveDts.DevuelveValor("CIDUNIDADBASE", "admProductos", "WHERE CIDPRODUCTO=" & dttEstrucProducto(i).Item("cidunidadbase"), "S").Trim
                            sFactor = ICLSDevuelveDts.DevuelveValor("FactConv", "admProductos LEFT JOIN UNIDAD_CONVERSION ON admProductos.CIDPRODUCTO=UNIDAD_CONVERSION.CIDPRODU01", " Where CTIPOPRODUCTO=1 and CSTATUSPRODUCTO=1 and CIDPRODUCTO=" & dttEstrucProducto(i).Item("pesobruto"), "S").Trim
                        Else
                            ' para e-kon 
                            If dttEstrucProducto(i).Item("CPRODUCTO").ToString.Trim = "PROD-1" Or dttEstrucProducto(i).Item("CEXTRAID").ToString.Trim = "PROD-2" Then
                                sCodigoExtra = ICLSDevuelveDts.DevuelveValor("codgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("IDPRECIO"), "S")
                                sNomExtra = ICLSDevuelveDts.DevuelveValor("nomgtoext", "tblgextras", "WHERE idgtoext=" & dttEstrucProducto(i).Item("NOMEXTRA"), "S")
                                sIdUniExtra = ICLSDevuelveDts.DevuelveValor("ItemValue", "tblgextras INNER JOIN engRefCombo ON tblgextras.iunigtoext=engRefCombo.ComboID", "WHERE idgtoext=" & dttEstrucProducto(i).Item("idextra"), "S")
                            Else
                                sCodigoExtra = ICLSDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductID=" & dttEstrucProducto(i).Item("CODIGOEXTRA"), "S").Trim
                                sNomExtra = ICLSDevuelveDts.DevuelveValor("ProductName", "orgProduct", "WHERE ProductID=" & dttEstrucProducto(i).Item("DESCRIPCIONEXTRA"), "S").Trim
                                sIdUniExtra = ICLSDevuelveDts.DevuelveValor("ItemValue", "orgProduct INNER JOIN engRefCombo ON orgProduct.Unit=engRefCombo.ItemValue", "WHERE ProductID=" & dttEstrucProducto(i).Item("CODIGOPRECIOID"), "S")
                            End If
                            ' The e-kon branch queries no extra amount, so that grid column
                            ' receives an empty string for these rows.
                            sImporteExtra = ""
                            sIdUniDestino = ICLSDevuelveDts.DevuelveValor("er.ComboID", "engRefCombo er inner join orgProduct op on er.ItemValue = op.Unit", "WHERE op.ProductID=" & dttEstrucProducto(i).Item("IDSUBTIPO"), "S").Trim
                            sFactor = ICLSDevuelveDts.DevuelveValor("FactConv", "orgProduct LEFT JOIN UNIDAD_CONVERSION ON orgProduct.ProductID=UNIDAD_CONVERSION.CIDPRODU01", " Where ProductTypeID=2 and (DiscontinuedOn is null or DiscontinuedOn > GETDATE()) and ProductID=" & dttEstrucProducto(i).Item("IDSUBTIPO"), "S").Trim
                        End If
                    End If
                    Dim dCosto As Double = 0
                    ' The implicit Boolean conversion throws on a DBNull value, and the Catch then
                    ' ends the whole fill.
                    Dim bFactorBan As Boolean = dttEstrucProducto(i).Item("FACTORBAN")

                    If bFactorBan Then
                        ' With the "I" flag the result is used as a number, and a zero from this
                        ' lookup sends the cost down the gross-weight path.
                        Dim dFactor As Double = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & dttEstrucProducto(i).Item("idextra").ToString.Trim, "I")

                        ' A nonzero factor scales the quantity. For example, CANTIDAD 4 with
                        ' FactConv 2.5 gives a cost of 10. With a zero factor, PESOBRUTO is used
                        ' unchanged.
                        If dFactor <> 0 Then
                            dCosto = dttEstrucProducto(i).Item("CANTIDAD") * dFactor
                        Else
                            dCosto = dttEstrucProducto(i).Item("PESOBRUTO")
                        End If

                    Else
                        dCosto = dttEstrucProducto(i).Item("COSTO")
                    End If

                    ' A zero factor for PRODUCTOID sets bprodfull, and only then is the
                    ' destination unit appended to the unit text.
                    Dim bprodfull As Boolean = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & dttEstrucProducto(i).Item("PRODUCTOID").ToString.Trim, "I") = 0
                    If bprodfull Then
                        Dim sdestino As String = ""

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' AdminPAQ reads the abbreviation from mgw10026. Every other system
                            ' type reads it from admUnidadesMedidaPeso, joined through
                            ' unidad_conversion.uidestruc.
                            sdestino = ICLSDevuelveDts.DevuelveValor("um.CABREVIA01", "mgw10026 um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & dttEstrucProducto(i).Item("PRODUCTOID").ToString.Trim, "S")
                        Else
                            sdestino = ICLSDevuelveDts.DevuelveValor("um.CABREVIATURA", "admUnidadesMedidaPeso um inner join unidad_conversion uc on uc.uidestruc = um.CIDUNIDAD", "where uc.cidprodu01 = " & dttEstrucProducto(i).Item("PRODUCTOID").ToString.Trim, "S")
                        End If
                        ' Both parts are trimmed before joining. For example, "KG " and "PZA" give
                        ' "KG/PZA", and an empty destination leaves a trailing slash, as in "KG/".
                        sIdUniExtra = Trim(sIdUniExtra) & "/" & Trim(sdestino)
                    End If

                    ' The argument order must match the grid's column order. COSTO is passed
                    ' twice, and "0" is a fixed value for its column. Only the fifth value is
                    ' computed: dCosto is formatted with OdbConnection.iDecimalesUnidades decimals
                    ' and no leading zero, parentheses or grouping. For example, 1234.5 with 2
                    ' decimals shows as "1234.50", and 0.5 shows as ".50".
                    grdExplosion.Rows.Add(dttEstrucProducto(i).Item("UNIDADESTRUCTURA"), sCodigoExtra, sNomExtra, sIdUniExtra, FormatNumber(dCosto, OdbConnection.iDecimalesUnidades, False, False, False), dttEstrucProducto(i).Item("IIDSOLIC"), dttEstrucProducto(i).Item("CCODCON"), dttEstrucProducto(i).Item("CANTIDAD"), dttEstrucProducto(i).Item("IDEXTRA"), dttEstrucProducto(i).Item("COSTO"), dttEstrucProducto(i).Item("CCLAVE"), dttEstrucProducto(i).Item("COSTO"), dttEstrucProducto(i).Item("cideleme"), dttEstrucProducto(i).Item("idprecio"), dttEstrucProducto(i).Item("PESOEXACTO"), dttEstrucProducto(i).Item("CANTIDADMATERIAL"), dttEstrucProducto(i).Item("IDSUBTIPO"), dttEstrucProducto(i).Item("CPRECIOID"), sImporteExtra, "0", dttEstrucProducto(i).Item("PESOBRUTO"), dttEstrucProducto(i).Item("CEXTRAID"), sIdUniDestino)
                Next
                ' The grid is sorted by its "Ident" column in descending order once, after all
                ' rows have been added.
                grdExplosion.Sort(grdExplosion.Columns("Ident"), System.ComponentModel.ListSortDirection.Descending)
            End If

            ' These two calls sit outside the If, so they also run when there are no rows or the
            ' worker reported an error.
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 2)
            ICLSLlenaControl.BloqueaControl(Me, True)
        Catch ex As Exception
            ' The error is only shown in a message box, and the grid keeps whatever rows were
            ' added before the failure.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
