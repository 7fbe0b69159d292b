' Lets the user pick a movement concept and a warehouse through the shared F3 search dialog, then
' fills the form from the chosen row. Each search routine first writes table and column names and
' a WHERE prefix into shared OdbConnection fields (GCampo1-3, Gtabla, GCondicion). It then calls
' iclsConfiguraControl.BuscaF3 and reads the selection back from FrmGen002_Busquedas through
' GCodigo, GDescripcion and Gidentificador. Table and column names depend on
' OdbConnection.sTipoSistema: two named values each have their own schema, and any other value
' uses a third. Choosing a concept also sets the default warehouse, the lot-column layout and
' which controls are enabled. Choosing a warehouse for an outgoing movement refreshes the on-hand
' stock.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the concept search for the current movement direction, limiting it to allowed concept
    ''' codes, and then applies the chosen concept to the form; any exception is only shown in a
    ''' message box.
    ''' </summary>
    Private Sub buscaTipo()
        Try
            Dim orden2, orden As String
            Dim cCadena As String
            ' These shared fields are what BuscaF3 reads, so they must all be set before the call
            ' further down.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigoc01"
                OdbConnection.GCampo2 = "Cnombrec01"
                OdbConnection.Gtabla = "Mgw10006"
                OdbConnection.GCampo3 = "Cidconce01"
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                    OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                    OdbConnection.Gtabla = "admConceptos"
                    OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
                Else
                    OdbConnection.GCampo1 = "ID"
                    OdbConnection.GCampo2 = "Value"
                    OdbConnection.Gtabla = "vwcboDocumentType"
                    ' The fallback schema has no concept identifier column, so a constant 0 is
                    ' selected in its place.
                    OdbConnection.GCampo3 = "0"
                End If
            End If
            If OdbConnection.tipoMovimiento = "Entrada" Then 'Si es entrada de productos a inventarios
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' When the configuration row (ident 68, ctipodoc 102) has validar true, the
                    ' allowed codes come from the current user's clave in tblconceptostk (ctipodoc
                    ' 1002); otherwise ElaboraFiltro builds the filter. Example: clave "A1,B2"
                    ' becomes Ccodigoc01 in ('A1','B2').
                    If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "S")) = True Then
                        cCadena = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1002", "S").Trim
                        ' A "NULL" result is turned into "0", which later selects the condition
                        ' that filters on document id 0.
                        If cCadena = "NULL" Then
                            cCadena = "0"
                        Else
                            cCadena = cCadena.Replace(",", "','")
                            cCadena = "Ccodigoc01 in ('" & cCadena & "')"
                        End If
                    Else
                        cCadena = iclsLlenaControl.ElaboraFiltro(13, "Ccodigoc01", "'", "")
                        If cCadena = "NULL" Then cCadena = "0"
                    End If
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "S")) = True Then
                            cCadena = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1002", "S").Trim
                            If cCadena = "NULL" Then
                                cCadena = "0"
                            Else
                                cCadena = cCadena.Replace(",", "','")
                                cCadena = "CCODIGOCONCEPTO in ('" & cCadena & "')"
                            End If
                        Else
                            cCadena = iclsLlenaControl.ElaboraFiltro(14, "CCODIGOCONCEPTO", "'", "")
                            If cCadena = "NULL" Then cCadena = "0"
                        End If
                    Else
                        ' For the fallback schema the filter text is not checked for "NULL"; it is
                        ' only compared with "0" below.
                        cCadena = iclsLlenaControl.ElaboraFiltro(17, "ID", "'", "")
                    End If
                End If
                ' Entries filter on document id 32 and exits on 33. Every variant of GCondicion
                ' ends with a trailing "AND ".
                If cCadena <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then OdbConnection.GCondicion = "WHERE " & cCadena & " AND Ciddocum01 = 32 and CESTATUS=1 AND " Else If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then OdbConnection.GCondicion = "WHERE " & cCadena & " AND CIDDOCUMENTODE = 32 and CESTATUS=1 AND " Else OdbConnection.GCondicion = "WHERE " & cCadena & " AND "
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 and CESTATUS=1 AND " Else If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 and CESTATUS=1 AND " Else OdbConnection.GCondicion = "WHERE ID = 17 AND "
                End If
                ' orden and orden2 are the ident values looked up later in tblconceptostk
                ' (ctipodoc 1000) to decide the lot layout: 7 and 8 for entries, 9 and 10 for
                ' exits.
                orden = "7"
                orden2 = "8"
                ' Entries hide the stock panel and label. Exits show them but keep txtExis itself
                ' hidden.
                lblExis.Visible = False
                txtExis.Visible = False
                Panel11.Visible = False
            Else
                ' Exits skip the per-user check. For the first schema they also use ElaboraFiltro
                ' code 1 instead of 13.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cCadena = iclsLlenaControl.ElaboraFiltro(1, "Ccodigoc01", "'", "")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    cCadena = iclsLlenaControl.ElaboraFiltro(14, "CCODIGOCONCEPTO", "'", "")
                Else
                    cCadena = iclsLlenaControl.ElaboraFiltro(17, "ID", "'", "")
                End If
                If cCadena <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then OdbConnection.GCondicion = "WHERE " & cCadena & " AND Ciddocum01 = 33 and CESTATUS=1 AND " Else If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then OdbConnection.GCondicion = "WHERE " & cCadena & " AND CIDDOCUMENTODE = 33 and CESTATUS=1 AND " Else OdbConnection.GCondicion = "WHERE " & cCadena & " AND "
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 and CESTATUS=1 AND " Else If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 and CESTATUS=1 AND " Else OdbConnection.GCondicion = "WHERE ID = 17 AND "
                End If
                orden = "9"
                orden2 = "10"
                lblExis.Visible = True
                txtExis.Visible = False
                Panel11.Visible = True
            End If
            ' sTextoF3 is not set before this search and is cleared after it, so each later search
            ' starts with no preset text.
            iclsConfiguraControl.BuscaF3(TxtTipo, 8, 0, Nothing)
            OdbConnection.sTextoF3 = ""
            ' An empty GDescripcion means the dialog closed without a choice, and the form is left
            ' as it was.
            If FrmGen002_Busquedas.GDescripcion <> "" Then


                txtExis.Enabled = True
                TxtTipo.Text = FrmGen002_Busquedas.GDescripcion
                serie = FrmGen002_Busquedas.GCodigo
                idMov1 = FrmGen002_Busquedas.Gidentificador
                ' LIKE with a % on both sides matches substrings. For example, serie "E1" shows
                ' the close button if any ident-8 clave contains "E1", such as "E1,E2", but also
                ' "E10".
                If iclsDevuelveDts.DevuelveBand("clave", "tblconceptostk", "WHERE clave like '%" & Replace(serie, "'", "''") & "%' AND ctipodoc=1000 AND ident=8") > 0 Then
                    tsbCerrarOp.Visible = True
                Else
                    tsbCerrarOp.Visible = False
                End If


                ' Both keys are trimmed, but serie is not, so a padded code will not match. A
                ' match shows the lote2 column and widens descrip to 200; otherwise descrip is set
                ' to 90.
                Dim tipomov As String = Trim(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=" & orden, "S"))
                Dim tipomov2 As String = Trim(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=" & orden2, "S"))
                If serie = tipomov Or serie = tipomov2 Then
                    lblLote.Visible = False
                    txtLote.Visible = True
                    Panel12.Visible = False
                    lote2.Visible = True
                    descrip.Width = 200
                Else
                    lblLote.Visible = True
                    txtLote.Visible = True
                    Panel12.Visible = False
                    lote2.Visible = False
                    descrip.Width = 90
                End If
                Me.Text = titulo & " " & FrmGen002_Busquedas.GDescripcion
                Dim _dtsimpleDatos As DataTable

                ' The concept's default warehouse is found by joining warehouses on the concept's
                ' cidalmasum. The fallback instead lists every depot of the current company and
                ' repeats DepotID, so column index 2 still holds the id.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    _dtsimpleDatos = iclsDevuelveDts.DevuelveDTS("ccodigoa01,Cnombrea01,Cidalmacen", "mgw10003 INNER JOIN mgw10006 ON mgw10003.cidalmacen=mgw10006.cidalmasum", "WHERE ccodigoc01='" & Replace(FrmGen002_Busquedas.GCodigo, "'", "''") & "' and CIDALMACEN > 0", 0).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    _dtsimpleDatos = iclsDevuelveDts.DevuelveDTS("admAlmacenes.CCODIGOALMACEN,admAlmacenes.CNOMBREALMACEN,admAlmacenes.CIDALMACEN", "admAlmacenes INNER JOIN admConceptos ON admAlmacenes.cidalmacen=admConceptos.cidalmasum", "WHERE CCODIGOCONCEPTO='" & Replace(FrmGen002_Busquedas.GCodigo, "'", "''") & "' and CIDALMACEN > 0", 0).Tables(0)
                Else
                    _dtsimpleDatos = iclsDevuelveDts.DevuelveDTS("DepotID, DepotName, DepotID", "orgDepot", "WHERE OwnedBusinessEntityID=" & CStr(OdbConnection.iIdEmpresa), 0).Tables(0)
                End If


                ' Only the first row is used. With no rows, TxtAlm, mktAlmacen and idAlmacen keep
                ' their earlier values.
                If _dtsimpleDatos.Rows.Count > 0 Then
                    TxtAlm.Text = _dtsimpleDatos.AsEnumerable()(0)(0).ToString().Trim()
                    mktAlmacen.Text = UCase(_dtsimpleDatos.AsEnumerable()(0)(1).ToString().Trim())
                    idAlmacen = CStr(_dtsimpleDatos.AsEnumerable()(0)(2))
                End If
                ' When configuration ident 66 is true, the warehouse is locked to the concept's
                ' own. An empty or "0" idAlmacen only triggers a warning, and the fields are still
                ' locked.
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=66", "S").Trim) = True Then
                    If idAlmacen = "0" Or idAlmacen = "" Then
                        MsgBox("Es forzoso que al concepto seleccionado, se le configure el almacén en el sistema Administrativo...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    End If
                    btnAlmacen.Enabled = False
                    TxtAlm.Enabled = False
                Else
                    btnAlmacen.Enabled = True
                    TxtAlm.Enabled = True
                End If
                ' These inputs stay usable after the first successful concept choice; nothing here
                ' disables them again.
                TxtFecha.Enabled = True
                btnProd.Enabled = True
                MkTCant.Enabled = True
                tsbAgregar.Enabled = True

                CmbOrdPro.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the warehouse search, pre-filled with the text already typed in TxtAlm, and then fills
    ''' the code, upper-cased name and id from the selection.
    ''' </summary>
    Private Sub buscaAlmacen()
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigoa01"
                OdbConnection.GCampo2 = "Cnombrea01"
                OdbConnection.GCampo3 = "Cidalmacen"
                OdbConnection.Gtabla = "Mgw10003"
                ' Warehouse id 0 is excluded. As in buscaTipo, the condition ends with a trailing
                ' "AND ".
                OdbConnection.GCondicion = "WHERE Cidalmacen<>0 and "
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    OdbConnection.GCampo1 = "CCODIGOALMACEN"
                    OdbConnection.GCampo2 = "CNOMBREALMACEN"
                    OdbConnection.GCampo3 = "CIDALMACEN"
                    OdbConnection.Gtabla = "admAlmacenes"
                    OdbConnection.GCondicion = "WHERE CIDALMACEN>0 and "
                Else
                    OdbConnection.GCampo1 = "DepotID"
                    OdbConnection.GCampo2 = "DepotName"
                    OdbConnection.GCampo3 = "DepotID"
                    OdbConnection.Gtabla = "orgDepot"
                    OdbConnection.GCondicion = "WHERE DepotID>0 and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and "
                End If
            End If
            OdbConnection.sTextoF3 = TxtAlm.Text
            iclsConfiguraControl.BuscaF3(TxtAlm, 9, 0, Nothing)
            OdbConnection.sTextoF3 = ""
            If FrmGen002_Busquedas.GCodigo <> "" Then
                TxtAlm.Text = FrmGen002_Busquedas.GCodigo
                ' The three IIf chains choose the name column, the table and the key column for
                ' the same system type. Quotes in the code are doubled before it is embedded in
                ' the SQL.
                mktAlmacen.Text = iclsDevuelveDts.DevuelveValor(CStr(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "UPPER(cnombrea01)", IIf(OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL", "UPPER(cnombrealmacen)", "UPPER(DepotName)"))), CStr(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", IIf(OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL", "admalmacenes", "orgDepot"))), "WHERE " & CStr(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01='", IIf(OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL", "ccodigoalmacen='", "DepotID='"))) & TxtAlm.Text.Replace("'", "''") & "'", "S")
                idAlmacen = FrmGen002_Busquedas.Gidentificador
                ' Stock is only recalculated for "Salida", which matches buscaTipo showing the
                ' stock panel only for exits.
                If OdbConnection.tipoMovimiento = "Salida" Then 'Si es salida de productos del inventario
                    Call existencias()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the warehouse id from the TxtAlm code and the product id from the TxtProd code, and
    ''' passes both to ExistenciasAdmin. The result is rounded to OdbConnection.iDecimalesUnidades
    ''' decimals through FormatNumber and shown in txtExis.
    ''' </summary>
    Private Sub existencias()
        Dim ex As Double
        Dim cadenaAlm As String = Nothing
        ' In VB, a String compared with Nothing is also equal when it is empty, so both "" and
        ' Nothing become "0".
        If idprod = Nothing Then idprod = "0"
        ' Every system type other than the first, including the fallback, looks up ids in
        ' admAlmacenes and admProductos.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            cadenaAlm = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE Ccodigoa01='" & TxtAlm.Text.Trim.Replace("'", "''") & "'", "S").Trim
        Else
            cadenaAlm = "cidalmacen=" & iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE Ccodigoalmacen='" & TxtAlm.Text.Trim.Replace("'", "''") & "'", "S").Trim
        End If
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' FormatNumber rounds to the configured decimals and CDbl parses the text back; with 2
            ' decimals, 3.456 becomes "3.46" and then 3.46. The two branches differ only in
            ' IncludeLeadingDigit: with False, 0.5 formats as ".5", which still parses back to
            ' 0.5.
            ex = CDbl(FormatNumber(iClsFuncionesTK.ExistenciasAdmin(iclsDevuelveDts.DevuelveValor("Cidprodu01", "mgw10005", "WHERE Ccodigop01='" & TxtProd.Text.Trim().Replace("'", "''") & "'", "S").Trim, cadenaAlm), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.UseDefault))
        Else
            ex = CDbl(FormatNumber(iClsFuncionesTK.ExistenciasAdmin(iclsDevuelveDts.DevuelveValor("Cidproducto", "admProductos", "WHERE Ccodigoproducto='" & TxtProd.Text.Trim().Replace("'", "''") & "'", "S").Trim, cadenaAlm), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.UseDefault))
        End If
        ' CStr drops trailing zeros, so a stock of 3.50 is shown as "3.5".
        txtExis.Text = CStr(ex)
    End Sub

    ''' <summary>
    ''' Runs the search over the preloaded dtOrdProd table and copies the chosen order code into
    ''' both the text box and the combo, keeping them in step.
    ''' </summary>
    Private Sub btnOrden_Click(sender As Object, e As EventArgs) Handles btnOrden.Click
        Call iclsConfiguraControl.BuscaF3(txtOrdProd, 0, 23, dtOrdProd)
        If FrmGen002_Busquedas.GCodigo <> "" Then
            txtOrdProd.Text = FrmGen002_Busquedas.GCodigo
            CmbOrdPro.Text = FrmGen002_Busquedas.GCodigo
        End If
    End Sub

    Private Sub buscaOrden()
        Try
            '-----------Valores para la Partida-----------------------------------
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
