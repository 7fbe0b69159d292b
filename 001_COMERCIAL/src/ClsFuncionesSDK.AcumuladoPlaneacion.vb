' Updates lot stock totals and production-planning totals from the rows of a movements grid, and
' registers a movement through SDK_ADMW. AcumuladoExistencias adds or subtracts each row's
' quantity on the acumuladolotestk row for its product and lot, or inserts a lot row on an entry.
' It then accumulates the quantity into Ent_prod or Salida_act of a planea_produccion row.
' actualizaPlaneacion recomputes Salida_act for the planning rows or series that each grid row
' points to. Both read cells by fixed column index and depend on the shared fields tipoMovimiento
' and sTipoSistema. Both wrap the whole loop in one Try, so an exception shows its message and
' skips the remaining rows, while earlier rows stay written.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO.Ports
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers


Partial Public Class ClsFuncionesSDK

    ''' <summary>
    ''' Grid columns used per row: 5 product id, 4 lot, 3 quantity, 8 planning Ident, 9 reference, 6
    ''' and 11 for the folio, 10 read as aAncar, and 19 and 17 a second planning Ident and its
    ''' quantity.
    ''' </summary>
    Public Sub AcumuladoExistencias(ByRef dgvMovimientos As DataGridView)
        Dim existenciActual As Double = 0
        Dim AcumuladoLotes As String
        Dim ExisteLote As String
        Try
            ' The server date is read once, so every row written in this pass gets the same date.
            Dim fecha As Date = iclsLlenaControl.FechaServer
            For i = 0 To dgvMovimientos.RowCount - 1
                existenciActual = 0
                ExisteLote = dgvMovimientos.Item(2, i).Value
                ' In "S" mode the lookup returns text, and the literal "NULL" means no row exists
                ' for this product and lot. That choice decides between the UPDATE and the INSERT
                ' below.
                AcumuladoLotes = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & dgvMovimientos.Item(5, i).Value & " and Lote='" & dgvMovimientos.Item(4, i).Value & "'", "S")
                If AcumuladoLotes <> "NULL" Then
                    ' An entry adds and any other movement type subtracts. For example, a stock of
                    ' 10 with a row quantity of 3 becomes 13 or 7.
                    If tipoMovimiento = "Entrada" Then
                        existenciActual = CDbl(AcumuladoLotes) + CDbl(dgvMovimientos.Item(3, i).Value)
                    Else
                        existenciActual = CDbl(AcumuladoLotes) - CDbl(dgvMovimientos.Item(3, i).Value)
                    End If
                    ' For AdminPAQ the date goes in as an unquoted {^yyyy/MM/dd} literal;
                    ' otherwise it goes in as a quoted yyyyMMdd string.
                    If sTipoSistema = "AdminPAQ" Then
                        iClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & existenciActual & ",Ufentrada=" & fecha.ToString("{^yyyy/MM/dd}") & " WHERE Cidprodu01=" & dgvMovimientos.Item(5, i).Value & " and Lote='" & dgvMovimientos.Item(4, i).Value & "'")
                    Else
                        iClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & existenciActual & ",Ufentrada='" & fecha.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & dgvMovimientos.Item(5, i).Value & " and Lote='" & dgvMovimientos.Item(4, i).Value & "'")
                    End If
                Else
                    ' A lot row is created only on an entry. A non-entry with no lot row writes
                    ' nothing here, but the planning update below still runs.
                    If tipoMovimiento = "Entrada" Then
                        Dim TipoMov As Integer = 4000
                        Dim Referencia As String = dgvMovimientos.Item(9, i).Value
                        ' The test uses the text after the first ">". With no ">", IndexOf gives
                        ' -1 and Substring(0) takes the whole text. For example, "A>P" matches, as
                        ' does plain "P".
                        If Referencia.Substring(Referencia.IndexOf(">") + 1) = "P" Then
                            ' Mid is 1-based, so the folio starts at character 5 of column 11. Its
                            ' length is the position of the concept key inside column 6. For
                            ' example, if column 6 is "AB123" and the key is "123", the length is
                            ' 2.
                            Dim Folio As String = Mid(dgvMovimientos.Item(11, i).Value, 5, (dgvMovimientos.Item(6, i).Value.ToString).IndexOf(iclsDevuelveDts.DevuelveValor("Clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim))
                            Dim CodigoCliente As String
                            If sTipoSistema = "AdminPAQ" Then
                                CodigoCliente = iclsDevuelveDts.DevuelveValor("Ccodigoc01", "tblconfiguraciontk INNER JOIN Mgw10002 ON tblconfiguraciontk.valor = mgw10002.cidclien01 INNER JOIN MGW10008 ON  Mgw10002.Cidclien01=Mgw10008.Cidclien01", "WHERE ident=25 AND Ciddocum02=2 and Cfolio=" & Folio, "S").Trim
                            Else
                                CodigoCliente = iclsDevuelveDts.DevuelveValor("CCODIGOCLIENTE", "tblconfiguraciontk INNER JOIN admClientes ON tblconfiguraciontk.valor = admClientes.CIDCLIENTEPROVEEDOR INNER JOIN admDocumentos ON admClientes.CIDCLIENTEPROVEEDOR=admDocumentos.CIDCLIENTEPROVEEDOR", "WHERE ident=25 AND CIDDOCUMENTODE=2 and Cfolio=" & Folio, "S").Trim
                            End If
                            ' A client code found for the folio gives 2002 and none found gives
                            ' 2006; a reference not ending in "P" gives 2000. The value is written
                            ' into the Disponible column.
                            If CodigoCliente <> "NULL" Then
                                TipoMov = 2002
                            Else
                                TipoMov = 2006
                            End If
                        Else
                            TipoMov = 2000
                        End If
                        If sTipoSistema = "AdminPAQ" Then
                            ' Both inserts use the row quantity as the starting Cunidades and one
                            ' date for Fechae, Ufentrada and Ufsalida. Cidalmacen is 0 for
                            ' AdminPAQ and column 6 otherwise.
                            iClsManttoTablas.operacion("INSERT INTO acumuladolotestk (Cidprodu01,Cunidades,lote,Fechae,Ufentrada,Ufsalida,Disponible,Existencia,Cidalmacen,excedente) values (" & dgvMovimientos.Item(5, i).Value & "," & CDbl(dgvMovimientos.Item(3, i).Value) & ",'" & dgvMovimientos.Item(4, i).Value & "'," & fecha.ToString("{^yyyy/MM/dd}") & "," & fecha.ToString("{^yyyy/MM/dd}") & "," & fecha.ToString("{^yyyy/MM/dd}") & "," & TipoMov & ",0,0,0)")
                        Else
                            iClsManttoTablas.operacion("INSERT INTO acumuladolotestk (Cidprodu01,Cunidades,lote,Fechae,Ufentrada,Ufsalida,Disponible,Existencia,Cidalmacen,excedente) values (" & dgvMovimientos.Item(5, i).Value & "," & CDbl(dgvMovimientos.Item(3, i).Value) & ",'" & dgvMovimientos.Item(4, i).Value & "','" & fecha.ToString("yyyyMMdd") & "','" & fecha.ToString("yyyyMMdd") & "','" & fecha.ToString("yyyyMMdd") & "'," & TipoMov & ",0," & dgvMovimientos.Item(6, i).Value & ",0)")
                        End If
                    End If
                End If
                Dim ActualAncAR1 As Double = 0
                Dim aAncar As String = dgvMovimientos.Item(10, i).Value
                Dim ActualAncAR As String
                If tipoMovimiento = "Entrada" Then
                    ActualAncAR = iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE Ident=" & dgvMovimientos.Item(8, i).Value, "S")
                Else
                    ActualAncAR = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & dgvMovimientos.Item(8, i).Value, "S")
                End If
                ' A stored "0" or "NULL" starts the total at zero; any other text is converted
                ' implicitly to Double.
                If ActualAncAR = "0" Or ActualAncAR = "NULL" Then
                    ActualAncAR1 = 0
                Else
                    ActualAncAR1 = ActualAncAR
                End If
                ' The row quantity is added in both directions. For example, an Ent_prod of 40
                ' with quantity 5 is written as 45.
                ActualAncAR1 = ActualAncAR1 + CDbl(dgvMovimientos.Item(3, i).Value)
                If tipoMovimiento = "Entrada" Then
                    iClsManttoTablas.operacion("UPDATE planea_produccion SET Ent_prod =" & ActualAncAR1 & " WHERE Ident =" & dgvMovimientos.Item(8, i).Value)
                Else
                    iClsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & ActualAncAR1 & " WHERE Ident =" & dgvMovimientos.Item(8, i).Value)
                    ' On a non-entry, the planning row named in column 19 is read in "I" mode. Its
                    ' Ent_prod is reduced by column 17 only when it is above zero; for example, 45
                    ' minus 5 gives 40.
                    Dim EntradaActual As Double = iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE Ident =" & dgvMovimientos.Item(19, i).Value, "I")
                    If EntradaActual > 0 Then
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET Ent_prod =" & EntradaActual - CDbl(dgvMovimientos.Item(17, i).Value) & " WHERE Ident =" & dgvMovimientos.Item(19, i).Value)
                    End If

                End If
                ActualAncAR1 = 0
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each row, Salida_act is rewritten on the planning rows or series the row references.
    ''' iDecimal sets the rounding of the pending total.
    ''' </summary>
    Public Sub actualizaPlaneacion(ByRef dgvMovimientos As DataGridView, iDecimal As Integer)
        Dim DatoConsulta As String
        Dim cantidadUpdate As Double = 0
        Try
            For i = 0 To dgvMovimientos.RowCount - 1
                Dim iClve As String
                ' When a conversion factor exists for the product code in column 7, column 12
                ' becomes column 17 divided by it. For example, 120 with a factor of 12 gives 10.
                iClve = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & dgvMovimientos.Item(7, i).Value.ToString.Trim & "'", "S")
                If iClve <> "NULL" Then
                    dgvMovimientos.Item(12, i).Value = CDbl(dgvMovimientos.Item(17, i).Value) / CDbl(iClve)
                End If
                Dim Registros As String = dgvMovimientos.Item(4, i).Value
                ' A comma-separated list in column 11 names several planning Idents, and each one
                ' is rewritten in this branch.
                If dgvMovimientos.Item(11, i).Value.ToString.Contains(",") Then
                    Dim arr As String() = Split(dgvMovimientos.Item(11, i).Value, ",")
                    Dim CanTot As Double = 0
                    For C = 0 To arr.Length - 1
                        CanTot = FormatNumber(CanTot + CDbl(iclsDevuelveDts.DevuelveValor("Sum(Cantidad-Salida_act)", "planea_produccion ", "WHERE ident=" & arr(C), "S").Trim), iDecimal)
                    Next
                    For J = 0 To arr.Length - 1
                        ' Every listed Ident gets the same value: column 15 minus column 18 on an
                        ' entry, or column 15 unchanged otherwise. For example, 50 and 8 give 42
                        ' on each row.
                        DatoConsulta = CDbl(dgvMovimientos.Item(15, i).Value)
                        If DatoConsulta = "NULL" Then
                            cantidadUpdate = 0
                        Else
                            cantidadUpdate = DatoConsulta
                        End If
                        If tipoMovimiento = "Entrada" Then
                            cantidadUpdate = cantidadUpdate - CDbl(dgvMovimientos.Item(18, i).Value)
                        Else

                        End If
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & cantidadUpdate & " WHERE Ident =" & arr(J))
                        cantidadUpdate = 0
                    Next
                Else
                    ' The current Salida_act is read from one of three sources. If column 10 is
                    ' "1" and column 1 has "-", the series comes from the "planning-series" pair
                    ' in column 13. If column 10 is "1" without "-", the planning row comes from
                    ' column 8. Otherwise column 5 is split on "S"; for example, "12S3" gives
                    ' planning 12 and series 3.
                    If Trim(dgvMovimientos.Item(10, i).Value) = "1" Then
                        If dgvMovimientos.Item(1, i).Value.ToString.Contains("-") Then
                            Dim TomaidSerie As String = dgvMovimientos.Item(13, i).Value.ToString
                            Dim Serie() As String = TomaidSerie.Split("-")
                            DatoConsulta = iclsDevuelveDts.DevuelveValor("Salida_act", "planeaseries", " WHERE Ident=" & Serie(1), "S")
                        Else
                            DatoConsulta = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "" & " WHERE Ident=" & dgvMovimientos.Item(8, i).Value, "S")

                        End If
                    Else
                        Dim ident As String = dgvMovimientos.Item(5, i).Value.ToString
                        Dim Serie() As String = ident.Split("S")
                        DatoConsulta = iclsDevuelveDts.DevuelveValor("Salida_act", "planeaseries", " WHERE Ident=" & Serie(1), "S")
                    End If
                    If DatoConsulta = "NULL" Then
                        cantidadUpdate = 0
                    Else
                        cantidadUpdate = DatoConsulta
                    End If
                    ' Entrada and EntradaDistri subtract the "cant" column, and any other type
                    ' adds it. For example, 20 with cant 5 gives 15 or 25.
                    If tipoMovimiento = "Entrada" Then
                        cantidadUpdate = cantidadUpdate - CDbl(dgvMovimientos.Item("cant", i).Value)
                    ElseIf tipoMovimiento = "EntradaDistri" Then
                        cantidadUpdate = cantidadUpdate - CDbl(dgvMovimientos.Item("cant", i).Value)
                    Else
                        cantidadUpdate = cantidadUpdate + CDbl(dgvMovimientos.Item("cant", i).Value)
                    End If
                    ' The writes follow the same three cases as the read, but take the pair from
                    ' column 7 instead of 13 and from column 2 instead of 5.
                    If Trim(dgvMovimientos.Item(10, i).Value) = "1" Then
                        If dgvMovimientos.Item(1, i).Value.ToString.Contains("-") Then
                            Dim TomaidSerie As String = dgvMovimientos.Item(7, i).Value.ToString
                            Dim Serie() As String = TomaidSerie.Split("-")
                            iClsManttoTablas.operacion("UPDATE planeaseries SET Salida_act =" & cantidadUpdate & " WHERE Ident =" & Serie(1))
                            ' The planning row gets the series' new value plus its own current
                            ' Salida_act. For example, series 15 and planning 30 give 45.
                            Dim CantidadProduced As Double = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident =" & Serie(0), "I")
                            iClsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & cantidadUpdate + CantidadProduced & " WHERE Ident =" & Serie(0))
                        Else
                            iClsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & cantidadUpdate & " WHERE Ident =" & dgvMovimientos.Item(8, i).Value)

                        End If
                    Else
                        Dim ident As String = dgvMovimientos.Item(2, i).Value.ToString
                        Dim Serie() As String = ident.Split("S")
                        iClsManttoTablas.operacion("UPDATE planeaseries SET Salida_act =" & cantidadUpdate & " WHERE Ident =" & Serie(1))
                        ' The same sum as above applies to the "S" pair from column 2: the series
                        ' value plus the planning row's current Salida_act.
                        Dim CantidadProduced As Double = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident =" & Serie(0), "I")
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & cantidadUpdate + CantidadProduced & " WHERE Ident =" & Serie(0))
                    End If
                    cantidadUpdate = 0
                End If
            Next
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The movement is built from the local values declared below, and only iddocum is taken from
    ''' the parameters. The result is the SDK code, where 0 means success.
    ''' </summary>
    Public Function movimientosAltoNivel(iddocum As Long, nummov As String, idprod As String, idalmacen As String, cant As String, precio As String, costo As String, neto As String, impuesto1 As String, porcent1 As String, impuesto2 As String, porcent2 As String, ctotal As String, idmovto2 As String, unidad5 As String, textext1 As String, textoext2 As String, textoext3 As String, importe1 As String, importe2 As String, importe3 As String, importe4 As String, scmovto As String, partida As String, cIdunidad As String) As Long
        Dim oEncode As New UTF8Encoding
        Dim lCodigoErr As Long
        Dim tMov As SDK_ADMW.tMovimiento
        Dim iCodigoAlamacen As String = "001"
        Dim iCUnidad As String = ""
        Dim sCCodigoProducto As String = "501004"
        Dim sCNumeroMovimiento As String = "Prueba 1"
        Dim iConsecutivo As Integer = 1     'Consecutivo de movimiento: 1, 2, 1, 4, 1, 6, .....
        Dim dPrecio As Double = 9.21
        Dim dCosto As Double = 0
        Dim dCantidad As Double = 5
        Dim lIdMovimiento As Long
        Dim iTam As Short


        iTam = 20
        iCodigoAlamacen = f_RellenaConBlancos(iCodigoAlamacen, iTam)
        iTam = 30
        iCUnidad = f_RellenaConBlancos(iCUnidad, iTam)
        iTam = 30
        sCCodigoProducto = f_RellenaConBlancos(sCCodigoProducto, iTam)
        iTam = 30
        sCNumeroMovimiento = f_RellenaConBlancos(sCNumeroMovimiento, iTam)

        ' tMov gets consecutive 1 and 5 units. aCosto takes dPrecio (9.21) and aPrecio takes
        ' dCosto (0).
        tMov.aConsecutivo = iConsecutivo
        tMov.aCosto = dPrecio
        tMov.aPrecio = dCosto
        tMov.aUnidades = dCantidad
        lIdMovimiento = 0

        lCodigoErr = SDK_ADMW.fAltaMovimiento(iddocum, lIdMovimiento, tMov)

        movimientosAltoNivel = lCodigoErr
    End Function

End Class
