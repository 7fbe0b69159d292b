' Extends ClsFuncionesTK with four tasks. It fills code and name columns of a DataTable from
' catalog tables on an alternate connection, shifts production plan rows across dates and shifts,
' builds per-process waste values by walking estruc_producto recursively, and appends lines to
' bitacora.csv. reporteAnexo20 uses defineRutaAlterna to switch the shared OdbConnection away,
' then switches back to FrmPrincipal.PRutaEmpresa. arregloMerma, recusiva and agregarLista share
' the sNivel and listaPro fields: arregloMerma clears them, recusiva builds sNivel strings and
' pushes them through agregarLista, and arregloMerma then parses listaPro.
Imports System.IO

Partial Public Class ClsFuncionesTK

    ''' <summary>
    ''' Reporte Anexo 20
    ''' </summary>
    ''' <param name="dtDatos">Carga todos los datos</param>
    ''' <param name="colCodigoSAT">Codigo del SAT</param>
    Public Function reporteAnexo20(ByRef dtDatos As DataTable, ByVal tipo As String, colCodigoSAT As Integer, colCodReturn As Integer, colNameReturn As Integer) As DataTable

        ' Collects the distinct codes of colCodigoSAT into a quoted IN list and queries one
        ' catalog on the alternate connection: product/service keys when tipo is "CodigosSAT",
        ' units otherwise. It writes the matching key and name into colCodReturn and
        ' colNameReturn, or "N/A" for both when there is no match. dtDatos is changed in place and
        ' also returned. An empty table comes back untouched.
        Dim dtDatosSAT As DataTable
        Dim strRuta As String = FrmPrincipal.PRutaEmpresa
        Dim listadoSAT As String = ""
        If dtDatos.Rows.Count > 0 Then
            For i As Integer = 0 To dtDatos.Rows.Count - 1
                Dim saux As String = dtDatos(i)(colCodigoSAT).ToString().Trim()

                If saux <> "" Or saux <> "NULL" Then
                    ' Searching for the quoted form prevents duplicates and partial matches. Codes
                    ' A1, B2, A1 give "'A1','B2',".
                    If (listadoSAT.IndexOf("'" & saux & "'") = -1) Then
                        listadoSAT = listadoSAT & "'" & saux & "',"
                    End If
                End If
            Next

            If listadoSAT <> "" Then
                ' Removes the trailing comma: "'A1','B2'," becomes "'A1','B2'".
                listadoSAT = listadoSAT.Substring(0, listadoSAT.LastIndexOf(","))
                ' Points the shared connection at the catalog database. It is restored to the
                ' company path once the matching is done.
                OdbConnection.CreaConnection(defineRutaAlterna(), OdbConnection.sTipoSistema)

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    'codigosSAT
                    If (tipo = "CodigosSAT") Then
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("cclave, cnombre", "sat00000", "Where cclave in (" + listadoSAT + ")", 0).Tables(0)
                    Else
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("cclave, cnombre", "sat00001", "Where cclave in (" + listadoSAT + ")", 0).Tables(0)
                    End If
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Clasificacion de productos y servicios
                    If (tipo = "CodigosSAT") Then
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("cclave, cdescripcion", "satclaveprodserv", "Where cclave in (" + listadoSAT + ")", 0).Tables(0)
                    Else
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("cclave, cnombre", "satunidades", "Where cclave in (" + listadoSAT + ")", 0).Tables(0)
                    End If
                Else
                    If (tipo = "CodigosSAT") Then
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                    Else
                        dtDatosSAT = ICLSdevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                    End If
                End If
                ' For each data row, the first catalog row with an equal trimmed key wins. The
                ' flag is cleared after each row so the next row starts unmatched.
                Dim encontrado As Integer = 0
                For i As Integer = 0 To dtDatos.Rows.Count - 1
                    Dim codigoSAT As String = dtDatos(i)(colCodigoSAT).ToString().Trim()
                    For j As Integer = 0 To dtDatosSAT.Rows.Count - 1

                        If codigoSAT = dtDatosSAT(j)(0).ToString().Trim() Then
                            dtDatos(i)(colCodReturn) = dtDatosSAT(j)(0).ToString().Trim()
                            dtDatos(i)(colNameReturn) = dtDatosSAT(j)(1).ToString().Trim()
                            encontrado = 1
                            Exit For
                        End If
                    Next

                    'Si hay productos no encontrados en la BD de Pv retornara N/A
                    If encontrado = 0 Then
                        dtDatos(i)(colCodReturn) = "N/A"
                        dtDatos(i)(colNameReturn) = "N/A"
                    End If

                    encontrado = 0

                Next

                ' Restores the connection to the company path saved at entry, so later queries
                ' from other methods hit the company database again.
                OdbConnection.CreaConnection(strRuta, OdbConnection.sTipoSistema)

            Else

                Return dtDatos

            End If


        End If

        Return dtDatos
    End Function

    ''' <summary>
    ''' Gives the alternate database location. The mgw system type drops the last path segment, e.g.
    ''' "X\Y\Z" gives "X\Y" because Mid is 1-based and LastIndexOf returns the count of characters
    ''' before the backslash. A path with no backslash gives a negative length, and Mid throws. The
    ''' adm type uses a fixed database name, and any other type uses OdbConnection.sBaseDatos.
    ''' </summary>
    Public Function defineRutaAlterna() As String
        Dim convenio As String
        Dim strRuta As String = FrmPrincipal.PRutaEmpresa

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            convenio = Mid(strRuta, 1, strRuta.LastIndexOf("\"))
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            convenio = "CompacWAdmin"
        Else
            convenio = OdbConnection.sBaseDatos
        End If

        Return convenio

    End Function

    Public Sub reprograma(ByVal dFI As Date, ByVal sidProd As String, ByVal sMaquina As String, ByVal sMolde As String, _
                          ByVal turnos As Integer, ByVal iNuevoC As Integer, ByVal dNuevaF As Date, iPosIni As Integer, estatus As Byte)
        ' Rewrites finicial, ffinal, tinicial and tfinal for the planea_produccion rows of one
        ' machine and mold from dFI on, starting at position iPosIni in start date/shift order.
        ' Shifts run from 1 to turnos, and going past turnos moves to the next day.
        Dim sql As String
        Dim dts As DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The mgw system type needs the {^yyyy/MM/dd} date literal. Other types take a quoted
            ' string.
            sql = "{^" & dFI.ToString("yyyy/MM/dd") & "}"
        Else
            sql = "'" & dFI.ToString("yyyy/MM/dd") & "'"
        End If


        dts = ICLSdevuelveDts.DevuelveDTS("ident,orden,finicial,ffinal,tinicial,tfinal,producir,pxhora", "planea_produccion", _
                                          "WHERE finicial>=" & sql & " AND maquina='" & sMaquina & "' and molde='" & sMolde & " ' ORDER BY finicial,tinicial", 0).Tables(0)

        Dim fIni As Date
        Dim ac As Integer
        Dim bc As Integer
        Dim fFin As Date
        For i As Integer = iPosIni To dts.Rows.Count - 1
            ' The first row keeps its own dates and starts at shift iNuevoC. Each later row starts
            ' on the previous row's ffinal and takes that row's tfinal as the previous shift; the
            ' previous row was already updated in this loop.
            If i = 0 Then
                fIni = ICLSdevuelveDts.DevuelveValor("finicial", "planea_produccion", "WHERE ident=" & dts(i).Item(0), "S")
                ac = iNuevoC
                fFin = ICLSdevuelveDts.DevuelveValor("ffinal", "planea_produccion", "WHERE ident=" & dts(i).Item(0), "S")
            Else
                fIni = ICLSdevuelveDts.DevuelveValor("ffinal", "planea_produccion", "WHERE ident=" & dts(i - 1).Item(0), "S")
                bc = ICLSdevuelveDts.DevuelveValor("tfinal", "planea_produccion", "WHERE ident=" & dts(i - 1).Item(0), "S")
                fFin = ICLSdevuelveDts.DevuelveValor("ffinal", "planea_produccion", "WHERE ident=" & dts(i).Item(0), "S")
            End If

            ' When the previous row ended on the last allowed shift, this row starts at shift 1 on
            ' the following day.
            If bc = turnos Then 'Si el turno anterior es el permitido

                ac = 1 'se inicia desde el primer turno
                fIni = fIni.Date.AddDays(1)
            Else
                If i > 0 Then
                    ac = bc + 1
                End If
            End If

            ' The end shift is the start shift plus the row's original span. With turnos 3, ac 2,
            ' tinicial 1 and tfinal 3 this gives bc = 4, which wraps to 1, and with estatus 1 the
            ' end date moves one day forward.
            bc = ac - ICLSdevuelveDts.DevuelveValor("tinicial", "planea_produccion", "WHERE ident=" & dts(i).Item(0), "0")
            bc = bc + ICLSdevuelveDts.DevuelveValor("tfinal", "planea_produccion", "WHERE ident=" & dts(i).Item(0), "0")

            If bc > turnos Then
                bc = bc - turnos

                If estatus = 1 Then 'la primera vez unicamente se mueve un dia quedando el mismo turno porque por lo regular
                    fFin = fFin.Date.AddDays(1) ' el proceso esta en el turno 3 y con el siguiente dia completa los doce turnos
                End If

            ElseIf bc < 1 Then
                bc = turnos + bc
                fFin = fFin.Date.AddDays(-1)
            End If

            Dim s As String
            Dim e As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                s = "{^" & fIni.ToString("yyyy/MM/dd") & "}"
                e = "{^" & fFin.ToString("yyyy/MM/dd") & "}"
            Else
                s = "'" & fIni.ToString("yyyy/MM/dd") & "'"
                e = "'" & fFin.ToString("yyyy/MM/dd") & "'"
            End If

            ' Each row is saved right away because the next iteration reads this row's new ffinal
            ' and tfinal back from the table.
            IClsManttoTablas.operacion("UPDATE planea_produccion set finicial=" & s & ", ffinal=" & e & ",tinicial=" & ac & ",tfinal=" & bc & _
                                       " WHERE ident=" & dts(i).Item(0))
        Next


    End Sub

    Public Sub arregloMerma(ByVal sIdProd As String, ByRef arrPorce As String())
        ' On entry, arrPorce holds process codes. On return, each element reads "code=value". The
        ' root product's process and top structure code are read first; the process's merma is the
        ' base every sum starts from.
        Dim sPrinci As String = ICLSdevuelveDts.DevuelveValor("codigo", "estruc_producto", "where idprodu01=" & sIdProd & " and padre='0'", "S")
        Dim sProceso As String = ICLSdevuelveDts.DevuelveValor("proceso", "estruc_producto", "where idprodu01=" & sIdProd & " and padre='0'", "S")
        Dim valor As Double = 0
        ' The shared fields are cleared so entries from an earlier call do not mix into this one.
        sNivel = ""
        listaPro.Clear()
        recusiva(sPrinci, valor)

        For Each lin As String In listaPro
            ' An entry such as "0:P1=2,0:P2=3," loses its trailing comma and splits into "code
            ' between ':' and '=', value after '='" pieces.
            lin = lin.Substring(0, lin.Length - 1)
            Dim arrLin As String() = lin.Split(","c)
            Dim valoInternoMerma As Double = ICLSdevuelveDts.DevuelveValor("merma", "procesos", "where clave='" & sProceso & "'", "I")
            For j As Integer = 0 To arrLin.Length - 1
                Dim codProcInterno As String = arrLin(j).Substring(arrLin(j).IndexOf(":") + 1, arrLin(j).IndexOf("=") - arrLin(j).IndexOf(":") - 1)
                Dim strValor As Double = arrLin(j).Substring(arrLin(j).IndexOf("=") + 1)
                ' Values add up along the entry. With a root merma of 1, P1 gets "P1=3" and P2
                ' gets "P2=6". A replaced element now contains "=", so later exact comparisons no
                ' longer match it.
                valoInternoMerma = valoInternoMerma + strValor
                For k As Integer = 0 To arrPorce.Length - 1
                    If codProcInterno = arrPorce(k) Then
                        'Aumentar la merma cuando haya en el intenrno la misma clave de proceso
                        arrPorce(k) = codProcInterno & "=" & CStr(valoInternoMerma)
                        Exit For
                    End If
                Next

            Next
        Next
        For j As Integer = 0 To arrPorce.Length - 1
            ' Elements never matched still lack "=" and receive just the root process's merma.
            If arrPorce(j).Contains("=") = 0 Then
                arrPorce(j) = arrPorce(j) & "=" & ICLSdevuelveDts.DevuelveValor("merma", "procesos", "where clave='" & sProceso & "'", "I")
            End If
        Next
    End Sub
    Private Sub recusiva(ByVal sCodigo As String, ByRef valor As Double)
        ' Reads the children of sCodigo whose comp_mt compares below '3' as text. For each child
        ' it appends "index:process=merma," to sNivel and descends into the child's own root
        ' structure. After the descent it pushes whatever sNivel holds and clears it. The first
        ' leaf reached therefore stores the whole chain from the top, while later siblings store
        ' only the segment added since the last push.
        Dim dts As DataTable = ICLSdevuelveDts.DevuelveDTS("codigo,idprodu01", "estruc_producto", _
                                                           "where padre='" & sCodigo & "' and comp_mt<'3'", 0).Tables(0)
        For i As Integer = 0 To dts.Rows.Count - 1
            Dim valorProc As Double = ICLSdevuelveDts.DevuelveValor("merma", "procesos", "where clave='" & _
                                                                           ICLSdevuelveDts.DevuelveValor("proceso", "estruc_producto", "where idprodu01=" & dts(i).Item(1) & _
                                                                                                         " and padre='0'", "S") & "'", "I")
            sNivel = sNivel & i & ":" & ICLSdevuelveDts.DevuelveValor("proceso", "estruc_producto", "where idprodu01=" & dts(i).Item(1) & _
                                                                      " and padre='0'", "S") & "=" & valorProc & ","
            Dim scodi As String = ICLSdevuelveDts.DevuelveValor("codigo", "estruc_producto", "where idprodu01=" & dts(i).Item(1) & " and padre='0'", "S")
            recusiva(scodi, valor)
            If sNivel <> "" Then
                agregarLista(sNivel)
                sNivel = ""
            End If
        Next

    End Sub

    Private Sub agregarLista(ByVal scadena As String)
        listaPro.Add(scadena)

    End Sub


    ''' <summary>
    ''' Appends one line to bitacora.csv in the current working directory, creating the file first
    ''' when it is missing. modulo is the text after the first ':' in formulario, or the whole
    ''' string when there is none, since IndexOf gives -1 and adding 1 gives 0. The user name comes
    ''' from a new FrmPrincipal instance: SNomusuario is preferred, then Susuario, then "Sistema".
    ''' Only IOException is caught; other exceptions reach the caller.
    ''' </summary>
    Public Sub bitacora(scadena As String, ByVal operacion As String, formulario As String)
        Try
            Dim objForm As New FrmPrincipal
            Dim fechaSys As DateTime = DateTime.Now
            Dim rutaFile As String
            Dim modulo As String
            Dim pathFile As String = Directory.GetCurrentDirectory + "\bitacora.csv"
            Dim exionFile As Boolean = File.Exists(pathFile)

            If exionFile Then
                rutaFile = pathFile
            Else
                Dim fs As FileStream = File.Create(pathFile)
                fs.Close()
                rutaFile = pathFile
            End If

            modulo = formulario.Substring(formulario.IndexOf(":") + 1)
            Dim sw As StreamWriter = File.AppendText(rutaFile)

            Dim usuario As String
            If objForm.SNomusuario = "" And objForm.Susuario = "" Then

                usuario = "Sistema"
            ElseIf objForm.SNomusuario <> "" Then
                usuario = objForm.SNomusuario
            Else
                usuario = objForm.Susuario
            End If
            sw.Write("El usuario: " + usuario + ", realizó la operación: " + operacion + ", con los valores: " + scadena + ", en el Modulo: " + modulo + ", Registro creado el: " & fechaSys.ToString("yyyy/MM/dd HH:mm:ss") & vbNewLine)
            sw.Flush()
            sw.Close()
        Catch ex As IOException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
