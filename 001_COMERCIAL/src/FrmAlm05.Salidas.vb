' Posts a material issue for production. It saves the transaction locally and sends the document
' through the SDK. On success it records the chosen layers, updates planning and adjusts lot stock
' and reservations for each grid row. Substitutes in lSustitutos feed buscaSusti and dTotalDistri,
' and dTotalDistri adds their quantities to planning issue totals when configuration 42 of
' document type 102 equals 2. The call order matters: the transaction must be stored before its
' newest iddocto is read and passed to the SDK document, and the SDK is started before and stopped
' after that single call.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 and fills sCodHijo and dCantidad from the first substitute whose parent code
    ''' matches. When none matches it returns 0 and leaves both arguments unchanged. Only the first
    ''' match is reported, whereas dTotalDistri sums all of them.
    ''' </summary>
    Function buscaSusti(sCodPadre As String, ByRef sCodHijo As String, ByRef dCantidad As Double) As Integer
        Dim iBandera As Integer = 0

        If lSustitutos.Count > 0 Then
            For i As Integer = 0 To lSustitutos.Count - 1
                If lSustitutos.Item(i).sCodigoP = sCodPadre Then
                    iBandera = 1
                    sCodHijo = lSustitutos.Item(i).sCodigoH
                    dCantidad = lSustitutos.Item(i).dCantidad
                    Exit For
                End If
            Next
        End If
        Return iBandera
    End Function

    Function Salidas() As Integer
        Try
            Dim lMov As Long
            Dim iIdMovto As Integer

            Dim tLlave As New SDK_ADMW.tLlaveDocto

            Dim sConcep As String = Me.sCodConS
            Dim dFechas As Date = Me.dtpfechaMov.Value
            Dim iTConcep As Integer = 1
            ' tipoMovimiento is fixed to Salida here, so the branches below that test for Entrada
            ' take the subtracting path.
            tipoMovimiento = "Salida"

            iclsFuncionesSDK.guardarTransaccion(dFechas.ToString("dd/MM/yyyy"), sConcep, DgvSalidas, "PRODUCCION", 1, "(Ninguno)", "", 1, 0, 0, "", 1, 0, tipoMovimiento, "MP", 0, "")
            ' The newest iddocto is taken as the transaction just saved, so no other save may land
            ' between these two calls.
            iIdMovto = iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim

            iclsFuncionesSDK.iniciaSDK()

            ' This call gets the date as month/day/year, while the local save above used
            ' day/month/year. A result of 0 means success, and -1 or -500 offer a retry.
            lMov = iclsFuncionesSDK.documentoAltonivel(dFechas.ToString("MM/dd/yyyy"), sConcep, DgvSalidas, "PRODUCCION", 1, "(Ninguno)", "", 1, 1, 0, "", 0, 1, iIdMovto, 0, "", 1, 1, 0)

            iclsFuncionesSDK.terminaSDK()

            If lMov = 0 Then
                If lstCapas.Count > 0 Then
                    For Each clsCap As clsCapas In lstCapas
                        ' Each layer entry links its order key to its layer id. The list is then
                        ' emptied so the layers are not written twice.
                        Me.iclsManttoTablas.operacion("insert into tblcapamov(ordprod,cidcapa)values('" & clsCap.sOrdProd & "'," & clsCap.iIdCapas & ")")
                    Next
                    lstCapas.Clear()
                End If

                iclsFuncionesSDK.actualizaPlaneacion(DgvSalidas, iDecimalesUnidades)

                ' The upper bound skips the last four grid rows. With fewer than five rows, no row
                ' is processed.
                For f = 0 To DgvSalidas.RowCount - 5
                    Dim dCanteCap As Double = 0
                    Dim iIdProd As String
                    If sTipoSistema = "AdminPAQ" Then
                        iIdProd = Me.iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & DgvSalidas.Item(columnaCodigoProducto, f).Value & "'", "S")
                    Else
                        iIdProd = Me.iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & DgvSalidas.Item(columnaCodigoProducto, f).Value & "'", "S")
                    End If
                    Dim iIdAlm As String
                    If sTipoSistema = "AdminPAQ" Then
                        iIdAlm = Me.iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & DgvSalidas.Item(columnaCodigoAlmacen, f).Value & "'", "S")
                    Else
                        iIdAlm = Me.iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE ccodigoalmacen='" & DgvSalidas.Item(columnaCodigoAlmacen, f).Value & "'", "S")
                    End If
                    'BUSCA SI TIENE LOTES
                    Dim sExist As String = Me.iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & iIdProd & " and Lote='" & DgvSalidas.Item(columnaLote, f).Value & "' and Cidalmacen=" & iIdAlm, "S")

                    ' The lookup returns the text NULL when the lot has no stock row for that
                    ' product and warehouse.
                    If sExist <> "NULL" Then

                        If tipoMovimiento = "Entrada" Then
                            dCanteCap = (CDbl(sExist) + CDbl(DgvSalidas.Item(ColumnaCantidad, f).Value))
                        Else
                            ' For an issue the row quantity is subtracted from the lot units, for
                            ' example 50 - 10 = 40.
                            dCanteCap = (CDbl(sExist) - CDbl(DgvSalidas.Item(ColumnaCantidad, f).Value))
                        End If

                        ' With no lot in iColumnLote, the lot row is set to the new total and
                        ' date. AdminPAQ takes a {^yyyy/MM/dd} date literal and the other system a
                        ' yyyyMMdd string.
                        If DgvSalidas.Item(iColumnLote, f).Value = "" Then
                            If sTipoSistema = "AdminPAQ" Then
                                Me.iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dCanteCap & ",Ufentrada=" & dFechas.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & iIdProd & " and Lote='" & DgvSalidas.Item(iColumnLote, f).Value & "' and Cidalmacen=" & iIdAlm)
                            Else
                                Me.iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dCanteCap & ",Ufentrada='" & dFechas.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & iIdProd & " and Lote='" & DgvSalidas.Item(iColumnLote, f).Value & "' and Cidalmacen=" & iIdAlm)
                            End If

                        Else
                            Dim dCanteRes As Double = 0
                            ' Each reserved lot of the row's planning id is first reduced by its
                            ' reserved amount. The reserved total is then added back before the
                            ' issue is taken from the row's lot, so 50 in stock, 8 reserved and 10
                            ' issued sets the lot to 48. The final update writes an absolute
                            ' value, so a reservation on that same lot has its earlier reduction
                            ' replaced.
                            Dim dtsRes As DataTable = Me.iclsDevuelveDts.DevuelveDTS("lote,cantidad", "tblreservado", "where idplanea=" & DgvSalidas.Item(pidplanea01, f).Value, 0).Tables(0)
                            For j As Integer = 0 To dtsRes.Rows.Count - 1
                                Me.iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & dtsRes(j).Item(1) & " where lote='" & dtsRes(j).Item(0) & "' and Cidprodu01=" & iIdProd & " and Cidalmacen=" & iIdAlm)
                                dCanteRes += CDbl(dtsRes(j).Item(1))
                            Next

                            dCanteCap = (CDbl(sExist) + dCanteRes) - CDbl(DgvSalidas.Item(ColumnaCantidad, f).Value)

                            If sTipoSistema = "AdminPAQ" Then
                                Me.iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dCanteCap & ",Ufentrada=" & dFechas.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & iIdProd & " and Lote='" & DgvSalidas.Item(iColumnLote, f).Value & "' and Cidalmacen=" & iIdAlm)
                            Else
                                Me.iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dCanteCap & ",Ufentrada='" & dFechas.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & iIdProd & " and Lote='" & DgvSalidas.Item(iColumnLote, f).Value & "' and Cidalmacen=" & iIdAlm)
                            End If

                        End If

                    Else
                        ' Without a stock row, only the reservations are taken off, and only when
                        ' the row has a lot.
                        If DgvSalidas.Item(columnaLote, f).Value <> "" Then
                            Dim dtsRes As DataTable = Me.iclsDevuelveDts.DevuelveDTS("lote,cantidad", "tblreservado", "where idplanea=" & DgvSalidas.Item(pidplanea01, f).Value, 0).Tables(0)
                            For j As Integer = 0 To dtsRes.Rows.Count - 1
                                Me.iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & dtsRes(j).Item(1) & " where lote='" & dtsRes(j).Item(0) & "' and Cidprodu01=" & iIdProd & " and Cidalmacen=" & iIdAlm)
                            Next
                        End If
                    End If
                Next

                ' The configuration value must convert with CDbl, or the Catch shows the error.
                If CDbl(Me.iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 AND ctipodoc=102", "S").Trim) = 2 Then
                    For Each iIdalleMov As Integer In lIdentMov

                        Dim sSalidaAct As String = iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", " WHERE Ident=" & iIdalleMov, "S")
                        Dim sCodigoProduc As String
                        If sTipoSistema = "AdminPAQ" Then
                            sCodigoProduc = iclsDevuelveDts.DevuelveValor("ccodigop01", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01=mgw10005.cidprodu01", "WHERE ident=" & iIdalleMov, "S").Trim
                        Else
                            sCodigoProduc = iclsDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "WHERE ident=" & iIdalleMov, "S").Trim
                        End If
                        Dim dSalida As Double
                        ' A missing Salida_act counts as 0.
                        If sSalidaAct = "NULL" Then
                            dSalida = 0
                        Else
                            dSalida = sSalidaAct
                        End If

                        If tipoMovimiento = "Entrada" Then

                            dSalida -= dTotalDistri(sCodigoProduc)
                        Else
                            ' For an issue the substitutes' total for the product is added. With
                            ' Salida_act 5 and substitutes of 2 and 3, the stored value becomes
                            ' 10.
                            dSalida += dTotalDistri(sCodigoProduc)
                        End If

                        iclsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & dSalida & " WHERE Ident =" & iIdalleMov)

                    Next

                End If

            Else
                ' Style 4 + 32 + 256 is Yes/No with a question icon and No as the default. Yes
                ' only re-enables the save button. Other nonzero codes show nothing.
                If lMov = -1 Or lMov = -500 Then
                    If MsgBox("Deseas realizar nuevamente la operación de guardar....", 4 + 32 + 256) = vbYes Then
                        Me.tsbGuardar.Enabled = True
                    Else

                    End If
                End If
            End If
            ' The SDK result is returned. If an exception is caught before this line, the function
            ' returns the Integer default 0.
            Salidas = lMov
            Dim oProcess As Process = Process.GetCurrentProcess()

            ' Passing -1 for both sizes asks Windows to trim this process's working set.
            SetProcessWorkingSetSize(oProcess.Handle, -1, -1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
#Region "Consultas Producion"
    ''' <summary>
    ''' Adds the quantities of every substitute for the parent code and gives 0 when there are none.
    ''' sCodP is ByRef but is not changed.
    ''' </summary>
    Private Function dTotalDistri(ByRef sCodP As String) As Double
        Dim dTotal As Double = 0
        For Each sust In lSustitutos
            If sust.sCodigoP = sCodP Then
                dTotal += sust.dCantidad
            End If
        Next

        Return dTotal
    End Function

#End Region
End Class
