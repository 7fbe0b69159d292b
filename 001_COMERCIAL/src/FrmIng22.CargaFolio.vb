' Windows form for picking a production order (folio) for a coupon and filling in the product to
' be produced. On load it sets up the form and its combos, then briefly points the shared ODBC
' connection at a system-dependent database to read the user's key into claveUser before pointing
' it back at the company path. Pressing the folio button runs desplegarVentanaOP, which builds the
' order list for the selected coupon type and opens the F3 search. It reads the chosen code and
' identifier back from FrmGen002_Busquedas and loads the product row. Control then returns to
' btnFolio_Click, which refills the grid and clears the filter and, for types 2 and 3, the process
' fields.
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form and then disposes it.
    ''' </summary>
    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub FrmIng22_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            pnlEtiqueta.Hide()

            Call IClsConfiguraControl.InicializaForm(Me, "Cupón productivo")

            Me.BackColor = System.Drawing.SystemColors.Control

            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 35)

            ' Keeps the label panel's size in the CW and CH fields; the panel has only been hidden
            ' at this point, so its Width and Height are still its designed size.
            CW = pnlEtiqueta.Width
            CH = pnlEtiqueta.Height

            'COMBOS
            Call llena_combo_tipo_cupon()
            Call llena_combo_filter() 'FILTRO POR ID USUARIO

            btnFolio.Focus()

            Dim base As String = FrmPrincipal.PRutaEmpresa 'ruta de la base
            Dim baseFinal As String

            If sTipoSistema = "AdminPAQ" Then

                ' Mid is 1-based and takes LastIndexOf's 0-based result as a length. If the path
                ' has no backslash, that length is -1, Mid throws, and the outer Catch reports it
                ' before any connection change.
                baseFinal = Mid(base, 42, base.LastIndexOf("\"))
            Else
                If sTipoSistema = "LORLEREL I COMERCIAL" Then
                    baseFinal = "CompacWAdmin"

                Else
                    baseFinal = base

                End If
            End If

            ' Repoints the shared connection so the key lookup below reads tbl00001tk from
            ' baseFinal rather than the company database.
            OdbConnection.CreaConnection(baseFinal, sTipoSistema)

            Try
                ' IdUser is concatenated into the WHERE text, so it must be a plain number.
                claveUser = iClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & IdUser, "S").Trim
            Finally
                ' Switches back to the company database. The key lookup above must stay between the
                ' two CreaConnection calls. This runs even when the lookup throws, so the connection
                ' does not stay on baseFinal.
                OdbConnection.CreaConnection(base, sTipoSistema)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmIng22_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' 1 = 1 evaluates to True, so this is Dispose(True); the Disposing check stops it from
        ' re-entering when the handle is destroyed during an ongoing dispose.
        If Not Disposing Then Me.Dispose(1 = 1)
        If Not Disposing Then Me.Close()
    End Sub

    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        Try

            Call desplegarVentanaOP()

            ' Runs after the search so the grid reflects the folio just placed in TxtIdDocto and
            ' TxtFolio.
            Call llenar_grid()

            TxtFiltro.Clear()

            ' For types 2 and 3 the process, activity and time fields belong to the previous
            ' folio, so they are cleared after a new one is chosen.
            If lblIdTipoCupon.Text = "2" Or lblIdTipoCupon.Text = "3" Then

                txtCodProceso.Clear()
                txtIdProceso.Clear()
                txtCodActividad.Clear()
                txtIdActividad.Clear()
                txtCodTiempoImp.Clear()
                txtIdTiempoImp.Clear()
                txtNoCupones.Clear()
                txtMinutosImp.Clear()
                txtCodigoProcesoCE.Clear()
                txtIdProcesoCE.Clear()
                txtDescripcionProcesoCE.Clear()
                txtCodActExt.Clear()
                txtIdActExt.Clear()
                txtDescActExt.Clear()

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Public Sub desplegarVentanaOP()
        Try
            Dim cod, id As String
            cod = Nothing
            ' dtsFamilia starts as an empty table, so a coupon type other than 1, 2 or 3 opens the
            ' search with no rows.
            Dim dtsFamilia As New DataTable, dtInfoReal As DataTable


            ' Type 1 lists top-level orders (padre '0') in section 1 whose tracking state is at
            ' least 22 and that are neither cancelled nor closed. Codigo is built from trimmed
            ' STR(orden)+folio plus '->' and tipodoc. For example, orden 15, folio 'A', tipodoc
            ' 'OP' gives "15A->OP", and seriedoc 'X' makes it "15A->OP_X".
            If lblIdTipoCupon.Text = "1" Then

                If sTipoSistema = "AdminPAQ" Then

                    ' The AdminPAQ form uses IIF and treats only '' as no series; the other
                    ' branch's CASE also treats NULL that way.
                    dtsFamilia = iClsDevuelveDts.DevuelveDTS(
                                    "distinct IIF (pp.seriedoc='', RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)), RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident",
                                    "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and pp.cancel_vir = 0 and pp.bcierrecos = 0 order by pp.ident", 1).Tables(0)
                Else
                    dtsFamilia = iClsDevuelveDts.DevuelveDTS(
                                    "distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident",
                                    "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and pp.cancel_vir = 0 and pp.bcierrecos = 0 order by pp.ident", 3).Tables(0)
                End If
            Else

                ' Types 2 and 3 add a join on tblCupones and keep only orders that have a coupon
                ' with Estatus other than 0.
                If lblIdTipoCupon.Text = "2" Or lblIdTipoCupon.Text = "3" Then

                    If sTipoSistema = "AdminPAQ" Then

                        dtsFamilia = iClsDevuelveDts.DevuelveDTS(
                                    "distinct IIF (pp.seriedoc='', RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)), RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident INNER jOIN tblCupones c on pp.ident = c.Id_docto",
                                    "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and pp.cancel_vir = 0 and pp.bcierrecos = 0 and c.Estatus <> 0 order by pp.ident", 29).Tables(0)
                    Else
                        dtsFamilia = iClsDevuelveDts.DevuelveDTS(
                                    "distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador",
                                    "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident INNER jOIN tblCupones c on pp.ident = c.Id_docto",
                                    "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and pp.cancel_vir = 0 and pp.bcierrecos = 0 and c.Estatus <> 0 order by pp.ident", 3).Tables(0)
                    End If

                End If

            End If


            IClsConfiguraControl.BuscaF3(TxtFolio, 9, 2, dtsFamilia)

            ' The search form's shared fields hold the selection. Trim turns a Nothing value into
            ' "", so an empty code leaves the folio and product fields as they were.
            cod = Trim(FrmGen002_Busquedas.GCodigo)

            id = Trim(FrmGen002_Busquedas.Gidentificador)

            If cod <> "" Then

                TxtIdDocto.Text = id
                TxtFolio.Text = cod

                If sTipoSistema = "AdminPAQ" Then

                    dtInfoReal = iClsDevuelveDts.DevuelveDTS("ap.CIDPRODU01, ap.CCODIGOP01, ap.CNOMBREP01, IIF(pp.producir = 0, pp.cantidad, pp.producir) as producir",
                                                           "planea_produccion pp inner join MGW10005 ap on pp.idprodu01 = ap.CIDPRODU01",
                                                           "where ident =" & id, 28).Tables(0)
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then

                    dtInfoReal = iClsDevuelveDts.DevuelveDTS("ap.CIDPRODUCTO, ap.CCODIGOPRODUCTO, ap.CNOMBREPRODUCTO, case when pp.producir = 0 then pp.cantidad else pp.producir end as producir",
                                                           "planea_produccion pp inner join admProductos ap on pp.idprodu01 = ap.CIDPRODUCTO",
                                                           "where ident =" & id, 0).Tables(0)
                Else

                    dtInfoReal = iClsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(4)

                End If

                ' Only the first row is used; with no row the product fields keep their previous
                ' values.
                If dtInfoReal.Rows.Count > 0 Then

                    TxtIdProd.Text = dtInfoReal(0)(0).ToString.Trim
                    TxtCodigoProducto.Text = dtInfoReal(0)(1).ToString.Trim
                    TxtNombreProducto.Text = dtInfoReal(0)(2).ToString.Trim
                    ' producir falls back to cantidad when it is 0. If the value cannot convert to
                    ' an Integer (such as DBNull), CInt throws after the code and name boxes are
                    ' already filled, and the Catch shows the message.
                    TxtTotalProducir.Text = CInt(dtInfoReal(0)(3)).ToString.Trim

                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
