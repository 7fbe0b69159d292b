' Loads the open production lots into cboOrdenP and, when one is chosen, fills the form with its
' header data and planned line items. CARGARFOLIOS queries seguimiento joined with
' planea_produccion, using the SQL dialect picked by OdbConnection.sTipoSistema. SeleccionaOrden
' reads several columns of the selected row by switching cboOrdenP.ValueMember before each
' SelectedValue read. It looks up observations and the tracking state, and only for states 5 or 6
' joins dttPlaneaProd with dttProductos in memory to fill grdPartidas. Changing the selection
' clears details and grid, and a grid click hands over to SeleccionaReg.
Imports Newtonsoft.Json
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports ADODB
Imports LibProduccion
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Math
Imports Newtonsoft.Json.Linq

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebinds the lot list; bLimpiaD is compared to EnumLimpiar.Limpiar, and on a match the detail
    ''' fields and grid are cleared after the reload. The ByRef argument is not changed here.
    ''' </summary>
    Public Sub CARGARFOLIOS(ByRef bLimpiaD As Byte)
        Dim dtsFolios As DataTable

        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' xBase-style branch (IIF, STR, SUBSTR, VAL, .T.) against BD_COMPAC. LOTE is
                ' orden+folio+"->"+tipodoc, plus "_"+seriedoc when a series exists, e.g. orden 12,
                ' folio "P00003", tipodoc "P", series "2" gives "12P00003->P_2". Only root rows
                ' (padre '0') in state iEstadoComp with serie 1, cost not closed, and partida
                ' equal to the folio after its first character are kept.
                dtsFolios = ICLSDevuelveDts.DevuelveDTS("IIF(seriedoc='', LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(PP.tipodoc)), LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as LOTE,cfechaex01,padre,S.estado,CIDMOVIM01,CANCEL_VIR,CODIGO,ORDEN,FOLIO,IDENT,SERIEDOC", "seguimiento S inner join planea_produccion PP on (S.cfolio=PP.orden and s.tipodoc=pp.tipodoc and s.SERIE=pp.SERIEDOC)", "where padre='0' and s.estado=" & iEstadoComp & " and pp.serie=1 and partida=VAL(SUBSTR(folio,2)) and pp.bcierrecos <> .T.", ModConstantes.EnumBaseDatos.BD_COMPAC).Tables(0)

            Else
                ' Same list for the SQL Server-style back end: CASE also treats a NULL series as
                ' blank, CONVERT replaces VAL and the closed flag is compared with 1.
                dtsFolios = ICLSDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or SERIEDOC='')  THEN LTRIM(RTRIM(str(orden)+folio+'->'+PP.tipodoc)) ELSE LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as LOTE,cfechaex01,padre,S.estado,CIDMOVIM01,CANCEL_VIR,CODIGO,ORDEN,FOLIO,IDENT,SERIEDOC", "seguimiento S inner join planea_produccion PP on (S.cfolio=PP.orden and s.tipodoc=pp.tipodoc and s.SERIE=pp.SERIEDOC)", "where padre='0' and s.estado=" & iEstadoComp & " and pp.serie=1 and partida=convert(numeric,SUBSTRING(folio,2,LEN(folio))) and pp.bcierrecos <> 1", 0).Tables(0)

            End If

            cboOrdenP.DataSource = dtsFolios

            ' With ValueMember on SERIEDOC, SelectedValue gives the series of the currently
            ' selected row, shown in txtSerieDoc.
            cboOrdenP.ValueMember = "SERIEDOC"
            txtSerieDoc.Text = cboOrdenP.SelectedValue
            If bLimpiaD = ModConstantes.EnumLimpiar.Limpiar Then
                LimpiaDatos()
                limpiaGridArr()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub rbtBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar.Click

        SeleccionaOrden()

    End Sub

    ''' <summary>
    ''' Each selection change refreshes the series and wipes details and grid, so partidas of a
    ''' previous order are never left showing until Buscar is pressed again.
    ''' </summary>
    Private Sub cboOrdenP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrdenP.SelectedIndexChanged
        cboOrdenP.ValueMember = "SERIEDOC"
        txtSerieDoc.Text = cboOrdenP.SelectedValue
        LimpiaDatos()
        limpiaGridArr()

    End Sub


    ''' <summary>
    ''' Fills the form for the selected lot. Every SelectedValue read depends on the ValueMember set
    ''' just before it, so the order of these pairs matters.
    ''' </summary>
    Private Sub SeleccionaOrden()

        Try
            Dim sOrden As String
            Dim dtsMov As DataTable
            Dim iFolio As Integer

            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", EnumTipoMsg.LimpiaMsg)


            cboOrdenP.ValueMember = "SERIEDOC"
            txtSerieDoc.Text = cboOrdenP.SelectedValue

            cboOrdenP.ValueMember = "CFECHAEX01"
            txtFechaE.Text = cboOrdenP.SelectedValue
            Dim sCVEDOC As String
            Dim sTipoLote As String

            cboOrdenP.ValueMember = "CIDMOVIM01"
            sCVEDOC = CStr(cboOrdenP.SelectedValue)


            cboOrdenP.ValueMember = "LOTE"
            ' Takes the text after "->" and before any "_" as the document type: "12P00003->P_2"
            ' and "12P00003->P" both yield "P".
            sTipoLote = Trim(cboOrdenP.SelectedValue)
            If sTipoLote.Contains("_") Then
                sTipoLote = sTipoLote.Substring(sTipoLote.IndexOf(">") + 1).Split("_"c)(0).Trim
            Else
                sTipoLote = sTipoLote.Substring(sTipoLote.IndexOf(">") + 1).Trim
            End If

            ' A VB string compared with Nothing is treated as empty, so both a missing and a blank
            ' movement ID skip all the loading below.
            If sCVEDOC <> Nothing Then
                'Captura de las observaciones

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Observations are read only for type "P" on the two ERP back ends. The third
                    ' back end reads item comments regardless of type.
                    If sTipoLote = "P" Or sTipoLote = "P_" Then
                        txtobservaciones.Text = Trim(ICLSDevuelveDts.DevuelveValor("LEFT(COBSERVA01,150)", "MGW10010", "WHERE CIDMOVIM01==" & sCVEDOC, "S"))
                    End If
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        If sTipoLote = "P" Or sTipoLote = "P_" Then
                            txtobservaciones.Text = ICLSDevuelveDts.DevuelveValor("COBSERVAMOV", "admMovimientos", "WHERE CIDMOVIMIENTO=" & sCVEDOC, "S").Trim
                        End If
                    Else
                        txtobservaciones.Text = ICLSDevuelveDts.DevuelveValor("comments", "docDocumentItem", "WHERE DocumentItemID=" & sCVEDOC, "S").Trim
                    End If
                End If
                ' A stored null comes back as the text "NULL" and is shown as blank.
                If txtobservaciones.Text = "NULL" Then
                    txtobservaciones.Text = ""
                End If

                cboOrdenP.ValueMember = "LOTE"
                ' sLote is a form-level field; the series suffix is dropped, so "12P00003->P_2"
                ' becomes "12P00003->P".
                sLote = Trim(cboOrdenP.SelectedValue)
                If sLote.Contains("_") Then
                    sLote = sLote.Substring(0, sLote.IndexOf("_"))
                End If

                cboOrdenP.ValueMember = "ORDEN"
                sOrden = cboOrdenP.SelectedValue

                'Estado del Movimiento
                Dim iEstado As Integer
                Dim sClave As String = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S").Trim
                ' The partida is the five characters starting two past the first occurrence of the
                ' concept key. Non-numeric text makes CInt throw, which ends in the catch below.
                iFolio = CInt(sLote.Substring(sLote.IndexOf(sClave) + 2, 5))
                If Not sOrden Is Nothing Then


                    ' A lot ending in "X" skips the lookup and takes state 7. That, like a lookup
                    ' with no rows (iEstado stays 0), leads to the out-of-area message.
                    If Microsoft.VisualBasic.Right(sLote, 1) <> "X" Then

                        Dim slote2 As String = sLote
                        slote2 = slote2.Substring(slote2.IndexOf(">") + 1)
                        ' The current state is the concept of the seguimiento row matching order,
                        ' type, series and partida among ctipodoc 10 concepts; only the first row
                        ' is used.
                        dtsMov = ICLSDevuelveDts.DevuelveDTS("Clave, Ident", "tblconceptostk TC inner join seguimiento S on TC.ident=S.estado", " where S.cFolio=" & sOrden & " and ctipodoc=10 and S.tipodoc='" & TextoSql(slote2) & "' and S.serie='" & TextoSql(txtSerieDoc.Text) & "' and s.partida=" & iFolio, 0).Tables(0)

                        If dtsMov.Rows.Count >= 1 Then
                            lblEstadoM.Text = Trim(dtsMov.Rows(0).Item("Clave"))
                            iEstado = dtsMov.Rows(0).Item("Ident")
                        End If

                    Else
                        iEstado = 7
                    End If


                    If iEstado = 5 Or iEstado = 6 Then
                        'Asigna las cantidades a las partidas 

                        Dim sSerie = txtSerieDoc.Text.Trim

                        ' In-memory join filtered on the selected ORDEN (ValueMember is still
                        ' "ORDEN"), folio number and series. The stored series is passed through
                        ' Eliminabits before the integer compare, and CInt(sSerie) throws on a
                        ' blank series. ToArray materializes the rows so the edits in the loop
                        ' below stay on the objects later bound to the grid; VB anonymous-type
                        ' properties are writable.
                        Dim probPartida = (From OrdenProd In dttPlaneaProd Join Productos In dttProductos On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01") _
                                          Where OrdenProd("ORDEN").ToString() = cboOrdenP.SelectedValue.ToString() And Val(Mid(OrdenProd("FOLIO").ToString(), 2)) = iFolio And CInt(FileUtilPln.Eliminabits(OrdenProd("SERIE").ToString())) = CInt(sSerie) _
                                          Order By OrdenProd("ZSecuencia") Descending, OrdenProd("SUFIJO"), OrdenProd("SERIE") _
                                          Select New With {.CCODIGOP01 = Productos("CCODIGOP01"), .CNOMBREP01 = Productos("CNOMBREP01"), .ASIGNA_T = OrdenProd("ASIGNA_T"), .FINICIAL = OrdenProd("FINICIAL"), .TINICIAL = OrdenProd("TINICIAL"), .FFINAL = OrdenProd("FFINAL"), .TFINAL = OrdenProd("TFINAL"), .SERIE = OrdenProd("SERIE"), .IDPRODU01 = OrdenProd("IDPRODU01"), .CANTIDAD = OrdenProd("CANTIDAD"), .CANTIDAD_U = OrdenProd("CANTIDAD_U"), .RESERVADO = OrdenProd("RESERVADO"), .PRODUCIR = OrdenProd("PRODUCIR"), .TOTALPROD = OrdenProd("TOTALPROD"), _
                                              .MOLDE = OrdenProd("MOLDE"), .MAQUINA = OrdenProd("MAQUINA"), .BTCAMBIOM = OrdenProd("BTCAMBIOM"), .SUFIJO = OrdenProd("SUFIJO"), .IDENT = OrdenProd("IDENT"), .CODIGO = OrdenProd("CODIGO"), .ORDEN = OrdenProd("ORDEN"), .FOLIO = OrdenProd("FOLIO"), _
                                              .BMANTO = OrdenProd("BMANTO"), .BNOLABORAL = OrdenProd("BNOLABORAL"), .PXHORA = OrdenProd("PXHORA").ToString, .PROCESO = OrdenProd("PROCESO"), .SECCION = OrdenProd("SECCION"), .UNIDAD = OrdenProd("UNIDAD"), .PADRE = OrdenProd("PADRE"), .RECHUMANO = OrdenProd("RECHUMANO"), .MRP = OrdenProd("MRP"), _
                                              .CTEXTOEX01 = Productos("CTEXTOEX01"), .CIMPORTE01 = Productos("CIMPORTE01"), .CANCEL_VIR = OrdenProd("CANCEL_VIR"), .IDPRODU01B = OrdenProd("IDPRODU01B"), .PRODUCTO = OrdenProd("PRODUCTO"), .CFECHAEX01 = OrdenProd("CFECHAEX01"), _
                                              .DURHORAS = OrdenProd("DURHORAS"), .HORAS_EXT = OrdenProd("HORAS_EXT"), .CIDVALOR04 = Productos("CIDVALOR04"), .CIDMOVIM01 = OrdenProd("CIDMOVIM01"), .DIAS = OrdenProd("DIAS"), _
                                              .TURNOS = OrdenProd("TURNOS"), .TURNO_EX = OrdenProd("TURNO_EX"), .SALIDA_ACT = OrdenProd("SALIDA_ACT"), .GOP = OrdenProd("GOP"), .ZSECUENCIA = OrdenProd("ZSecuencia"), .MOVDESTINO = OrdenProd("MOVDESTINO"), _
                                              .TMUERTO = OrdenProd("TMUERTO"), .TIPODOC = OrdenProd("TIPODOC")}).ToArray()
                        For Each prodpta In probPartida
                            Dim vartotal As Double
                            Dim varTINICIAL As String
                            Dim sSuma As String

                            With prodpta
                                Dim varidprodu As Integer = CInt(prodpta.IDPRODU01)
                                Dim varproceso As String = prodpta.PROCESO
                                Dim varCantidad As Double = CDbl(prodpta.CANTIDAD)
                                Dim varDest As Integer = CInt(prodpta.MOVDESTINO)
                                varTINICIAL = prodpta.TINICIAL

                                ' Only rows with SECCION <= 0 are rechecked. Remaining = CANTIDAD
                                ' minus (producir + reservado) summed over the whole order,
                                ' product and type. Example: cantidad 100, sums 120 gives -20, so
                                ' ASIGNA_T becomes True and TOTALPROD -20. Sums of 40 give 60 and
                                ' nothing changes.
                                If prodpta.SECCION <= 0 Then

                                    sSuma = ICLSDevuelveDts.DevuelveValor("sum(producir)+sum(reservado)", "planea_produccion", "WHERE orden=" & prodpta.ORDEN & " AND idprodu01=" & prodpta.IDPRODU01 & " AND tipodoc='" & TextoSql(prodpta.TIPODOC.ToString()) & "'", "S").Trim()

                                    If sSuma = "NULL" Then sSuma = "0"

                                    vartotal = CDbl(varCantidad) - CDbl(sSuma)

                                    If vartotal <= 0 Then
                                        prodpta.ASIGNA_T = True
                                        prodpta.TOTALPROD = vartotal
                                    End If

                                    ' A destination of 38 or more always clears ASIGNA_T, even
                                    ' when it was set just above.
                                    If varDest >= 38 Then prodpta.ASIGNA_T = False

                                End If

                            End With
                        Next
                        'cargar el dts al grid
                        'Cargar los campos útiles para poder localizar el registro posteriormente.
                        grdPartidas.DataSource = probPartida.ToArray()

                        ' Moves the product columns to display positions 1 and 2 after binding
                        ' generates the columns.
                        grdPartidas.Columns("IDPRODU01B").DisplayIndex = 1
                        grdPartidas.Columns("PRODUCTO").DisplayIndex = 2

                        ICLSLlenaControl.TrimDataGridView(grdPartidas)
                        grdPartidas.ClearSelection()
                        txtSufijo.Text = "0"
                        ' The loop stops at RowCount - 3, so the last two grid rows are never
                        ' inspected. Fecha_C, Hora_C and app are looked up by name, and a missing
                        ' column throws into the catch.
                        For iRen = 0 To grdPartidas.RowCount - 3
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' AdminPAQ stores an empty date as the OLE base date 30/12/1899,
                                ' compared here as formatted text. When both are empty they are
                                ' blanked and app is set to True.
                                If grdPartidas("fecha_c", iRen).Value = "30/12/1899" And grdPartidas("Hora_C", iRen).Value = "30/12/1899" Then
                                    grdPartidas("Hora_C", iRen).Value = ""
                                    grdPartidas("Fecha_C", iRen).Value = ""
                                    grdPartidas("app", iRen).Value = True

                                End If
                            Else
                                ' The other back ends leave empty dates as DBNull and get the same
                                ' blanking and app flag.
                                If grdPartidas("hora_c", iRen).Value Is DBNull.Value And grdPartidas("Fecha_c", iRen).Value Is DBNull.Value Then
                                    grdPartidas("Hora_C", iRen).Value = ""
                                    grdPartidas("Fecha_C", iRen).Value = ""
                                    grdPartidas("app", iRen).Value = True

                                End If
                            End If

                        Next

                    Else
                        ' Shown when the state is anything other than 5 or 6, including the forced
                        ' 7 and the unset 0.
                        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "La orden de Producción no se encuentra en el area de responsabilidad correspondiente", EnumTipoMsg.Informacion)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Grid clicks go to SeleccionaReg, and any error is shown in a message box rather than
    ''' propagated.
    ''' </summary>
    Private Sub grdPartidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdPartidas.Click

        Try
            SeleccionaReg()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes for values pasted into SQL text, so a'b becomes a''b. Nothing becomes
    ''' an empty string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal sValor As String) As String
        If sValor Is Nothing Then Return ""
        Return sValor.Replace("'", "''")
    End Function


End Class
