' Checks whether a requested production slot (start date and shift to end date and shift, on a
' machine or mold, for one process) overlaps orders already planned in PLANEA_PRODUCCION, and asks
' the user what to do about each conflict. Revisa_Ocupacion turns both ends of the request into
' comparable numbers with No_Dias, loads the candidate orders with a FoxPro-style or SQL-style
' query, and walks them in FINICIAL order. Orders already listed in dttCon_OrdenMov, or tied to an
' integrator mold, are passed over. Each remaining machine or mold overlap raises a Yes/No prompt,
' and each Yes adds a row to the caller's ORDENMOV table. LiteralFox builds the quoted string
' literals used by the FoxPro queries.
Partial Public Class ClsFuncionesTK
#Region "Revisar Ocupación"
    ''' <summary>
    ''' The result is the text form of IconII, so "1" or "0". It is "0" when the user answers No,
    ''' when a conflicting product is missing from the catalog, or when the last deciding row was
    ''' the searched order itself or a cancelled one. Otherwise it is "1". ORDENMOV is filled as a
    ''' side effect and is only meaningful after a "1".
    ''' </summary>
    Public Function Revisa_Ocupacion(ByRef FechaInicialP As Date, ByRef iTurno_InicialB As Integer, ByRef Maquina_Con As String, ByRef Molde_Con As String, ByRef dtFecha_InicialB As Date, ByRef Turno_Final As Integer, ByRef sBusca_Codigo As String, ByRef sOrdenB As String, ByRef iId_Produ01B As Integer, ByRef sL_Ensamble_Ser As String, ByRef SSerie_Original As String, ByRef iSerieB As Short, ByRef dttCon_OrdenMov As DataTable, ByRef ORDENMOV As DataTable, ByRef Tunosdiarios As Short) As String
        Dim NoDiasi, NoDiasF As Double
        Dim sBusqueLl As String
        Dim I_Ensamble As String
        Dim iDEnsamble As Integer
        Dim iProceso As String
        Dim dtConsulta As System.Data.DataTable
        Dim IconII, iDt, Detalles As Integer
        Dim IBanP As Integer
        Dim P As Integer
        Dim INoDiasL, INoDiasM As Double
        NoDiasi = No_Dias(FechaInicialP, iTurno_InicialB, Tunosdiarios)
        NoDiasF = No_Dias(dtFecha_InicialB, Turno_Final, Tunosdiarios)
        '***************limpiar Datatable
        ORDENMOV.Rows.Clear()
        sBusqueLl = Trim(sOrdenB) & Trim(CStr(iId_Produ01B)) & Trim(CStr(iSerieB))
        ' sL_Ensamble_Ser is read by position: character 1 is the assembly flag, characters 9 to
        ' 11 are converted to an Integer, and characters 12 to 31 (trimmed) are the process. A
        ' non-numeric value in positions 9 to 11 makes the implicit conversion throw.
        I_Ensamble = Mid(sL_Ensamble_Ser, 1, 1)
        iDEnsamble = Mid(sL_Ensamble_Ser, 9, 3)
        iProceso = Trim(Mid(sL_Ensamble_Ser, 12, 20))

        '****************************BUSCAMOS LAS ORDENES QUE SE TRASLAPEN EN FECHAS Y MAQUINA O MOLDE Y SI ESTA EN PROCESO TRABAJANDO************************
        If OdbConnection.sTipoSistema = "AdminPAQ" Then   ' Si el sistema  elegido es Adminpaq 
            ' FoxPro path. Dates use {^...} literals, the mold is compared on its first 11 trimmed
            ' characters, and RECNO() supplies NO_REG. Only orders whose start or end date lies
            ' inside the requested dates, or whose dates span them, are returned.
            dtConsulta = ICLSdevuelveDts.DevuelveDTS("IDENT, ORDEN, FOLIO, SERIE, IDPRODU01, PROCESO, SECCION, PADRE, CODIGO, PRODUCTO, FINICIAL, FFINAL, TINICIAL, TFINAL, MAQUINA, MOLDE, CANCEL_VIR, DIAS, TURNOS, TURNO_EX, DURHORAS, HORAS_EXT, BNOLABORAL, BMANTO, RECNO() AS NO_REG, IdTurno", _
                                                          "PLANEA_PRODUCCION", _
                                                          " WHERE ((FINICIAL BETWEEN " & FechaInicialP.ToString("{^yyyy/MM/dd}") & " AND " & dtFecha_InicialB.ToString("{^yyyy/MM/dd}") & _
                                                           ") OR (FFINAL BETWEEN " & FechaInicialP.ToString("{^yyyy/MM/dd}") & " AND " & dtFecha_InicialB.ToString("{^yyyy/MM/dd}") & ") OR (FINICIAL <= " & FechaInicialP.ToString("{^yyyy/MM/dd}") & " AND FFINAL >= " & dtFecha_InicialB.ToString("{^yyyy/MM/dd}") & "))" & _
                                                           " AND (MAQUINA =" & LiteralFox(Maquina_Con) & " OR substr(alltrim(MOLDE),1,11) = " & LiteralFox(Molde_Con) & _
                                                           ") AND PROCESO = " & LiteralFox(iProceso) & " AND CANCEL_VIR=.F. AND STATORD=0 ORDER BY FINICIAL ASC, MAQUINA ASC, MOLDE ASC", 0).Tables(0)
        Else
            ' SQL path. Dates are quoted yyyy/MM/dd strings and embedded quotes are doubled. The
            ' mold is compared in full rather than by its first 11 characters, and NO_REG comes
            ' from ROW_NUMBER ordered by TURNOS.
            dtConsulta = ICLSdevuelveDts.DevuelveDTS("IDENT, ORDEN, FOLIO, SERIE, IDPRODU01, PROCESO, SECCION, PADRE, CODIGO, PRODUCTO, FINICIAL, FFINAL, TINICIAL, TFINAL, MAQUINA, MOLDE, CANCEL_VIR, DIAS, TURNOS, TURNO_EX, DURHORAS, HORAS_EXT, BNOLABORAL, BMANTO,ROW_NUMBER() over(order by TURNOS) AS NO_REG, IdTurno", _
                                                           "PLANEA_PRODUCCION", _
                                                           " WHERE ((FINICIAL BETWEEN '" & FechaInicialP.ToString("yyyy/MM/dd") & "' AND '" & dtFecha_InicialB.ToString("yyyy/MM/dd") & _
                                                           "') OR (FFINAL BETWEEN '" & FechaInicialP.ToString("yyyy/MM/dd") & "' AND '" & dtFecha_InicialB.ToString("yyyy/MM/dd") & "') OR (FINICIAL <= '" & FechaInicialP.ToString("yyyy/MM/dd") & "' AND FFINAL >= '" & dtFecha_InicialB.ToString("yyyy/MM/dd") & "'))" & _
                                                           " AND (MAQUINA ='" & Replace(Maquina_Con, "'", "''") & "' OR MOLDE = '" & Replace(Molde_Con, "'", "''") & _
                                                           "') AND PROCESO = '" & Replace(iProceso, "'", "''") & "' AND CANCEL_VIR=0 AND STATORD=0 ORDER BY FINICIAL ASC, MAQUINA ASC, MOLDE ASC", 0).Tables(0)
        End If

        IconII = 1
        iDt = 0
        Detalles = 0
        IBanP = 3
        P = 5
        ' Rows arrive ordered by FINICIAL, MAQUINA, MOLDE, so the prompts appear in that order.
        ' The first No ends the whole function.
        For I As Integer = 0 To dtConsulta.Rows.Count - 1
            Dim FInicial As Date = dtConsulta.Rows(I).Item("FInicial")
            Dim TInicial As Integer = dtConsulta.Rows(I).Item("TInicial")
            Dim FFinal As Date = dtConsulta.Rows(I).Item("FFinal")
            Dim TFinal As Integer = dtConsulta.Rows(I).Item("TFinal")
            Dim MAQUINA As String = Trim(dtConsulta.Rows(I).Item("Maquina"))
            Dim Molde As String = Mid(Trim(dtConsulta.Rows(I).Item("Molde")), 1, 11)
            ' OrdenF joins the trimmed order with the folio. It is used for display and, with
            ' product id and series, for the matching keys.
            Dim OrdenF As String = Trim(dtConsulta.Rows(I).Item("orden")) & dtConsulta.Rows(I).Item("folio")
            Dim ORDEN As String = dtConsulta.Rows(I).Item("Orden")
            Dim Folio As String = Trim(dtConsulta.Rows(I).Item("Folio"))
            Dim id_prodUCTO As String = Trim(dtConsulta.Rows(I).Item("idprodu01"))
            Dim SERIE As String = Trim(dtConsulta.Rows(I).Item("Serie"))
            Dim Ident As Integer = dtConsulta.Rows(I).Item("Ident")
            Dim Padre As String = Trim(dtConsulta.Rows(I).Item("Padre"))
            Dim Prod_Ser As String = Trim(dtConsulta.Rows(I).Item("Codigo"))
            Dim Seccion As Integer = dtConsulta.Rows(I).Item("Seccion")
            Dim Cancel_vir As Boolean = dtConsulta.Rows(I).Item("Cancel_vir")
            Dim Dias As Integer = dtConsulta.Rows(I).Item("Dias")
            Dim Turnos As Integer = dtConsulta.Rows(I).Item("Turnos")
            Dim Turno_ex As Integer = dtConsulta.Rows(I).Item("Turno_ex")
            Dim DurHoras As Double = dtConsulta.Rows(I).Item("DurHoras")
            Dim Horas_ext As Double = dtConsulta.Rows(I).Item("Horas_ext")
            Dim BnoLaboral As Boolean = dtConsulta.Rows(I).Item("BNoLaboral")
            Dim BMANTO As Boolean = dtConsulta.Rows(I).Item("BManto")
            ' NO_REG is read as text whichever query produced it.
            Dim No_Reg As String = Trim(dtConsulta.Rows(I).Item("No_Reg"))
            Dim Idturno As String = dtConsulta.Rows(I).Item("Idturno")
            ' DurHoras now includes the extra hours. Both this sum and Horas_ext itself are copied
            ' into ORDENMOV.
            DurHoras = DurHoras + Horas_ext
            '*************** No DIAS TRANSCURRIDOS ********************************************************
            INoDiasL = No_Dias(FInicial, TInicial, Turnos)
            INoDiasM = No_Dias(FFinal, TFinal, Turnos)
            Dim Ordenf3 As String = OrdenF & id_prodUCTO & SERIE
            '*******************INSERTANDO EN EL DATATABLE ORDENMov
            Dim OrdenC As String
            Dim Filas_Mov As Integer
            Dim ExisteO As Byte = 4

            For Filas_Mov = 0 To dttCon_OrdenMov.Rows.Count - 1
                OrdenC = ""
                ' Str of a positive number adds a leading space, so the series is trimmed to keep
                ' the key comparable with Ordenf3.
                OrdenC = Trim(dttCon_OrdenMov.Rows(Filas_Mov).Item("orden")) & Trim(dttCon_OrdenMov.Rows(Filas_Mov).Item("folio")) & Trim(dttCon_OrdenMov.Rows(Filas_Mov).Item("IDPRODU01")) & Trim(Str(dttCon_OrdenMov.Rows(Filas_Mov).Item("SERIE")))
                If Ordenf3 = OrdenC Or Ordenf3 = SSerie_Original Then
                    ExisteO = 3
                    Exit For
                End If
            Next
            '************************************************************************
            Dim Nom_Id_Molde As String
            Dim I_Mol_Int As Integer
            Dim Prod_In, Prod_Int As Integer
            Dim DTQ2 As System.Data.DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then   ' Revisando la base a utilzar 
                ' The FoxPro lookup matches the first 14 characters of Codigo_M. It uses the
                ' requested mold Molde_Con, not the row's mold, so every row gets the same mold
                ' id.
                Nom_Id_Molde = ICLSdevuelveDts.DevuelveValor("Id_Molde", "Moldes", "where substr(Codigo_M,1,14)=" & LiteralFox(Molde_Con), "S")
            Else
                Nom_Id_Molde = ICLSdevuelveDts.DevuelveValor("Id_Molde", "Moldes", "where Codigo_M='" & Replace(Molde_Con, "'", "''") & "'", "S")
            End If

            ' The integrator flag is read into an Integer and compared with True.
            I_Mol_Int = ICLSdevuelveDts.DevuelveValor("integrador", "Moldes", "where Id_Molde=" & Nom_Id_Molde, "S")
            If I_Mol_Int = True Then
                Prod_In = False
                DTQ2 = ICLSdevuelveDts.DevuelveDTS("idprodu01", "MoldeIntegrador", "Where Id_molde=" & Nom_Id_Molde, 2).Tables(0)
                If DTQ2.Rows.Count > 0 Then
                    Prod_In = DTQ2.Rows.Count
                    ' Products are only compared when the mold is related to at least two of them.
                    ' With a single related product, ExisteO stays 4.
                    If Prod_In >= 2 Then
                        For Each Pro As DataRow In DTQ2.Rows()
                            Prod_Int = Pro.Item("idprodu01")
                            '*********************SI MOLDE ES INTEGRADOR********************
                            If Mid(OrdenF, 1, Len(OrdenF) - 2) = sOrdenB And SERIE = Right(sL_Ensamble_Ser, 1) And id_prodUCTO = Prod_Int Then
                                ExisteO = 1
                            End If
                        Next
                    End If
                    '**************************************************************************
                Else
                    ' Shown once per result row while the integrator mold has no product
                    ' relations. The row then goes on to the normal checks.
                    MessageBox.Show("El molde esta configurado como integrador, !No se ha efectuado la relación del molde con los productos!", "Atención", MessageBoxButtons.OK)
                End If
            End If
            ' Rows are checked only when the assembly flag is 0 and no earlier step excluded them.
            ' iDt is reset here so each row starts without an overlap.
            If I_Ensamble = 0 And ExisteO = 4 Then
                iDt = 0
                Detalles = 0
                ' The searched order itself, or a cancelled row, sets the result to 0. A later
                ' accepted conflict sets it back to 1.
                If Ordenf3 = sBusqueLl Or Cancel_vir Then
                    'LE INDICO NO LE EXISTE
                    IconII = 0
                Else
                    ' Machine check. The row's trimmed MAQUINA must equal Maquina_Con exactly.
                    If MAQUINA = Maquina_Con Then
                        'rutina para saber si le existe la orden a la maquina
                        '************************************************************************************
                        If (NoDiasi >= INoDiasL) And (NoDiasi <= INoDiasM) Then
                            iDt = 4   'LE EXISTE FECHA INICIAL
                        ElseIf (NoDiasF >= INoDiasL) And (NoDiasF <= INoDiasM) Then
                            iDt = 4   'LE EXISTE FECHA FINAL
                        End If

                        ' When the existing start falls inside the requested span, iDt becomes 4
                        ' and the machine warning follows.
                        If (INoDiasL >= NoDiasi) And (INoDiasL <= NoDiasF) Then
                            iDt = 4  'LE EXISTE FECHA INICIAL
                        ElseIf (INoDiasM >= NoDiasi) And (INoDiasM <= NoDiasF) Then
                            iDt = 4 'LE EXISTE FECHA FINAL
                        End If
                        '***************************************************************************
                        If iDt = 4 Then
                            Dim sBus_Pro_Mol As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then  ' Revisando la base a utilzar 
                                sBus_Pro_Mol = ICLSdevuelveDts.DevuelveDTS("CCODIGOP01, CNOMBREP01", "MGW10005", " WHERE CIDPRODU01=" & CInt(id_prodUCTO), 0).Tables(0)
                            Else
                                sBus_Pro_Mol = ICLSdevuelveDts.DevuelveDTS("CCODIGOProducto as CCODIGOP01, CNOMBREProducto as CNOMBREP01", "admProductos", " WHERE CIDPRODUCTO=" & CInt(id_prodUCTO), 0).Tables(0)
                            End If
                            ' If several catalog rows come back, the loop keeps the code and name
                            ' of the last one.
                            If sBus_Pro_Mol.Rows.Count >= 1 Then
                                Dim C_Pro, C_Pro_D As String
                                C_Pro = ""
                                C_Pro_D = ""
                                Dim Productos As Integer
                                For Productos = 0 To sBus_Pro_Mol.Rows.Count - 1
                                    C_Pro = Trim(sBus_Pro_Mol.Rows(Productos)("CCODIGOP01"))
                                    C_Pro_D = Trim(sBus_Pro_Mol.Rows(Productos)("CNOMBREP01"))
                                Next
                                'LE EXISTE LA ORDEN SELECCIONADA
                                If MessageBox.Show("El Centro de Trabajo está siendo utilizado en la orden: " & OrdenF & " Serie: " & SERIE & _
                                                      vbCr & vbCr & "Con el Producto: " & C_Pro & " " & C_Pro_D & vbCr & "Fecha Inicial de Producción: " & FInicial.ToString("dd/MM/yyyy") & " Ciclo Inicial: " & Trim(Str(TInicial)) & _
                                                      vbCr & "Fecha Final  de  Producción: " & FFinal.ToString("dd/MM/yyyy") & " Ciclo Final: " & Trim(Str(TFinal)) & vbCr & "¿Desea programar la orden? " & vbCr & vbCr & "Nota: si responde No, ningún cambio se realizará.", "¡Atención!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = MsgBoxResult.Yes Then
                                    ' The accepted conflict is copied into ORDENMOV with its own
                                    ' durations, machine, mold and shift data, plus the request's
                                    ' assembly flag and process.
                                    Dim Fila_Mov As DataRow = ORDENMOV.NewRow()
                                    Fila_Mov("IDENT") = Ident
                                    Fila_Mov("ORDEN") = ORDEN
                                    Fila_Mov("FOLIO") = Folio
                                    Fila_Mov("SERIE") = CInt(SERIE)
                                    Fila_Mov("IDPRODU01") = CInt(id_prodUCTO)
                                    Fila_Mov("CCODIGOP01") = C_Pro
                                    ' FECHA_INI and TURNO_INI take the end point of the requested
                                    ' span (dtFecha_InicialB, Turno_Final), not the conflicting
                                    ' order's own start.
                                    Fila_Mov("FECHA_INI") = dtFecha_InicialB
                                    Fila_Mov("TURNO_INI") = Turno_Final
                                    Fila_Mov("DIAS") = Dias
                                    Fila_Mov("TURNOS") = Turnos
                                    Fila_Mov("TURNO_EX") = Turno_ex
                                    Fila_Mov("DURHORAS") = DurHoras
                                    Fila_Mov("HORAS_EXT") = Horas_ext
                                    Fila_Mov("MAQUINA") = MAQUINA
                                    Fila_Mov("MOLDE") = Molde
                                    Fila_Mov("BNOLABORAL") = BnoLaboral
                                    Fila_Mov("BMANTO") = BMANTO
                                    Fila_Mov("LENSAMBLE") = I_Ensamble
                                    Fila_Mov("PROCESO") = iProceso
                                    Fila_Mov("CODIGO") = Prod_Ser
                                    Fila_Mov("PADRE") = Padre
                                    Fila_Mov("Idturno") = Idturno
                                    Fila_Mov("RevisadoT") = 0
                                    Fila_Mov("RevisadoMM") = 0
                                    ORDENMOV.Rows.Add(Fila_Mov)
                                    IconII = 1
                                    ' P = 3 skips the mold check.
                                    P = 3
                                Else
                                    ' Answering No stops at once with "0" and leaves the remaining
                                    ' rows unchecked.
                                    Revisa_Ocupacion = 0
                                    Exit Function
                                End If
                            Else
                                ' A conflicting order whose product is not in the catalog ends the
                                ' check with "0".
                                MessageBox.Show("No se encontro el producto en el catalgo de Productos...", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Revisa_Ocupacion = 0
                                Exit Function
                            End If
                        End If
                    End If
                    If P = 5 Then

                        ' Mold check. The row's mold, cut to 11 characters, must equal Molde_Con.
                        ' The overlap tests are the same as the machine ones but mark iDt as 2.
                        If Molde = Molde_Con Then
                            If (NoDiasi >= INoDiasL) And (NoDiasi <= INoDiasM) Then
                                iDt = 2   'LE EXISTE FECHA INICIAL
                            ElseIf (NoDiasF >= INoDiasL) And (NoDiasF <= INoDiasM) Then
                                iDt = 2   'LE EXISTE FECHA FINAL
                            End If

                            ' Covers an existing order lying wholly inside the request. For
                            ' example, a request of 10 to 20 against an existing 12 to 14 matches
                            ' here because 12 lies in [10,20], even though neither request end
                            ' lies inside the existing order.
                            If (INoDiasL >= NoDiasi) And (INoDiasL <= NoDiasF) Then
                                iDt = 2  'LE EXISTE FECHA INICIAL
                            ElseIf (INoDiasM >= NoDiasi) And (INoDiasM <= NoDiasF) Then
                                iDt = 2 'LE EXISTE FECHA FINAL
                            End If
                            '***************************************************************************
                            If iDt = 2 Then
                                Dim sBus_Pro_Mol As DataTable
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then  'Revisando la base a utilzar 
                                    sBus_Pro_Mol = ICLSdevuelveDts.DevuelveDTS("CCODIGOP01, CNOMBREP01", "MGW10005", " WHERE CIDPRODU01=" & CInt(id_prodUCTO), 0).Tables(0)
                                Else
                                    sBus_Pro_Mol = ICLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO as CCODIGOP01,CNOMBREPRODUCTO as CNOMBREP01", "admproductos", " WHERE CIDPRODUCTO=" & CInt(id_prodUCTO), 0).Tables(0)
                                End If
                                ' Same catalog lookup as the machine branch. With several rows,
                                ' the last one's code and name are shown.
                                If sBus_Pro_Mol.Rows.Count >= 1 Then
                                    Dim C_Pro, C_Pro_D As String
                                    C_Pro = ""
                                    C_Pro_D = ""
                                    Dim Productos As Integer
                                    For Productos = 0 To sBus_Pro_Mol.Rows.Count - 1
                                        C_Pro = Trim(sBus_Pro_Mol.Rows(Productos)("CCODIGOP01"))
                                        C_Pro_D = Trim(sBus_Pro_Mol.Rows(Productos)("CNOMBREP01"))

                                    Next

                                    'LE EXISTE LA ORDEN SELECCIONADA

                                    If MessageBox.Show("La operación esta siendo utilizada en la orden: " & OrdenF & " Serie: " & SERIE & _
                                                            vbCr & vbCr & "Con el Producto: " & C_Pro & " " & C_Pro_D & vbCr & "Fecha Inicial de Producción: " & FInicial.ToString("dd/MM/yyyy") & " Ciclo Inicial: " & Trim(Str(TInicial)) & _
                                                            vbCr & "Fecha Final  de  Producción: " & FFinal.ToString("dd/MM/yyyy") & " Ciclo Final: " & Trim(Str(TFinal)) & vbCr & "Desea Programar la orden? " & vbCr & vbCr & "Nota: si responde que no, ningún cambio se realizara ... ", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = MsgBoxResult.Yes Then
                                        'LE A AGREGADO EL REGISTRO
                                        Dim Fila_Mov As DataRow = ORDENMOV.NewRow()
                                        Fila_Mov("IDENT") = Ident
                                        Fila_Mov("ORDEN") = ORDEN
                                        Fila_Mov("FOLIO") = Folio
                                        Fila_Mov("SERIE") = CInt(SERIE)
                                        Fila_Mov("IDPRODU01") = CInt(id_prodUCTO)
                                        Fila_Mov("CCODIGOP01") = C_Pro
                                        ' As in the machine branch, FECHA_INI and TURNO_INI take
                                        ' the requested end date and shift.
                                        Fila_Mov("FECHA_INI") = dtFecha_InicialB
                                        Fila_Mov("TURNO_INI") = Turno_Final
                                        Fila_Mov("DIAS") = Dias
                                        Fila_Mov("TURNOS") = Turnos
                                        Fila_Mov("TURNO_EX") = Turno_ex
                                        Fila_Mov("DURHORAS") = DurHoras
                                        Fila_Mov("HORAS_EXT") = Horas_ext
                                        Fila_Mov("MAQUINA") = MAQUINA
                                        Fila_Mov("MOLDE") = Molde
                                        Fila_Mov("BNOLABORAL") = BnoLaboral
                                        Fila_Mov("BMANTO") = BMANTO
                                        Fila_Mov("LENSAMBLE") = I_Ensamble
                                        Fila_Mov("PROCESO") = iProceso
                                        Fila_Mov("CODIGO") = Prod_Ser
                                        Fila_Mov("PADRE") = Padre
                                        Fila_Mov("Idturno") = Idturno
                                        Fila_Mov("RevisadoT") = True
                                        Fila_Mov("RevisadoMM") = 0
                                        ORDENMOV.Rows.Add(Fila_Mov)
                                        IconII = 1
                                        ' P stays 5, so the mold check remains active for the next
                                        ' rows.
                                        P = 5
                                        'MOSTRAR EN EL DATATABLE
                                    Else
                                        ' Declining a mold conflict returns "0". Rows already
                                        ' added to ORDENMOV remain.
                                        Return 0
                                    End If
                                Else
                                    MessageBox.Show("No se encontro el producto en el catalgo de Productos...", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Return 0
                                End If

                            End If 'If seguridad molde
                        End If
                    End If
                End If
            End If
        Next
        ' Reached only when no prompt was declined and no catalog lookup failed.
        Return IconII
    End Function

    ''' <summary>
    ''' Wraps a value in single quotes for the FoxPro queries. An embedded quote closes the literal
    ''' and is concatenated back with CHR(39), so AB'C becomes 'AB' + CHR(39) + 'C'. An empty value
    ''' gives ''.
    ''' </summary>
    Private Shared Function LiteralFox(ByVal valor As String) As String
        Return "'" & Replace(valor, "'", "' + CHR(39) + '") & "'"
    End Function
#End Region


End Class
