' Validation helpers for the order form, the code that records an order's tracking state, and two
' toolbar handlers. listaPrecio runs in the release flow: it checks each grid line's price against
' either the product's base price or the client's price list. Depending on configuration flags, it
' calls factor to check that quantities fill whole packages. Both return a Byte status code, and
' the caller continues only on 0. seguimientos writes the order's state to Seguimiento and appends
' a history row to Seguimientolog, using AdminPAQ SQL text or the admDocumentos/admMovimientos
' layout chosen by sTipoSistema. busca accumulates quantities per product and warehouse in the
' shared arreglo.
Imports Librerias.ClsConexion

Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0, or 255 when a price problem is found, because assigning a Boolean True to a Byte
    ''' gives 255. idCliente starts at 0 and is never reassigned, so the block below runs on every
    ''' call.
    ''' </summary>
    Private Function clienteStock() As Byte
        Dim cantidad As Byte
        Dim idProducto As Integer = 0
        Dim idCliente As Integer = 0
        Dim mensaje As String
        Dim bnd As Byte
        Dim importe As Double

        If idCliente <> 1 Then

            mensaje = ""
            bnd = 0

            For r = 0 To DgvPedidos.RowCount - 1

                ' Only lines whose idalmacen cell is 0 are examined. Answering Yes returns 255 at
                ' once, and the remaining lines are skipped.
                If CInt(DgvPedidos.Rows(r).Cells("idalmacen").Value) = 0 Then
                    If MsgBox("El precio del producto: " & DgvPedidos.Rows(r).Cells(0).Value & " " & DgvPedidos.Rows(r).Cells(1).Value & " tiene valor 0 ¿Deseas continuar?", MsgBoxStyle.YesNo & MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        cantidad = (cantidad = 0)
                        Return cantidad
                    End If

                    ' These bounds feed the BETWEEN below: Cantidad + 2 is the lower bound and
                    ' Surtida - 2 the upper. For Cantidad 10 and Surtida 20 the range is 12 to 18,
                    ' and when the lower bound exceeds the upper, no row matches.
                    Dim rng01 As Double = CDbl(DgvPedidos.Rows(r).Cells("Cantidad").Value) + 2
                    Dim rng02 As Double = CDbl(DgvPedidos.Rows(r).Cells("Surtida").Value) - 2
                    idProducto = IClsDevuelveDts.DevuelveValor("cidprodu01", "Mgw10005", "WHERE ccodigop01 = '" & DgvPedidos.Rows(r).Cells("ID").Value & "'", "S")

                    If ClsFuncionesTK.ConsultaParametros("SELECT precio_m FROM lista WHERE cidclien01 =@p0 AND cidprodu01 =@p1 AND precio_m BETWEEN @p2 AND @p3", CDec(TxtCodigo.Text), idProducto, rng01, rng02).Rows.Count > 0 Then

                        ' Reads the client's price again without the range filter and compares it
                        ' with the Enviada cell of the line.
                        importe = CDbl(IClsDevuelveDts.DevuelveValorParametros("SELECT precio_m FROM lista WHERE cidclien01 =@p0 AND cidprodu01 =@p1", "S", CDec(TxtCodigo.Text), idProducto))

                        If importe <> CDbl(DgvPedidos.Rows(r).Cells("Enviada").Value) Then
                            bnd = 5
                            mensaje = mensaje & DgvPedidos.Rows(r).Cells("Producto").Value & " " & DgvPedidos.Rows(r).Cells("ID").Value & " Está diferente al precio Permitido " & " El precio para esté cliente: " & importe & ControlChars.Cr
                        End If

                    End If

                End If
            Next


            ' All mismatching lines are shown together in one message, and the function returns
            ' 255.
            If bnd = 5 Then
                MsgBox("El precio del producto " & mensaje)
                cantidad = (cantidad = 0)
            End If

        End If

        Return cantidad
    End Function
    ''' <summary>
    ''' With ident 18 on, each line is checked against the product's base price. Otherwise it is
    ''' checked against the client's price list, and the first failing line returns immediately with
    ''' 2 (no approval letter), 3 (price differs), 4 (zero list price) or 1 (package check). A
    ''' result of 0 lets the release continue.
    ''' </summary>
    Private Function listaPrecio() As Byte

        IClsLlenaControl.actualizalistap()

        Dim idProd As Integer, c As Integer
        Dim cadena As String
        Dim cadena1 As String
        Dim cadena2 As String
        Dim bnd As Byte
        cadena = ""
        cadena1 = ""
        cadena2 = ""
        bnd = 0

        If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 18", "S") = True Then

            For n = 0 To DgvPedidos.RowCount - 1

                idProd = CInt(DgvPedidos.Item("Idprod", n).Value)
                Dim precioLista As Double
                If sTipoSistema = "AdminPAQ" Then
                    precioLista = CDbl(IClsDevuelveDts.DevuelveValor("cprecio1", "Mgw10005", "WHERE Cidprodu01=" & Me.DgvPedidos.Item("Idprod", n).Value, "S"))
                Else
                    ' Rows(0) requires the product to exist in admProductos; otherwise an
                    ' IndexOutOfRangeException is thrown.
                    precioLista = CDbl(ClsFuncionesTK.ConsultaParametros("SELECT CPRECIO1 FROM admProductos WHERE CIDPRODUCTO=@p0", idProd).Rows(0)(0))
                End If

                ' Comparing a Double with Nothing compares it with 0, so a base price of 0 counts
                ' as a missing price.
                If precioLista = Nothing Then
                    cadena = cadena & Me.DgvPedidos.Item("Column2", n).Value & ControlChars.Cr
                End If

                If precioLista <> Me.DgvPedidos.Item("Column4", n).Value Then
                    cadena2 = cadena2 & Me.DgvPedidos.Item("Column2", n).Value & ControlChars.Cr
                End If

            Next

            If cadena <> "" Then
                MsgBox("Los siguentes productos no tienen precios en AdminPaq: " & ControlChars.Cr & cadena)
                bnd = 1
            End If

            ' This sets bnd back to 0 after a missing price set it to 1. For example, a line with
            ' base price 0 and grid price 50 lands in both lists, and the function still returns
            ' 0.
            If cadena2 <> "" Then
                MsgBox("Los siguientes productos son diferentes a la lista de precio de AdminPaq" & ControlChars.Cr & cadena2)
                bnd = 0
            End If

            ' Only a package check result of 1 turns the code into 100.
            If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 15", "S") = True Then
                If factor() = 1 Then
                    bnd = 100
                End If
            End If

        Else

            Dim precioAdmin As String

            For n = 0 To Me.DgvPedidos.RowCount - 1

                idProd = CInt(Me.DgvPedidos.Item("Idprod", n).Value)
                ' Returns the text "NULL" when the client has no list entry for the product. That
                ' case is handled in the outer Else.
                precioAdmin = IClsDevuelveDts.DevuelveValor("precio_m", "lista", "WHERE cidclien01 =" & idCli & " AND cidprodu01 =" & idProd, "S")
                Dim importe As Double = CDbl(Me.DgvPedidos.Item("Column4", n).Value)

                If precioAdmin <> "NULL" Then
                    If CDbl(precioAdmin) > 0 Then
                        ' The grid price and the list price must be exactly equal as Doubles.
                        If importe = CDbl(precioAdmin) Then

                            If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 17", "S") = True Then
                                Dim carta As String
                                carta = IClsDevuelveDts.DevuelveValor("carta_a", "lista", "WHERE cidclien01 =" & idCli & " AND cidprodu01 =" & idProd, "S")

                                ' A missing letter and a stored False both block the release with
                                ' code 2.
                                If carta = "NULL" Or carta = "False" Then
                                    MsgBox("El producto :" & Me.DgvPedidos.Item("Column2", n).Value & " no cuenta con carta de aprobación", , "ERROR")
                                    bnd = 2
                                    Return bnd
                                End If
                            End If


                            If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 15", "S") = True Then
                                If factor() = 2 Then
                                    bnd = 1
                                    Return bnd
                                End If
                            End If
                            ' bnd is reset to 0 for each line that passes, and the loop goes on to
                            ' the next line.
                            bnd = 0
                        Else
                            MsgBox("El precio del producto: " & Me.DgvPedidos.Item("Column2", n).Value & " del pedido es diferente a la lista de precio de RenvoRo")
                            bnd = 3
                            Return bnd
                        End If
                    Else
                        MsgBox("El precio del producto: " & Me.DgvPedidos.Item("Column2", n).Value & " del pedido es 0 en la lista de precio de RenvoRo", , "ERROR")
                        bnd = 4
                        Return bnd
                    End If
                Else

                    ' A product with no list entry is accepted silently, unless ident 16 is on and
                    ' idCli equals that row's valor. In that case the package check decides.
                    If IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident = 16", "S") = True Then
                        If idCli = IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident = 16", "S") Then
                            If factor() = 4 Then
                                bnd = 1
                                Return bnd
                            End If
                        End If
                    End If

                End If

            Next

        End If


        If c = Me.DgvPedidos.RowCount - 1 Then

        End If

        Return bnd
    End Function
    ''' <summary>
    ''' The return is 5 when any line does not fill whole packages, otherwise 7 when any line lacks
    ''' a packaging factor, otherwise 0. When both problems exist, only the first message is shown.
    ''' </summary>
    Private Function factor() As Byte
        Dim bnd As Byte
        Dim msg As String = ""
        Dim msg2 As String = ""
        Dim idprd As String
        Dim cantEnviada As Double
        Dim fact As String
        For n = 0 To DgvPedidos.RowCount - 1
            idprd = DgvPedidos.Item("Idprod", n).Value
            cantEnviada = CDbl(DgvPedidos.Item("Column3", n).Value)
            fact = DgvPedidos.Item("Column1", n).Value
            Dim factorEmpaque As Double
            If sTipoSistema = "AdminPAQ" Then
                factorEmpaque = CDbl(IClsDevuelveDts.DevuelveValor("cimporte01", "MGW10005", "WHERE Cidprodu01 =" & idprd, "S"))
            Else
                factorEmpaque = CDbl(ClsFuncionesTK.ConsultaParametros("SELECT CIMPORTEEXTRA1 FROM admProductos WHERE CIDPRODUCTO=@p0", CLng(idprd)).Rows(0)(0))
            End If
            If factorEmpaque > 0 Then
                Dim n1 As Double = cantEnviada
                ' The quotient is rounded to one decimal before the remainder is tested. For
                ' example, 25 units with a factor of 12 give 2.1, so 36 is suggested. 1201 units
                ' with a factor of 24 give 50.04, which rounds to 50.0 and passes.
                Dim n2 As Double = FormatNumber(cantEnviada / factorEmpaque, 1, -2, -2, -2)
                Dim n3 As Integer = Math.Floor(n2)
                Dim n4 As Double = (n2 - n3)
                If n4 <> 0 Then
                    msg = msg & fact & Me.DgvPedidos.Item("Column2", n).Value & "La cantidad sugerida " & factorEmpaque * (n3 + 1) & ControlChars.Cr
                End If
            Else
                msg2 = msg2 & fact & Me.DgvPedidos.Item("Column2", n).Value & ControlChars.Cr
            End If
        Next

        If msg <> "" Then
            MsgBox("Los siguientes  productos no cuadra a cajas: " & ControlChars.Cr & msg, , "ERROR")
            bnd = 5
        ElseIf msg2 <> "" Then
            MsgBox("Los siguientes producto no cuenta con factor de empaque" & ControlChars.Cr & msg2, MsgBoxStyle.Information, "ERROR")
            bnd = 7
        ElseIf msg2 = "" Then
        End If

        Return bnd

    End Function
    ''' <summary>
    ''' Zeroes Cimporte01 in MGW10010 for idDetalle whatever sTipoSistema is, then reports the
    ''' release. It then empties the password, the form's controls, the grid and the order number,
    ''' and puts focus back on the order number.
    ''' </summary>
    Public Sub termina()

        IClsManttoTablas.operacion("UPDATE MGW10010 SET Cimporte01=0 WHERE Ciddocum01=" & idDetalle)
        IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido ha sido liberado", 3)
        txtPwd.Text = ""
        IClsLlenaControl.limpiarControl(Me, False)
        DgvPedidos.Rows.Clear()
        TxtNoPedido.Text = ""
        TxtNoPedido.Focus()
    End Sub
    ''' <summary>
    ''' idEdo is the tracking state to record. observ is passed through Val, so non-numeric text is
    ''' stored as 0.
    ''' </summary>
    Private Sub seguimientos(ByVal idEdo As Integer, ByVal observ As String)
        Dim etiqueta As String
        Dim reetiqueta As String
        Dim depto As String
        Dim fecha As DateTime
        ' These xBase logical literals are used only in the AdminPAQ statements. The SQL branch
        ' passes the checkbox states as 1 or 0.
        If ChkEtiqueta.Checked = True Then
            etiqueta = ".T."
        Else
            etiqueta = ".F."
        End If
        If ChkReetiqueta.Checked = True Then
            reetiqueta = ".T."
        Else
            reetiqueta = ".F."
        End If

        ' The timestamp comes from the server, so tracking dates do not depend on the workstation
        ' clock.
        fecha = IClsLlenaControl.FechaServer
        depto = Trim(IClsDevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=20 AND ctipodoc=10", "S"))

        If sTipoSistema <> "AdminPAQ" Then
            Dim existe As Boolean = ClsFuncionesTK.ConsultaParametros("SELECT cfolio FROM seguimiento WHERE tipodoc='P' AND cfolio = @p0", CDec(TxtNoPedido.Text)).Rows.Count > 0
            ' Positions map to @p0 through @p7. @p7 (idDetalle) drives the movement join in
            ' partidas, and the same array is passed to all three statements below.
            Dim valores As Object() = {CDec(TxtNoPedido.Text), idEdo, Trim(depto), If(ChkEtiqueta.Checked, 1, 0), If(ChkReetiqueta.Checked, 1, 0), Val(observ), fecha, idDetalle}
            ' One row per line of the order (tipodoc 'P', its series and line), as the other screens keep it.
            Dim partidas As String = " FROM admMovimientos M INNER JOIN admDocumentos D ON D.CIDDOCUMENTO=M.CIDDOCUMENTO WHERE M.CIDDOCUMENTO=@p7"
            If existe = False Then
                ' Inserts one Seguimiento row for each movement of the document, carrying its
                ' series and movement number, with explo set to 0.
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo) SELECT @p0,@p1,@p2,@p3,@p4,@p5,@p6,'P',D.CSERIEDOCUMENTO,M.CNUMEROMOVIMIENTO,0" & partidas, valores)
            Else
                ' Updates every 'P' row for the folio at once, leaving serie and partida
                ' unchanged.
                ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=@p1,depto=@p2,Etiquetas=@p3,agrupa_lot=@p4,Observacio=@p5,Fecha=@p6 WHERE cfolio=@p0 AND tipodoc='P'", valores)
            End If
            ' Appends one history row per movement on every call, so Seguimientolog grows with
            ' each state change.
            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida) SELECT @p0,@p1,@p2,@p3,@p4,@p5,@p6,'P',D.CSERIEDOCUMENTO,M.CNUMEROMOVIMIENTO" & partidas, valores)
        ElseIf ClsFuncionesTK.ConsultaParametros("SELECT cfolio FROM seguimiento WHERE cfolio = @p0", CDec(TxtNoPedido.Text)).Rows.Count = 0 Then
            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha)values(@p0,@p1,@p2," & etiqueta & "," & reetiqueta & ",@p3,@p4)", CDec(TxtNoPedido.Text), idEdo, Trim(depto), Val(observ), fecha)
            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha)values(@p0,@p1,@p2," & etiqueta & "," & reetiqueta & ",@p3,@p4)", CDec(TxtNoPedido.Text), idEdo, Trim(depto), Val(observ), fecha)
        Else
            ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=@p0,depto=@p1,Etiquetas=" & etiqueta & ",agrupa_lot=" & reetiqueta & ",Observacio=@p2,Fecha=@p3 WHERE cfolio = @p4", idEdo, Trim(depto), Val(observ), fecha, CDec(TxtNoPedido.Text))
            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha)values(@p0,@p1,@p2," & etiqueta & "," & reetiqueta & ",@p3,@p4)", CDec(TxtNoPedido.Text), idEdo, Trim(depto), Val(observ), fecha)
        End If

    End Sub
    ''' <summary>
    ''' Adds cant to the arreglo entry with the same idProd and idAlmacen, or appends a new entry.
    ''' arreglo must have a slot at index total. The Sub does not report whether it appended, so the
    ''' caller has to track total itself.
    ''' </summary>
    Private Sub busca(ByVal idProd As Integer, ByVal idAlmacen As Integer, _
                      ByVal cant As Double, ByVal total As Integer, ByVal prod As String)
        Dim cont As Integer
        Dim h As Byte
        ' cont is still 0 here, so the first entry always goes to index 0.
        If total = 0 Then
            arreglo(cont).idProd = idProd
            arreglo(cont).idAlmacen = idAlmacen
            arreglo(cont).cantida = cant
            arreglo(cont).producto = prod

        Else
            h = 1
            cont = 0

            ' Every entry among the first total entries whose product and warehouse both match
            ' gets cant added. For example, entries (5, 1, 10) and (5, 2, 4) plus the call
            ' busca(5, 1, 3, 2, ...) leave 13 in the first entry and 4 in the second.
            While cont < total
                If arreglo(cont).idProd = idProd And arreglo(cont).idAlmacen = idAlmacen Then
                    arreglo(cont).cantida = arreglo(cont).cantida + cant
                    h = 2
                End If
                cont += 1
            End While


            ' After the loop cont equals total, so with total 3 and no match the new entry lands
            ' in arreglo(3).
            If h = 1 Then
                arreglo(cont).idProd = idProd
                arreglo(cont).idAlmacen = idAlmacen
                arreglo(cont).cantida = cant
                arreglo(cont).producto = prod
            End If


        End If
    End Sub

    ''' <summary>
    ''' Disposes the background worker and the form before closing it.
    ''' </summary>
    Private Sub TstSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TstSalir.Click
        Me.BackgroundWorker1.Dispose()
        MyBase.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' bandera is set to 1 and the controls are locked before the worker starts. RunWorkerAsync
    ''' throws an InvalidOperationException if the worker is still busy.
    ''' </summary>
    Private Sub tstActualizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstActualizar.Click

        bandera = 1
        IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Espere un momento... proceso activo", 4)
        IClsLlenaControl.BloqueaControl(Me, True)
        BackgroundWorker1.RunWorkerAsync()

    End Sub

End Class
