' Holds part of the sales order form's logic: folio lookup, the pop-up panels and the
' production-date column of the order grid. folios builds a follow-up status filter from cmbFiltro
' and opens a Catalogo search whose SQL depends on OdbConnection.sTipoSistema. It then reads the
' pick back from FrmGen002_Busquedas.GCodigo and Gidentificador, fills the concept and series
' fields and calls llenarPedido. The panel buttons center a panel with ubicaPanel and disable the
' main groups through EstadoGrp. The date picker writes to the current row's Cfechaext cell
' through ponerFecha.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub folios()
        ' If cmbFiltro holds none of the listed texts this stays Nothing, which VB's & operator
        ' joins as an empty string.
        Dim sFiltroSeguimiento As String = Nothing
        If cmbFiltro.Text = "Todos" Then
            sFiltroSeguimiento = " AND "
        ElseIf cmbFiltro.Text = "Ventas" Then
            ' Ventas keeps rows with no follow-up state, state 0, 1 to 6 or 22 and above; state 22
            ' also matches Planeación and Embarques.
            sFiltroSeguimiento = " AND ((ISNULL(seguimiento.estado)=.T.) OR (seguimiento.estado=0) OR (seguimiento.estado >= 1 AND seguimiento.estado <= 6) OR (seguimiento.estado >= 22) OR (seguimiento.estado=NULL))  AND "
        ElseIf cmbFiltro.Text = "Tesoreria" Then
            sFiltroSeguimiento = " AND seguimiento.estado = 15 AND "
        ElseIf cmbFiltro.Text = "Planeación" Then
            sFiltroSeguimiento = " AND (seguimiento.estado >= 20 AND seguimiento.estado <= 22) AND "
        ElseIf cmbFiltro.Text = "Embarques" Then
            sFiltroSeguimiento = " AND (seguimiento.estado = 10 OR seguimiento.estado = 22) AND "
        End If

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Catalogo("IIF(cseriedo01='',str(mgw10008.Cfolio),ALLTRIM(str(mgw10008.Cfolio,50)+'_'+cseriedo01))", "Crazonso01", "Ciddocum01", "Mgw10008 LEFT JOIN seguimiento ON mgw10008.cfolio = seguimiento.cfolio", "WHERE cidconce01=" & iIdConcep & " " & sFiltroSeguimiento, txtFolio, "Razon")
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            Catalogo("CASE WHEN (CSERIEDOCUMENTO='' or CSERIEDOCUMENTO IS NULL) THEN str(admDocumentos.Cfolio,50) ELSE RTRIM(LTRIM(str(admDocumentos.Cfolio)+'_'+CSERIEDOCUMENTO)) END", "CRAZONSOCIAL", "CIDDOCUMENTO", "admDocumentos LEFT JOIN seguimiento ON admDocumentos.cfolio = seguimiento.cfolio", "WHERE CIDCONCEPTODOCUMENTO=" & iIdConcep & " " & sFiltroSeguimiento, txtFolio, "Razon")
        Else
            ' Any system other than the two named ones uses the docDocument tables, limited to
            ' document type 40, uncancelled and undeleted rows of the current company
            ' (OdbConnection.iIdEmpresa).
            Catalogo("str(d.Folio)", "be.OfficialName", "d.DocumentID", "docDocument d inner join orgBusinessEntity be on d.BusinessEntityID = be.BusinessEntityID inner join orgCustomer c on be.BusinessEntityID = c.BusinessEntityID left join seguimiento ON d.DocumentID = seguimiento.cfolio", "WHERE d.DocumentTypeID = 40 and d.CancelledOn is NULL and d.DeletedOn is NULL /*and isnull(c.BlackListStatusID, 0) <> 3*/ and d.Folio IS NOT NULL and d.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " " & sFiltroSeguimiento, txtFolio, "Razon")
        End If

        ' A blank GCodigo after the search is treated as no selection, and the form is left as it
        ' was.
        If FrmGen002_Busquedas.GCodigo.Trim <> "" Then
            txtFolio.Text = FrmGen002_Busquedas.GCodigo.Trim

            ' The catalog key joins folio and series with an underscore, so "1234_A" is cut back
            ' to "1234"; the series is read separately below.
            If txtFolio.Text.Contains("_") = True Then
                txtFolio.Text = txtFolio.Text.Substring(0, txtFolio.Text.IndexOf("_"))
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iIdConcep = IClsDevuelveDts.DevuelveValor("mgw10006.CIDCONCE01", "mgw10008 inner join mgw10006 on mgw10008.CIDCONCE01=mgw10006.cidconce01", "WHERE mgw10008.ciddocum01=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                txtConcepto.Text = IClsDevuelveDts.DevuelveValor("CCODIGOC01", "mgw10008 inner join mgw10006 on mgw10008.CIDCONCE01=mgw10006.cidconce01", "WHERE mgw10008.ciddocum01=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                txtDesConcep.Text = IClsDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10008 inner join mgw10006 on mgw10008.CIDCONCE01=mgw10006.cidconce01", "WHERE mgw10008.ciddocum01=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                Txtserie.Text = IClsDevuelveDts.DevuelveValor("cseriedo01", "mgw10008", "WHERE ciddocum01=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
            Else
                iIdConcep = IClsDevuelveDts.DevuelveValor("admConceptos.CIDCONCEPTODOCUMENTO", "admDocumentos inner join admConceptos on admDocumentos.CIDCONCEPTODOCUMENTO=admConceptos.CIDCONCEPTODOCUMENTO", "where CIDDOCUMENTO=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                txtConcepto.Text = IClsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admDocumentos inner join admConceptos on admDocumentos.CIDCONCEPTODOCUMENTO=admConceptos.CIDCONCEPTODOCUMENTO", "where CIDDOCUMENTO=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                txtDesConcep.Text = IClsDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admDocumentos inner join admConceptos on admDocumentos.CIDCONCEPTODOCUMENTO=admConceptos.CIDCONCEPTODOCUMENTO", "where CIDDOCUMENTO=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                Txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEDOCUMENTO", "admDocumentos", "where CIDDOCUMENTO=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                ' A missing series can come back as the text "NULL", which is blanked so sSerie
                ' holds "".
                If Txtserie.Text = "NULL" Then
                    Txtserie.Text = ""
                End If
            End If

            ' sSerie is set before llenarPedido is called.
            sSerie = Txtserie.Text

            llenarPedido()
        End If
    End Sub

    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef.Click
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes)

        ' ubicaPanel runs before the panel is shown. EstadoGrp(False) locks the main groups until
        ' tsbRefSalir turns them back on.
        ubicaPanel(pnlRef)
        pnlRef.Visible = True
        EstadoGrp(False)
    End Sub

    Private Sub tsbRefSalir_Click(sender As Object, e As EventArgs) Handles tsbRefSalir.Click
        pnlRef.Visible = False
        EstadoGrp(True)
    End Sub

    Private Sub EstadoGrp(estado As Boolean)
        pnlOpciones.Enabled = estado
        pnlMsg.Enabled = estado
        grbDetalle.Enabled = estado
        pnlTotales.Enabled = estado
    End Sub

    Private Sub btnDir_Click(sender As Object, e As EventArgs) Handles btnDir.Click
        ubicaPanel(PnlEnvio)
        PnlEnvio.Visible = True

        ' These form-level fields take the shipping address from the text boxes before limpiarDir
        ' runs. The four phone, web and email fields that have no box here are reset to "".
        calle = TxtCalleE.Text
        numExt = txtNumExtE.Text
        numInt = txtNumIntE.Text
        colonia = txtColoniaE.Text
        cp = txtCodPosE.Text
        municipio = txtMunicipioE.Text
        ciudad = txtCiudadE.Text
        estadoD = txtEstadoE.Text
        pais = txtPaisE.Text
        tel1 = txtTelefono1E.Text
        tel2 = ""
        tel3 = ""
        tel4 = ""
        paginaInt = ""
        email = ""

        EstadoGrp(False)
        limpiarDir()
    End Sub

    ''' <summary>
    ''' Centers the panel on the form. A 800x600 form and a 400x200 panel give a location of (200,
    ''' 200); the Double values become whole pixels in the Point.
    ''' </summary>
    Private Sub ubicaPanel(ByRef pnlDatos As Panel)
        Dim width As Double
        Dim heigth As Double

        width = (Me.Width - pnlDatos.Width) / 2
        heigth = (Me.Height - pnlDatos.Height) / 2

        pnlDatos.Location = New Point(width, heigth)
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)
        pnlCredito.Visible = True
        EstadoGrp(False)
    End Sub

    Private Sub btnCred_Click(sender As Object, e As EventArgs) Handles btnCred.Click
        ubicaPanel(pnlMovAdmon)
        pnlMovAdmon.Visible = True

        EstadoGrp(False)
    End Sub

    ''' <summary>
    ''' Rows 0 to RowCount-1 are summed from the Ccantidad column. With no rows the loop never runs,
    ''' and txtTotalProd keeps its old text.
    ''' </summary>
    Private Sub totalProd()
        Dim iNumFilas As Integer
        Dim ii As Integer
        Dim dblTotal As Double
        iNumFilas = DgvPedidos.RowCount - 1

        For ii = 0 To iNumFilas
            dblTotal = dblTotal + DgvPedidos.Item("Ccantidad", ii).Value
            ' The text is rewritten on each pass, so only the last pass counts. Quantities 2 and
            ' 3.5 give 5.5 shown with decCantidad decimals, grouped digits and no parentheses for
            ' negatives.
            txtTotalProd.Text = FormatNumber(dblTotal, decCantidad, TriState.UseDefault, TriState.False, TriState.True)
        Next
    End Sub

    Private Sub dtpFechaProd_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaProd.CloseUp
        dtpFechaProd.Visible = True
        ponerFecha()
    End Sub

    Private Sub ponerFecha()
        Try
            ' Config row ident 14 controls the check. Validar turns it on and Valor holds the
            ' minimum days between the order date and the production date.
            If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 14", "S") = True Then
                Dim validacion As String = IClsDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "WHERE ident = 14", "S")
                ' With Valor NULL or 0 nothing is written to the cell. AndAlso keeps the "NULL"
                ' text from reaching the numeric comparison.
                If validacion <> "NULL" AndAlso validacion <> 0 Then
                    ' Whole days from dtpFechaPed to dtpFechaProd. An order on the 1st with
                    ' production on the 4th gives 3, which is below a Valor of 5 and so raises the
                    ' warning.
                    Dim dias As Integer = DateDiff(DateInterval.Day, dtpFechaPed.Value, dtpFechaProd.Value)

                    If dias < validacion Then
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No cuenta con los " & CInt(validacion) & " días de producción")
                        ' The date is still written after the warning, only in short format, while
                        ' a date that passes the check is written in general format.
                        DgvPedidos.Item(Cfechaext.Index, DgvPedidos.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, DateFormat.ShortDate)
                    Else
                        DgvPedidos.Item(Cfechaext.Index, DgvPedidos.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, DateFormat.GeneralDate)
                    End If
                End If
            Else
                ' With the check off the cell gets the long date format.
                DgvPedidos.Item(Cfechaext.Index, DgvPedidos.CurrentRow.Index).Value = FormatDateTime(dtpFechaProd.Value, DateFormat.LongDate)
            End If

            ' When Cobserv is shown, the grid scrolls so Cfechaext is the first scrolling column,
            ' and the cursor moves on to the same row's Cobserv cell.
            If Cobserv.Visible = True Then
                DgvPedidos.FirstDisplayedScrollingColumnIndex = Cfechaext.Index
                DgvPedidos.CurrentCell = DgvPedidos.Item(Cobserv.Index, DgvPedidos.CurrentRow.Index)
            End If
            DgvPedidos.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dtpFechaProd_KeyUp(sender As Object, e As KeyEventArgs) Handles dtpFechaProd.KeyUp
        If e.KeyValue = Keys.Return Or e.KeyValue = Keys.Enter Then
            ponerFecha()
        End If
    End Sub

    ''' <summary>
    ''' ponerFecha also runs on CloseUp and on Enter, so one pick can write the cell more than once.
    ''' The focus moved to the grid inside ponerFecha can itself trigger this handler.
    ''' </summary>
    Private Sub dtpFechaProd_LostFocus(sender As Object, e As EventArgs) Handles dtpFechaProd.LostFocus
        dtpFechaProd.Visible = False
        ponerFecha()
    End Sub

    ''' <summary>
    ''' The date picker and btnGrid are hidden whenever the grid scrolls.
    ''' </summary>
    Private Sub DgvPedidos_Scroll(sender As Object, e As ScrollEventArgs) Handles DgvPedidos.Scroll
        If dtpFechaProd.Visible = True Then
            dtpFechaProd.Visible = False
        End If

        If btnGrid.Visible = True Then
            btnGrid.Visible = False
        End If
    End Sub
End Class
