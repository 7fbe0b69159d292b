' Validates the product, warehouse, quantity and production order typed on FrmApt01, then merges
' them into or appends them to DgvEntradas. The checks run in order: required fields, warehouse
' exists, nonzero quantity, optional start date, and the order exists for idprod. For entries it
' may queue mail notices in ldatos. For configured series with component stock it diverts to
' PnlMovAuto and stops. It then checks stock, resolves ids and an estimated cost, and writes the
' row at index cont, the row count read before adding. tipo 0 marks a click on Add, the only case
' that merges rows and clears fields on a missing start date.
Partial Public Class FrmApt01
    Inherits Form

    Private Sub agregar(Optional ByVal tipo As Byte = 0)
        Try
            Dim scmd As String = Nothing
            Dim codigo As Integer = 0
            ' All four texts must be non-empty. Otherwise only the final message at the end is
            ' shown.
            Dim existe As Boolean = TxtProd.Text <> "" And TxtAlm.Text <> "" And MkTCant.Text <> "" And CmbOrdPro.Text <> ""
            Dim sIdentif As String 'Es el identifcador cuando se trata de capas de series.
            If existe = True Then
                sIdentif = CmbOrdPro.Text
                ' scmd is an SQL fragment appended when the order code is built in the queries
                ' below. It is "'_'+seriedoc" when the combo text contains an underscore and an
                ' empty literal otherwise, so codes compare as orden+folio->tipodoc or
                ' orden+folio->tipodoc_seriedoc.
                scmd = IIf(sIdentif.Contains("_"), "'_'+seriedoc", "''")

                Dim cAlmacen As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The warehouse code must exist in the warehouse table of the current system
                    ' type. A lookup that finds nothing returns the text "NULL".
                    cAlmacen = iclsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Ccodigoa01='" & TxtAlm.Text.Replace("'", "''") & "'", "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    cAlmacen = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & TxtAlm.Text.Replace("'", "''") & "'", "S").Trim

                Else
                    cAlmacen = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID='" & TxtAlm.Text.Replace("'", "''") & "'", "S").Trim
                End If
                If cAlmacen = "NULL" Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El código del almacén no existe", 1)
                    Return
                End If
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 2)
                ' Only the literal text "0" is rejected here. "0.00" passes this check.
                If txtCant.Text = "0" Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Cantidad no debe de ser 0", 3)
                    Return
                Else
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 2)
                End If

                ' The "(Ninguno)" placeholder is refused even if it exists as a warehouse code.
                If TxtAlm.Text = "(Ninguno)" Then
                    MsgBox("Debes de seleccionar un almacén existente", MsgBoxStyle.OkOnly)
                    Return
                End If
                If txtCant.Text <> "" Then
                    ' Configuration ident=44, ctipodoc=102 turns the start-date requirement on or
                    ' off. Text that does not convert to Boolean throws into the Catch.
                    Dim bValidarFechaInicio As Boolean = CType(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk",
                        "WHERE ident=44 AND ctipodoc=102", "S").Trim, Boolean)
                    If bValidarFechaInicio Then
                        Dim fecha As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Each system type builds the order code with its own trim functions
                            ' and returns the ident of a planning row for this product whose start
                            ' date is set.
                            fecha = iclsDevuelveDts.DevuelveValor("ident", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01",
                            "WHERE ALLTRIM(STR(orden,50)) + ALLTRIM(folio) + '->' + ALLTRIM(tipodoc)+ALLTRIM(" & scmd & ")='" & CmbOrdPro.Text.Trim & "' AND ccodigop01='" & TxtProd.Text & "' AND finicial<>{/ /}",
                            "S").Trim
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            fecha = iclsDevuelveDts.DevuelveValor("ident", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01 = admProductos.CIDPRODUCTO",
                            "WHERE RTRIM(LTRIM(STR(orden,50))) + RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+RTRIM(LTRIM(" & scmd & "))='" & CmbOrdPro.Text.Trim & "' AND CCODIGOPRODUCTO='" & TxtProd.Text & "' AND finicial<>''",
                            "S").Trim
                        Else
                            fecha = iclsDevuelveDts.DevuelveValor("pp.ident", "planea_produccion pp INNER JOIN orgProduct p ON pp.idprodu01 = p.ProductID",
                            "WHERE RTRIM(LTRIM(STR(pp.orden,50))) + RTRIM(LTRIM(pp.folio)) + '->' + pp.tipodoc+" & scmd & "='" & CmbOrdPro.Text.Trim & "' AND p.ProductKey='" & TxtProd.Text & "' AND pp.finicial<>''",
                            "S").Trim
                        End If
                        ' "NULL" means the order has no row with a start date for this product.
                        Dim bCarga_Con_FechaInicio As Boolean = (fecha = "NULL")
                        If bCarga_Con_FechaInicio Then
                            ' Only a click on Add clears the fields. Other callers keep their
                            ' inputs and just get the message.
                            Dim bClickEnAgregar As Boolean = (tipo = 0)
                            If bClickEnAgregar Then
                                limpiaCampos()
                            End If
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg,
                                                     "El producto que intenta agregar no tiene fecha de inicio de producción",
                                                     3)
                            PicMsg.Focus()
                            Return
                        End If
                    End If
                    Dim orden As String = CmbOrdPro.Text.Trim
                    ' Order text without "-" makes IndexOf return -1, Substring throws, and
                    ' agregar ends in the Catch message.
                    orden = orden.Substring(0, orden.IndexOf("-"))
                    Dim folio As Long
                    Dim sTipoDoc As String
                    Dim tamano As Integer
                    tamano = Len(orden)
                    sTipoDoc = Mid(orden, tamano - 2)
                    folio = Mid(orden, 6, tamano - 3)
                    Dim lot As Boolean
                    ' The order must exist in Planea_Produccion for idprod. The code is compared
                    ' with txtOrdProd's text rather than the combo's.
                    lot = iclsDevuelveDts.DevuelveBand("RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio)) as lote", "Planea_Produccion", "WHERE RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+RTRIM(LTRIM(" & scmd & "))='" & txtOrdProd.Text.Trim & "' and Idprodu01=" & idprod)
                    If lot = False Then
                        LblInfo.Text = "No se encontró ningún registro con esa orden de producción"
                        PicMsg.Visible = True
                    Else
                        Dim Com As Boolean
                        Com = OdbConnection.tipoMovimiento = "Entrada"
                        If Com = True Then
                            Dim Serly As Boolean
                            ' Serly is true when any clave with ctipodoc 1000 and ident 7 contains
                            ' the current serie anywhere in its text, because of the LIKE with %
                            ' on both sides.
                            Serly = iclsDevuelveDts.DevuelveBand("clave", "tblconceptostk", "WHERE clave like '%" & serie & "%' and ctipodoc=1000 AND ident=7")
                            'Validar registro de series.
                            If Serly = True Then
                                ' Loads the planning row for this order, product and series
                                ' number. Val with the invariant culture keeps a decimal point in
                                ' the query text. If no row matches, Rows(0) throws into the
                                ' Catch.
                                Dim oDts As DataSet = iclsDevuelveDts.DevuelveDTS("serie,proceso,producir,pxhora,Finicial,Tinicial,maquina,molde,diacomplet,turnodiari,Horaini,Diaadi,Turnoadi,tblturnos.Idturno,Ent_prod,bnolaboral,Durhoras,Ffinal,Tfinal,Horas_ext,producir",
                                                                                "planea_produccion INNER JOIN tblturnos ON planea_produccion.idturno =tblturnos.idturno", "WHERE RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+RTRIM(LTRIM(" & scmd & "))='" & txtOrdProd.Text.Trim & "' and Idprodu01=" & idprod & " AND serie=" & Val(txtSerie.Text).ToString(System.Globalization.CultureInfo.InvariantCulture), 0)
                                Dim hrEntProd As String = oDts.Tables(0).Rows(0)("Horaini")
                                Dim pos As Integer = 0
                                ' A dot in the start hour becomes a colon, so "7.30" parses as
                                ' 7:30 on today's date.
                                hrEntProd = hrEntProd.Replace(".", ":")
                                Dim FechahrEnt = FormatDateTime(Now, 2) & " " & hrEntProd
                                Dim drHrTurn As Double
                                Dim dtTurn As Date = FechahrEnt
                                Dim dtAct As Date = Now
                                ' Adds the lengths Horat1 to Horat3 one after another to the start
                                ' time. pos is the first shift whose end falls after now, or 0 if
                                ' now is past all three. Starting at 06:00 with 8-hour shifts and
                                ' now at 15:00, shift 1 ends at 14:00 and shift 2 at 22:00, so pos
                                ' is 2.
                                For indx As Integer = 1 To 3
                                    drHrTurn = iclsDevuelveDts.DevuelveValor("Horat" & indx, "tblturnos",
                                                                             "WHERE idturno=" & oDts.Tables(0).Rows(0)("Idturno"), "S")

                                    dtTurn = dtTurn.AddHours(drHrTurn)
                                    If dtAct < dtTurn Then
                                        pos = indx
                                        Exit For
                                    End If
                                Next
                                Dim Finicial As Date = oDts.Tables(0).Rows(0)("Finicial")
                                Dim diacompletos As Integer = oDts.Tables(0).Rows(0)("diacomplet")
                                Dim turnoDiarios As Integer = oDts.Tables(0).Rows(0)("turnodiari")
                                Dim HoraInicialF As Integer = oDts.Tables(0).Rows(0)("Horaini")
                                Dim diasAdicio As Integer = oDts.Tables(0).Rows(0)("Diaadi")
                                Dim turnosAdicio As Double = oDts.Tables(0).Rows(0)("Turnoadi")
                                Dim NoLaboraDomingo As Boolean = oDts.Tables(0).Rows(0)("bnolaboral")
                                Dim idTurno As Integer = oDts.Tables(0).Rows(0)("Idturno")
                                Dim disponibleFecha As String = oDts.Tables(0).Rows(0)("Ffinal")
                                Dim HoraFinal As Double = oDts.Tables(0).Rows(0)("Tfinal")


                                Dim disponible = iClsFuncionesTK.Verifica_Tiempos(Finicial, diacompletos, turnoDiarios,
                                                                                HoraInicialF, diasAdicio, turnosAdicio, NoLaboraDomingo, idTurno,
                                                                                disponibleFecha, HoraFinal,
                                                                                Now(), pos)
                                disponible = 0.0 'Modificación para que siempre cargue el total del producto cuando se trabaje en series

                                ' configDias is the value of configuration ctipodoc=101, ident=31.
                                Dim configDias As Double = iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk",
                                                                   "WHERE ctipodoc=101 AND ident=31", "S")
                                ' DespejeHoras is pxhora divided by producir. For example, 50 /
                                ' 1000 gives 0.05.
                                Dim DespejeHoras As Double = (oDts.Tables(0).Rows(0)("pxhora")) / oDts.Tables(0).Rows(0)("producir")

                                Dim Horasextras As Double
                                ' When bnolaboral is 0, the days are multiplied by DespejeHoras;
                                ' otherwise they are multiplied by turnodiari. With disponible at
                                ' 0, configDias 2, diacomplet 3 and turnodiari 2, Horasextras is
                                ' -(2 + 3) * 2 = -10.
                                If oDts.Tables(0).Rows(0)("bnolaboral") = 0 Then


                                    Horasextras = CDbl(disponible) - ((configDias +
                                                                oDts.Tables(0).Rows(0)("diacomplet")) * DespejeHoras)
                                Else
                                    Horasextras = CDbl(disponible) - ((configDias +
                                                                oDts.Tables(0).Rows(0)("diacomplet")) *
                                                                 oDts.Tables(0).Rows(0)("turnodiari"))

                                End If
                                ' The "OR" notice is queued when the quantity already entered plus
                                ' this quantity is below Horasextras. With 0 entered, a quantity
                                ' of 5 and -10, no notice is queued.
                                Dim bEnviaMails As Boolean = (CDbl(oDts.Tables(0).Rows(0)("Ent_prod")) + CDbl(txtCant.Text) < Horasextras)
                                If bEnviaMails Then
                                    Dim oDatosCorreo As New datosCorreo()
                                    oDatosCorreo.sOrdenProd = CmbOrdPro.Text
                                    oDatosCorreo.sCodigProd = TxtProd.Text
                                    oDatosCorreo.sDescrProd = txtDescrip.Text
                                    oDatosCorreo.sCodigoMaq = oDts.Tables(0).Rows(0)("maquina")
                                    oDatosCorreo.sDescriMaq = iclsDevuelveDts.DevuelveValor("Nombre", "maquinas",
                                                                                        "WHERE clave='" &
                                                                                        oDts.Tables(0).Rows(0)("maquina") & "'",
                                                                                        "S")
                                    oDatosCorreo.sFechaInic = oDts.Tables(0).Rows(0)("Finicial")
                                    oDatosCorreo.sTurnoInic = oDts.Tables(0).Rows(0)("Tinicial")
                                    oDatosCorreo.sFechaFin = oDts.Tables(0).Rows(0)("Ffinal")
                                    oDatosCorreo.sTurnoFin = oDts.Tables(0).Rows(0)("Tfinal")
                                    oDatosCorreo.dCantidad = txtCant.Text
                                    oDatosCorreo.dCantIngre = oDts.Tables(0).Rows(0)("Ent_prod")
                                    oDatosCorreo.dCantTotal = oDts.Tables(0).Rows(0)("producir")
                                    oDatosCorreo.sFechaMovi = TxtFecha.Text
                                    oDatosCorreo.sSerie = txtSerie.Text
                                    oDatosCorreo.sEstatus = "OR"
                                    oDatosCorreo.bActivo = "1"
                                    ldatos.Add(oDatosCorreo)
                                End If
                                ' The "CM" notice is queued when the total after this entry stays
                                ' below txtCantProd. With 40 entered plus 10 against 100, it is
                                ' queued. It carries the same fields as the "OR" notice and
                                ' differs only in status.
                                Dim bEnviaMails2 As Boolean = (CDbl(oDts.Tables(0).Rows(0)("Ent_prod")) + CDbl(txtCant.Text) < CDbl(txtCantProd.Text))
                                If bEnviaMails2 Then
                                    Dim oDatosCorreo2 As New datosCorreo()
                                    oDatosCorreo2.sOrdenProd = CmbOrdPro.Text
                                    oDatosCorreo2.sCodigProd = TxtProd.Text
                                    oDatosCorreo2.sDescrProd = txtDescrip.Text
                                    oDatosCorreo2.sCodigoMaq = oDts.Tables(0).Rows(0)("maquina")
                                    oDatosCorreo2.sDescriMaq = iclsDevuelveDts.DevuelveValor("Nombre", "maquinas",
                                                                                        "WHERE clave='" &
                                                                                        oDts.Tables(0).Rows(0)("maquina") &
                                                                                        "'",
                                                                                        "S")
                                    oDatosCorreo2.sFechaInic = oDts.Tables(0).Rows(0)("finicial")
                                    oDatosCorreo2.sTurnoInic = oDts.Tables(0).Rows(0)("tinicial")
                                    oDatosCorreo2.sFechaFin = oDts.Tables(0).Rows(0)("Ffinal")
                                    oDatosCorreo2.sTurnoFin = oDts.Tables(0).Rows(0)("tfinal")
                                    oDatosCorreo2.dCantidad = txtCant.Text
                                    oDatosCorreo2.dCantIngre = oDts.Tables(0).Rows(0)("Ent_prod")
                                    oDatosCorreo2.dCantTotal = oDts.Tables(0).Rows(0)("producir")
                                    oDatosCorreo2.sFechaMovi = TxtFecha.Text
                                    oDatosCorreo2.sSerie = txtSerie.Text
                                    oDatosCorreo2.sEstatus = "CM"
                                    oDatosCorreo2.bActivo = "1"
                                    ldatos.Add(oDatosCorreo2)
                                End If
                            End If


                            ' This clave is a comma-separated list that needs an exact match with
                            ' serie. No spaces are trimmed, so in "A, B" the second item " B" does
                            ' not match "B".
                            Dim respR As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=2", "S")
                            Dim prRe() As String = respR.Split(",")
                            Dim existeSerie As Boolean = False

                            For n = 0 To prRe.Length - 1
                                If prRe(n) = serie Then
                                    existeSerie = True
                                End If
                            Next

                            If existeSerie = True Then
                                Dim sRegistoMovimientoTK As DataTable
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Loads lot stock rows, with lot equal to the order text and
                                    ' Serie=1, for the products of section 1 or 2 planning rows
                                    ' whose parent is this order's row for idprod. The first
                                    ' system type uses its own tables and functions, and the other
                                    ' two share the next query.
                                    sRegistoMovimientoTK = iclsDevuelveDts.DevuelveDTS("Ccodigop01,Mgw10005.Cnombrep01,cunidades,Ccodigoa01,ident,Mgw10005.Cidprodu01,Mgw10003.Cidalmacen,Cidunida01",
                                                                                    "acumuladolotestk INNER JOIN Mgw10005 ON acumuladolotestk.cidprodu01 =mgw10005.cidprodu01 INNER JOIN Mgw10003 " &
                                                                                    "ON acumuladolotestk.cidalmacen = mgw10003.cidalmacen INNER JOIN planea_produccion ON acumuladolotestk.cidprodu01=planea_produccion.idprodu01",
                                                                                    "WHERE ALLTRIM(STR(planea_produccion.orden))+ALLTRIM(planea_produccion.folio) + '->' + tipodoc+" & scmd & "='" &
                                                                                    CmbOrdPro.Text & "' AND Serie=1 AND lote='" & CmbOrdPro.Text.Trim() & "' AND acumuladolotestk.cidprodu01 IN (SELECT p1.idprodu01 " &
                                                                                    "FROM planea_produccion p1 " &
                                                                                    "INNER JOIN planea_produccion p2 ON  p1.padre=p2.codigo where ALLTRIM(STR(p2.orden))+ALLTRIM(p2.folio+" & scmd & ")='" & CmbOrdPro.Text.Trim() & "' " &
                                                                                    "AND p2.idprodu01=" & idprod & " AND (p1.seccion=1 OR p1.seccion=2))", 0).Tables(0)
                                Else

                                    sRegistoMovimientoTK = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,cunidades,CCODIGOALMACEN,ident,admProductos.CIDPRODUCTO,admAlmacenes.Cidalmacen,CIDUNIDADBASE",
                                                                                    "acumuladolotestk INNER JOIN admProductos ON acumuladolotestk.cidprodu01 =admProductos.CIDPRODUCTO INNER JOIN admAlmacenes " &
                                                                                    "ON acumuladolotestk.cidalmacen = admAlmacenes.cidalmacen INNER JOIN planea_produccion ON acumuladolotestk.cidprodu01=planea_produccion.idprodu01",
                                                                                    "WHERE RTRIM(LTRIM(STR(planea_produccion.orden)))+RTRIM(LTRIM(planea_produccion.folio)) + '->' + tipodoc+" & scmd & "='" &
                                                                                    CmbOrdPro.Text & "' AND Serie=1 AND lote='" & CmbOrdPro.Text.Trim() & "' AND acumuladolotestk.cidprodu01 IN (SELECT p1.idprodu01 " &
                                                                                    "FROM planea_produccion p1 " &
                                                                                    "INNER JOIN planea_produccion p2 ON  p1.padre=p2.codigo where RTRIM(LTRIM(STR(p2.orden)))+RTRIM(LTRIM(p2.folio+" & scmd & "))='" & CmbOrdPro.Text.Trim() & "' " &
                                                                                    "AND p2.idprodu01=" & idprod & " AND (p1.seccion=1 OR p1.seccion=2))", 5).Tables(0)
                                End If


                                ' If any such stock exists, each row is copied to dgvMovExtra with
                                ' the typed quantity. Menu, header and detail are locked,
                                ' PnlMovAuto is shown at (4, 121), and agregar returns without
                                ' touching DgvEntradas.
                                If sRegistoMovimientoTK.Rows.Count > 0 Then
                                    For x = 0 To sRegistoMovimientoTK.Rows.Count - 1
                                        dgvMovExtra.Rows.Add(sRegistoMovimientoTK(x).Item(0).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(1).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(3).ToString.Trim() _
                                                             , FormatNumber(txtCant.Text, 2) _
                                                             , CmbOrdPro.Text.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(5).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(6).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(7).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(4).ToString.Trim() _
                                                             , sRegistoMovimientoTK(x).Item(2).ToString.Trim() _
                                                             , 0)
                                    Next
                                    tstMenu.Enabled = False
                                    grbEncabezado.Enabled = False
                                    grbDetalle.Enabled = False
                                    Dim pntMue As Point
                                    pntMue.X = 4
                                    pntMue.Y = 121
                                    PnlMovAuto.Location = pntMue
                                    PnlMovAuto.Visible = True
                                    Return
                                End If

                            End If
                        End If
                        ' Stock is checked only while txtExis is visible. A quantity above it is
                        ' reset to "0.00" and nothing is added.
                        If txtExis.Visible Then
                            If CDbl(txtCant.Text) > CDbl(txtExis.Text) Then
                                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "La cantidad debe ser menor o igual a las existencias", 3)
                                txtCant.Text = "0.00"
                                txtCant.Focus()
                                Return
                            Else
                                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 2)
                            End If
                        End If

                        Dim cont As Integer
                        ' cont is the row count before any row is added, so it is the index of the
                        ' row written below. An empty grid also enables saving.
                        cont = DgvEntradas.RowCount
                        If cont = 0 Then
                            tsbGuardar.Enabled = True
                        End If
                        Dim prodID As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            prodID = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & TxtProd.Text.Replace("'", "''") & "'", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            prodID = iclsDevuelveDts.DevuelveValor("cidproducto", "admProductos",
                                                                   "WHERE ccodigoproducto='" & TxtProd.Text.Replace("'", "''") & "'", "S")
                        Else
                            prodID = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct",
                                                                   "WHERE ProductKey='" & TxtProd.Text.Replace("'", "''") & "'", "S")

                        End If
                        Dim ordprod As String
                        ordprod = CmbOrdPro.Text
                        ' sProces is a form field. The text after its first ">" is kept and then
                        ' replaced by the process clave found by name.
                        If sProces.Contains(">") Then
                            sProces = sProces.Substring(sProces.IndexOf(">") + 1)
                        End If
                        sProces = iclsDevuelveDts.DevuelveValor("clave", "procesos", "WHERE nombre='" & sProces & "'", "S").Trim
                        ' Both cost texts are reset before the cost estimate, and their final
                        ' values go to cells 17 and 18 of the new row.
                        sCostoServ = ""
                        sCostoMP = ""
                        Dim cantReq As Double
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            cantReq = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion",
                                "where idprodu01=" & prodID & "and ALLTRIM(STR(orden,50))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)+ALLTRIM(" & scmd & ")='" & ordprod.Trim & "'",
                                "S")
                        Else
                            cantReq = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion",
                                "where idprodu01=" & prodID & "and LTRIM(RTRIM(STR(orden,50)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+LTRIM(RTRIM(" & scmd & "))='" & ordprod & "'", "S")
                        End If
                        Dim existeO As Double
                        ' existeO counts planning rows for this order, product and process. None
                        ' found uses identif as the cost key, and otherwise 3 is passed.
                        existeO = iclsDevuelveDts.DevuelveValor("count(codigo)", "planea_produccion",
                            "WHERE LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+LTRIM(RTRIM(" & scmd & "))='" & ordprod & "' AND idprodu01=" & idprod & " AND proceso='" & sProces & "'",
                                                                "S")

                        Dim idC As Integer
                        If existeO < 1 Then

                            idC = CInt(identif)
                        Else
                            idC = 3
                        End If

                        ' And binds tighter than Or, so only a Salida with LOTES or SERIES layers
                        ' gets a zero cost. Every other case gets dCostoEst formatted to the unit
                        ' decimals.
                        If OdbConnection.tipoMovimiento = "Salida" And sTipoCapa = "LOTES" Or OdbConnection.tipoMovimiento = "Salida" And sTipoCapa = "SERIES" Then
                            txtCosto.Text = "0"

                        Else

                            Dim sSubgrupo As String = iclsDevuelveDts.DevuelveValor("SUBGRUPO", "planea_produccion", "where ident=" & identif, "I")

                            txtCosto.Text = FormatNumber(iClsFuncionesTK.dCostoEst(
                                prodID, ordprod, sProces, dCostoGI, dCostoGA, sCostoMP, sCostoServ, cantReq, idC,
                                sSubgrupo), OdbConnection.iDecimalesUnidades, 0, 0)
                        End If

                        Dim subpro As String
                        subpro = iclsDevuelveDts.DevuelveValor("activar", "subproducto", "WHERE idprodpadr=" & idprod, "S")
                        If subpro <> "NULL" Then
                            Dim validacion As Boolean
                            validacion = subpro = "True"
                            If validacion = True Then

                                Dim sumavalidacion As Double
                                sumavalidacion = 0

                                For i = 0 To DgvEntradas.RowCount - 1
                                    If DgvEntradas.Item(0, i).Value = TxtProd.Text Then
                                        Dim prodIdHijo As String
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            prodIdHijo = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & DgvEntradas.Item(0, i).Value & "'", "S")
                                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                            prodIdHijo = iclsDevuelveDts.DevuelveValor("cidproducto", "admproductos", "WHERE ccodigoproducto='" & DgvEntradas.Item(0, i).Value & "'", "S")
                                        Else
                                            prodIdHijo = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & DgvEntradas.Item(0, i).Value & "'", "S")

                                        End If
                                        Dim valorcosto As Double
                                        valorcosto = iclsDevuelveDts.DevuelveValor("costo", "subproducto",
                                                                                   "WHERE idprodpadr=" & idprod &
                                                                                   " and idprodhijo=" & prodIdHijo, "S")
                                        sumavalidacion = sumavalidacion + (CDbl(DgvEntradas.Item(4, i).Value) * valorcosto)

                                    End If

                                Next

                            End If
                        End If
                        ' On a click, the first row with the same product, order in column 5 and
                        ' warehouse in column 2 gets the quantity added. For example, 10.00 plus
                        ' 2.5 shows 12.50. The method then exits without changing txtCantRes or
                        ' any other cell. The last grid row is not checked.
                        If tipo = 0 Then

                            For x = 0 To DgvEntradas.RowCount - 2
                                Dim valida As Boolean
                                valida = TxtProd.Text = DgvEntradas.Item(0, x).Value And
                                         CmbOrdPro.Text.Trim = DgvEntradas.Item(5, x).Value And
                                         TxtAlm.Text = DgvEntradas.Item(2, x).Value
                                If valida Then
                                    DgvEntradas.Item(4, x).Value =
                                        FormatNumber((CDbl(DgvEntradas.Item(4, x).Value) + CDbl(txtCant.Text)), 2, -2, -2)

                                    Exit Sub
                                End If

                            Next

                            ' Otherwise a row with the same product, order in column 3, series in
                            ' column 10, column 4 equal to the description after ">", and a
                            ' different warehouse is looked for. If one is found, a new row is
                            ' added that copies its column 11 into column 13, and codigo becomes
                            ' 4.
                            For i = 0 To DgvEntradas.RowCount - 1
                                Dim tablaserie As String 'Tabla de series respaldo.
                                tablaserie = txtDescrip.Text
                                ' With no ">" in the description, IndexOf gives -1 and the whole
                                ' text is kept.
                                tablaserie = tablaserie.Substring(tablaserie.IndexOf(">") + 1)

                                Dim validacion As Boolean
                                validacion = TxtProd.Text = DgvEntradas.Item(0, i).Value And
                                             CmbOrdPro.Text.Trim = DgvEntradas.Item(3, i).Value And
                                             txtSerie.Text = DgvEntradas.Item(10, i).Value And
                                             DgvEntradas.Item(4, i).Value = tablaserie And
                                             DgvEntradas.Item(2, i).Value <> TxtAlm.Text

                                If validacion Then

                                    DgvEntradas.Rows.Add()
                                    DgvEntradas.Rows(cont).Cells(0).Value = TxtProd.Text
                                    DgvEntradas.Rows(cont).Cells(1).Value = txtDescrip.Text
                                    DgvEntradas.Rows(cont).Cells(2).Value = TxtAlm.Text
                                    DgvEntradas.Rows(cont).Cells(4).Value = FormatNumber(txtCant.Text,
                                                                                             OdbConnection.iDecimalesUnidades,
                                                                                             0, 0, 0)
                                    DgvEntradas.Rows(cont).Cells(5).Value = CmbOrdPro.Text.Trim()
                                    DgvEntradas.Rows(cont).Cells(6).Value = idprod

                                    DgvEntradas.Rows(cont).Cells(13).Value = DgvEntradas.Item(11, i).Value

                                    ' The remaining quantity drops by the amount added. With 100
                                    ' remaining and 30 added, 70 remains, and the quantity box is
                                    ' emptied.
                                    Dim canRest As Double = CDbl(txtCantRes.Text) - CDbl(txtCant.Text)
                                    txtCantRes.Text = canRest
                                    txtCant.Text = ""
                                    codigo = 4

                                    Exit For
                                End If
                            Next
                        End If
                        ' codigo still 0 means neither series match applied, so a plain new row is
                        ' added with the same remaining-quantity update.
                        If codigo = 0 Then
                            DgvEntradas.Rows.Add()
                            DgvEntradas.Rows(cont).Cells(0).Value = TxtProd.Text
                            DgvEntradas.Rows(cont).Cells(1).Value = txtDescrip.Text
                            DgvEntradas.Rows(cont).Cells(2).Value = TxtAlm.Text
                            DgvEntradas.Rows(cont).Cells(4).Value = FormatNumber(txtCant.Text,
                                                                                     OdbConnection.iDecimalesUnidades, 0, 0,
                                                                                     0)
                            DgvEntradas.Rows(cont).Cells(5).Value = CmbOrdPro.Text.Trim()
                            DgvEntradas.Rows(cont).Cells(6).Value = idprod

                            Dim canRest As Double = CDbl(txtCantRes.Text) - CDbl(txtCant.Text)
                            txtCantRes.Text = canRest
                            txtCant.Text = ""

                        End If


                        ' Cell 8 receives the warehouse id and cell 7 the unit id, each looked up
                        ' in the tables of the current system type and written to row cont.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then


                            DgvEntradas.Rows(cont).Cells(8).Value = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003",
                                                                                                 "WHERE ccodigoa01='" & TxtAlm.Text.Trim() & "'",
                                                                                                 "S").Trim
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                            DgvEntradas.Rows(cont).Cells(8).Value =
                                iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes",
                                                              "WHERE CCODIGOALMACEN='" & TxtAlm.Text.Trim() & "'",
                                                              "S").Trim

                        Else

                            DgvEntradas.Rows(cont).Cells(8).Value =
                               iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot",
                                                             "WHERE DepotID='" & TxtAlm.Text.Trim() & "'",
                                                             "S").Trim

                        End If


                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            DgvEntradas.Rows(cont).Cells(7).Value = iclsDevuelveDts.DevuelveValorParametros("SELECT Cidunidad FROM Mgw10026 WHERE Cnombreu01 = @p0", "S", MaskedTextBox1.Text)
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            DgvEntradas.Rows(cont).Cells(7).Value = iclsDevuelveDts.DevuelveValorParametros("SELECT CIDUNIDAD FROM admUnidadesMedidaPeso WHERE CNOMBREUNIDAD = @p0", "S", MaskedTextBox1.Text)
                        Else
                            ' The third system type takes the first combo id matching the
                            ' product's unit name.
                            DgvEntradas.Rows(cont).Cells(7).Value = iclsDevuelveDts.DevuelveValorParametros("SELECT top 1 engRefCombo.ComboID FROM planea_produccion INNER JOIN orgProduct ON planea_produccion.idprodu01 = orgProduct.ProductID inner join engRefCombo on orgProduct.Unit = engRefCombo.ItemValue WHERE orgProduct.Unit = @p0", "S", MaskedTextBox1.Text)


                        End If
                        DgvEntradas.Rows(cont).Cells(9).Value = identif
                        DgvEntradas.Rows(cont).Cells(11).Value = movExtra()
                        DgvEntradas.Rows(cont).Cells(12).Value = txtSerie.Text
                        Dim CostoUni As Double
                        CostoUni = CDbl(txtCosto.Text)
                        ' Only the series-copy path overwrites cell 13, replacing the copied value
                        ' with the unit cost. The plain path leaves cell 13 empty.
                        If codigo = 4 Then
                            DgvEntradas.Rows(cont).Cells(13).Value = FormatNumber(CostoUni, OdbConnection.iDecimalesUnidades,
                                                                                  0, 2, 1)
                        End If

                        Dim descrips As String = txtDescrip.Text
                        ' Cell 3 gets the description after its first ">", or the whole text when
                        ' there is none.
                        descrips = descrips.Substring(descrips.IndexOf(">") + 1)
                        DgvEntradas.Rows(cont).Cells(3).Value = descrips
                        DgvEntradas.CurrentCell = DgvEntradas.Rows(cont).Cells(0)
                        DgvEntradas.Rows(cont).Cells(17).Value = sCostoMP
                        DgvEntradas.Rows(cont).Cells(18).Value = sCostoServ

                        ' A Salida row is marked "DEV" in column 19.
                        If OdbConnection.tipoMovimiento = "Salida" Then
                            DgvEntradas.Rows(cont).Cells(19).Value = "DEV"
                        End If
                    End If
                Else
                    ' Reached when the quantity box is empty.
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg,
                        "El campo cantidad debe de existir o debe ser mayor a 0", 3)
                    txtCant.Focus()
                End If
            Else
                ' Reached when product, warehouse, quantity mask or order is missing.
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Se debe llenar todos los campos obligatorios", 4)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
End Class
