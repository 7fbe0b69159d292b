' Validation checks run on an order before it proceeds. Each check reads the DgvPedidos rows or
' form fields. Depending on sTipoSistema, it queries either the AdminPAQ tables through
' IClsDevuelveDts, with WHERE text built by concatenation, or the other schema through
' ClsFuncionesTK.ConsultaParametros with @p parameters. Most checks show a message listing the
' offending rows, and every check returns 1 when it fails and 0 otherwise. estructura refills the
' form-level arregloEstruct, which buscaArreglo then searches, so the two must run in that order.
' diasProd also writes rows to Tiempos_de_liberacion.
Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks stock for every order line in its own warehouse (idAlmacen). It collects lines with
    ''' no stock into one message and lines whose quantity exceeds stock into another.
    ''' </summary>
    Private Function exisProd() As Byte
        Dim i As Integer
        Dim existencias As Double
        Dim resul As Boolean
        Dim band As Byte
        Dim qhubo As String
        Dim qhay As String
        Dim entra As Boolean
        Dim band2 As Byte
        qhay = ""
        qhubo = ""
        band = 0
        band2 = 0

        Try

            For i = 0 To DgvPedidos.RowCount - 1

                ' Product type "2" takes the package branch, where the package's components are
                ' checked instead of the product itself.
                If sTipoSistema = "AdminPAQ" Then
                    resul = IClsDevuelveDts.DevuelveValor("Ctipopro01", "Mgw10005", "WHERE Cidprodu01=" & CLng(DgvPedidos.Item("Idprod", i).Value), "S") = "2"
                Else
                    resul = ClsFuncionesTK.ConsultaParametros("SELECT CTIPOPRODUCTO FROM admProductos WHERE CIDPRODUCTO=@p0", CLng(DgvPedidos.Item("Idprod", i).Value)).Rows(0)(0).ToString = "2"
                End If

                If resul = True Then
                    ' Components come from Mgw10015 joined to Mgw10005 through IClsDevuelveDts,
                    ' whatever sTipoSistema is set to.
                    Dim aux = IClsDevuelveDts.DevuelveDTS("Mgw10015.Cidprodu01,Cnombrep01", "Mgw10015 INNER JOIN Mgw10005 ON Mgw10015.Cidprodu01=Mgw10005.Cidprodu01", "WHERE Cidpaquete=" & CLng(DgvPedidos.Item("Idprod", i).Value)).Tables(0)

                    For j = 0 To aux.Rows.Count - 1

                        With IClsFuncionesTk
                            existencias = .ExistenciasAdmin(aux(j)(0), "cidalmacen=" & CLng(DgvPedidos.Item("idAlmacen", i).Value))
                        End With

                        ' Components are only tested for zero stock; their stock is never compared
                        ' against the ordered quantity.
                        If existencias = 0 Then
                            Dim alm = IClsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Cidalmacen=" & CLng(DgvPedidos.Item("idAlmacen", i).Value), "S")
                            qhubo += aux(j)(1) & " que pertenece al paquete " & DgvPedidos.Item("Column2", i).Value & " En el Almacén: " & alm & ControlChars.Cr
                            band = 1
                        End If
                    Next
                Else

                    With IClsFuncionesTk
                        existencias = .ExistenciasAdmin(DgvPedidos.Item("Idprod", i).Value, "cidalmacen=" & CLng(DgvPedidos.Item("idAlmacen", i).Value))
                    End With

                    If existencias = 0 Then
                        Dim alm As String
                        If sTipoSistema = "AdminPAQ" Then
                            alm = Trim(IClsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Cidalmacen=" & CLng(DgvPedidos.Item("idAlmacen", i).Value), "S"))
                        Else
                            alm = Trim(ClsFuncionesTK.ConsultaParametros("SELECT CCODIGOALMACEN FROM admAlmacenes WHERE CIDALMACEN=@p0", CLng(DgvPedidos.Item("idAlmacen", i).Value)).Rows(0)(0).ToString)
                        End If
                        ' The no-stock message takes its description from cell 1 of the row, while
                        ' the shortage message below uses Column2.
                        qhubo += DgvPedidos.Item(1, i).Value & " En el Almacén: " & alm & ControlChars.Cr
                        band = 1
                    Else
                        ' Stock 4 with Column3 (quantity) 6 gives 4 < 6, so the line is listed as
                        ' short; stock 6 with quantity 6 passes.
                        entra = existencias < DgvPedidos.Item("Column3", i).Value
                        If entra Then
                            qhay += DgvPedidos.Item("Column2", i).Value & ControlChars.Cr

                            band2 = 1
                        End If

                    End If

                End If

            Next

            ' band2 is assigned after band, but both are 1 when set, so the result is 1 if either
            ' list is non-empty. If neither list has entries, or an exception was caught and
            ' shown, the function returns the Byte default of 0.
            If band = 1 Then
                MsgBox("Los siguientes productos no tienen existencias:" & ControlChars.Cr & qhubo)
                exisProd = band
            End If
            If band2 = 1 Then
                MsgBox("Los siguientes productos, la cantidad es mayor a las existencias:" & ControlChars.Cr & qhay, MsgBoxStyle.Information)
                exisProd = band2
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns 1 when the client's credit limit is below the projected balance. That balance adds
    ''' this order's TxtTotal to the uncancelled documents dated up to the server date, using their
    ''' nature flag: flag-0 totals are added and flag-1 totals are subtracted.
    ''' </summary>
    Private Function verificaCredito() As Byte
        Dim t As String
        Dim tf As Double
        Dim t2 As Double
        Dim saldo As Double
        Dim tol As String
        If sTipoSistema = "AdminPAQ" Then
            t = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ",
                                              "WHERE ccancelado =0 AND cidclien01 =" & idCli & _
                                              " and cnatural01=1 AND cfecha <= {^" & Format(IClsLlenaControl.FechaServer, "yyyy/MM/dd") & "}", "S")
        Else
            t = ClsFuncionesTK.ConsultaParametros("SELECT SUM(CTOTAL) FROM admDocumentos WHERE CCANCELADO=0 AND CIDCLIENTEPROVEEDOR=@p0 AND CNATURALEZA=1 AND CFECHA<=@p1", idCli, IClsLlenaControl.FechaServer.Date).Rows(0)(0).ToString
        End If

        ' An empty result or the text "NULL", meaning no matching documents, counts as 0 instead
        ' of failing the conversion.
        If t <> "" And t <> "NULL" Then
            t2 = t
        Else
            t2 = 0
        End If
        If sTipoSistema = "AdminPAQ" Then
            t = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ",
                                               "WHERE ccancelado =0 AND cidclien01 =" & idCli & _
                                                " and cnatural01=0 AND cfecha <= {^" & Format(IClsLlenaControl.FechaServer, "yyyy/MM/dd") & "}", "S")
        Else
            t = ClsFuncionesTK.ConsultaParametros("SELECT SUM(CTOTAL) FROM admDocumentos WHERE CCANCELADO=0 AND CIDCLIENTEPROVEEDOR=@p0 AND CNATURALEZA=0 AND CFECHA<=@p1", idCli, IClsLlenaControl.FechaServer.Date).Rows(0)(0).ToString
        End If
        If t <> "" And t <> "NULL" Then
            tf = t
        Else
            tf = 0
        End If

        ' TxtTotal.Text is converted implicitly. With flag-0 documents totalling 5000, an order of
        ' 2000 and flag-1 documents of 1500, the balance is 5500; a limit of 5000 then returns 1.
        saldo = tf + TxtTotal.Text - t2


        If sTipoSistema = "AdminPAQ" Then
            tol = IClsDevuelveDts.DevuelveValor("climitec01", "mgw10002", "WHERE cidclien01 =" & idCli, "S")
        Else
            tol = ClsFuncionesTK.ConsultaParametros("SELECT CLIMITECREDITOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=@p0", idCli).Rows(0)(0).ToString
        End If
        ' A client with no stored limit gets 10000000000, which in practice lets every order pass.
        If tol = "NULL" Then
            tol = 10000000000
        End If
        ' The comparison is strict, so a balance exactly equal to the limit still passes.
        If tol < saldo Then
            verificaCredito = 1
        Else
            verificaCredito = 0
        End If
    End Function
    ''' <summary>
    ''' Returns 1 and warns when ordCli1, the client's purchase order, is empty.
    ''' </summary>
    Private Function ordencli() As Byte
        Dim band As Byte

        band = 0

        If ordCli1 = "" Then
            band = 1
            MsgBox("El pedido no cuenta con la orden de compra del cliente", MsgBoxStyle.Exclamation)
        End If

        ordencli = band
    End Function
    Private Function estructura() As Byte
        'Esta funcion nos sirve para saber si un producto tienen estructura '
        '                 1 = no tiene estructura optima '
        '                 0 = tiene estructura optimas '
        Dim i As Integer
        Dim cont As Integer
        Dim qhubo As String
        Dim idprodu As String
        Dim res As Boolean
        Dim res2 As Boolean
        Dim band As Byte

        cont = 0
        qhubo = ""
        band = 0

        ' ReDim without Preserve clears the previous run's entries. It gives one slot per grid
        ' row, so cont, which grows by at most one per row, stays within bounds.
        ReDim arregloEstruct(DgvPedidos.RowCount - 1)

        For i = 0 To DgvPedidos.RowCount - 1

            idprodu = CStr(CLng(DgvPedidos.Item("Idprod", i).Value))

            If sTipoSistema = "AdminPAQ" Then
                ' Products of type "3" are skipped entirely and never flagged.
                res = IClsDevuelveDts.DevuelveValor("CTIPOPRO01", "Mgw10005", "WHERE Cidprodu01=" & idprodu, "S") <> "3"
            Else
                res = ClsFuncionesTK.ConsultaParametros("SELECT CTIPOPRODUCTO FROM admProductos WHERE CIDPRODUCTO=@p0", CLng(idprodu)).Rows(0)(0).ToString <> "3"
            End If

            If res Then

                ' DevuelveBand returning 0 means Estruc_Producto has no row for this product
                ' marked N_optimo=1.
                res2 = IClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto", "WHERE idprodu01 =" & idprodu & " AND N_optimo=1") = 0

                If res2 Then
                    ' band is set before the duplicate test, so a repeated product still fails the
                    ' check even though it is listed only once.
                    band = 1


                    'Esta funcion previene que se midan los productos repetidos y muestra mensajes detalaldos
                    Dim bus As Boolean
                    bus = buscaArreglo(DgvPedidos.Rows(i).Cells(0).Value, DgvPedidos.RowCount - 1) = 0

                    If bus Then
                        qhubo = qhubo & DgvPedidos.Rows(i).Cells(0).Value & " " & DgvPedidos.Rows(i).Cells("Column2").Value & ControlChars.Cr


                        arregloEstruct(cont).codigo = DgvPedidos.Rows(i).Cells(0).Value
                        arregloEstruct(cont).descrip = DgvPedidos.Rows(i).Cells("Column2").Value

                        cont = cont + 1
                    End If

                End If

            End If

        Next

        If band = 1 Then
            MsgBox("Los siguientes productos no cuentan con estructura: " & vbCr & qhubo)
        End If

        estructura = band
    End Function
    ''' <summary>
    ''' Returns 1 if codigo matches any arregloEstruct entry from index 0 through total inclusive.
    ''' estructura passes the array's upper bound, so unfilled slots are scanned too.
    ''' </summary>
    Private Function buscaArreglo(ByVal codigo As String, ByVal total As Integer) As Byte

        Dim i As Integer

        buscaArreglo = 0

        For i = 0 To total

            If codigo = arregloEstruct(i).codigo Then

                buscaArreglo = 1
                Exit For

            End If
        Next
    End Function
    ''' <summary>
    ''' No return type is declared, so the Byte in resp is returned as an Object.
    ''' </summary>
    Private Function diasProd()
        Dim ff As String = DateTime.Parse(IClsLlenaControl.FechaServer)
        Dim resp As Byte
        Dim tiempo As String
        Dim dias As Integer
        Dim qhubo As String
        Dim cont As Integer
        Dim tol() As Integer

        resp = 0

        ' Configuration entry 14 is used below as a minimum number of days. The text "NULL" or a
        ' value of 0 skips the whole check, and the function returns 0.
        tiempo = IClsDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "WHERE ident = 14", "S")

        ' 0 = SI PERMITE VENDER PRODUCTOS SIN DIAS SUFICIENTES
        '  1 = NO PERMITE VENDER SIN LOS DIAS REQUERIDOS

        If tiempo <> "NULL" AndAlso CDbl(tiempo) <> 0 Then
            Dim fechaHoy As DateTime = IClsLlenaControl.FechaServer

            qhubo = ""
            cont = 0

            ' tol has RowCount + 1 slots, enough for one entry per flagged row.
            ReDim tol(DgvPedidos.RowCount)

            For i = 0 To DgvPedidos.RowCount - 1
                Dim day As DateTime = FormatDateTime(CDate(DgvPedidos.Rows(i).Cells("Column10").Value), DateFormat.GeneralDate)

                Dim ddd As String = day.ToString("dd/MM/yyyy")
                ' Counts the days from TxtFecha to the row's Column10 date. With tiempo 10 and
                ' dates 7 days apart, 7 < 10, so the row is flagged.
                dias = DateDiff(DateInterval.Day, CDate(TxtFecha.Text), CDate(ddd))
                If dias < CDbl(tiempo) Then
                    qhubo = qhubo & DgvPedidos.Rows(i).Cells("Column1").Value & " " & DgvPedidos.Rows(i).Cells("Column2").Value & ControlChars.Cr
                    ' Stores the day count itself, 7 in that example, which is later written as
                    ' T_faltante.
                    tol(cont) = dias

                    cont = cont + 1
                    resp = 1
                End If
            Next


            If resp = 1 Then
                MsgBox("Los siguientes productos no tienen los " & CInt(tiempo) & " días para la producción:" & vbCr & qhubo)

                ' Inserts one Tiempos_de_liberacion row per flagged line, with the order number
                ' from Val(TxtNoPedido.Text), the 'Ventas' department, the stored day count and
                ' the server date. AdminPAQ gets a {^yyyy/MM/dd} literal, and the other schema
                ' gets parameters.
                For a = 0 To cont - 1

                    If sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (" & Val(TxtNoPedido.Text) & ",'Ventas'," & tol(a) & ",{^" & Format(IClsLlenaControl.FechaServer, "yyyy/MM/dd") & "})")
                    Else
                        ClsFuncionesTK.ConsultaParametros("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (@p0,'Ventas',@p1,@p2)", Val(TxtNoPedido.Text), tol(a), IClsLlenaControl.FechaServer.Date)
                    End If

                Next

            End If
        End If

        diasProd = resp
    End Function

    ''' <summary>
    ''' Returns 1 and lists the rows whose Column10 client date is empty.
    ''' </summary>
    Private Function fechacli() As Byte
        Dim band As Byte
        Dim qhubo As String
        Dim i As Integer

        qhubo = ""
        band = 0

        For i = 0 To DgvPedidos.RowCount - 1

            ' Column10 is the same value diasProd converts with CDate, and CDate throws on an
            ' empty string.
            If DgvPedidos.Item("Column10", i).Value = "" Then
                qhubo += DgvPedidos.Rows(i).Cells(0).Value & " " & DgvPedidos.Rows(i).Cells("Column2").Value & ControlChars.Cr
                band = 1

            End If
        Next

        If band = 1 Then
            MsgBox("Los siguientes productos no tienen fecha de cliente" & qhubo)

        End If

        fechacli = band
    End Function


End Class
