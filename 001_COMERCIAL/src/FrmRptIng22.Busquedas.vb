' Lets the user fill the report's range filters by picking values from a lookup list instead of
' typing them. The ranges covered are a final parent product, start and end production lots, start
' and end component lots, and start and end raw materials. Each click handler queries a DataTable
' with Codigo, Descripcion and Identificador columns and passes it, with the target text box, to
' ICLSConfiguraControl.BuscaF3. It then reads the chosen code and identifier from the shared
' fields of FrmGen002_Busquedas and writes a non-empty choice into a visible code box and its
' companion Id box. When the other end of the range already holds text, the two Id boxes are
' compared as numbers, and the result is shown in LblInfo/PicMsg and stored in the form field
' incidencia.
Partial Public Class FrmRptIng22
    Inherits System.Windows.Forms.Form

#Region "BUSQUEDAS"

    ''' <summary>
    ''' Picks the upper bound of the parent product range. Only products joined from
    ''' planea_produccion rows with seccion 1 and padre '0' are offered, and distinct lists a
    ''' product once even when several planning rows point at it.
    ''' </summary>
    Private Sub btnProdPadreFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdPadreFin.Click
        '@DESCRIPCION BUSCAR PRODUCTO FINAL AL MOVIMIENTO
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        ' The catalog table and its column names depend on OdbConnection.sTipoSistema: "AdminPAQ"
        ' reads mgw10005 with CCODIGOP01/CNOMBREP01/CIDPRODU01, and any other value reads
        ' admProductos. Both branches alias the columns to Codigo, Descripcion and Identificador,
        ' so the lookup gets a table of the same shape either way.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOP01 as Codigo, p.CNOMBREP01 as Descripcion, p.CIDPRODU01 as Identificador",
                                                      "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01",
                                                      "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODU01 asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        Else
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOPRODUCTO as Codigo, p.CNOMBREPRODUCTO as Descripcion, p.CIDPRODUCTO as Identificador",
                                                      "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO",
                                                      "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODUCTO asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        End If

        ' The selection is read back from FrmGen002_Busquedas right after this call, so the
        ' reading lines must stay below it.
        ICLSConfiguraControl.BuscaF3(Me.txtProdPadreFin, OdbConnection.CONTROLESTIPOS.TEXTBOX, OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        ' Trim turns a Nothing value into an empty string, so the > "" test below handles both an
        ' unset code and a blank one.
        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)

        ' Only a non-empty string is greater than "". With an empty selection the code and Id
        ' boxes keep their previous contents and incidencia is not touched.
        If stCodigo > "" Then
            Me.txtProdPadreFin.Text = stCodigo
            Me.txtProdPadreFinId.Text = stIDcodigo
            ' The order check runs only once both ends hold a code. Filling the first end of a
            ' range never raises the message.
            If Me.txtProdPadreIni.Text > "" Then
                ' Compares the stored identifiers, not the visible codes. An empty Id box counts
                ' as 0, and Val reads the leading number of the text. For example, final "12"
                ' against initial "5" gives 12 < 5 false and is accepted, while final "3" against
                ' initial "8" shows the message.
                If IIf(Me.txtProdPadreFinId.Text > "", Val(Me.txtProdPadreFinId.Text), 0) < IIf(Me.txtProdPadreIniId.Text > "", Val(Me.txtProdPadreIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El producto final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    ' incidencia keeps the outcome of the most recent range check made by these
                    ' handlers.
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    ' Passing an empty text with TIPOMSG.Correcto replaces any earlier warning
                    ' once the range is in order.
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the start of the production lot range. The list groups tblMovExt rows by loteprod,
    ''' skips null lots, and uses max(Id) of each group as the lot's identifier.
    ''' </summary>
    Private Sub btnLoteProdIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoteProdIni.Click
        '@DESCRIPCION BUSCAR LOTE INICIAL
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        ' The identifier is the highest row Id of the lot, so the order check compares those Ids
        ' rather than the lot text. For example, lot "A" whose last row has Id 40 and lot "B" with
        ' Id 10 make an A-to-B range fail the check, even though B sorts after A in the list.
        dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("loteprod as Codigo, loteprod as Descripcion, max(Id) as Identificador",
                                                  "tblMovExt",
                                                  "where loteprod is not null  group by loteprod order by loteprod asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)

        ICLSConfiguraControl.BuscaF3(Me.txtLoteProdIni, OdbConnection.CONTROLESTIPOS.TEXTBOX, OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)
        If stCodigo > "" Then
            Me.txtLoteProdIni.Text = stCodigo
            Me.txtLoteProdIniId.Text = stIDcodigo

            ' Here the start was just chosen, so the check fires only when the end lot box already
            ' has text. The test is still final Id less than initial Id.
            If Me.txtLoteProdFin.Text > "" Then
                If IIf(Me.txtLoteProdFinId.Text > "", Val(Me.txtLoteProdFinId.Text), 0) < IIf(Me.txtLoteProdIniId.Text > "", Val(Me.txtLoteProdIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El lote final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the end of the production lot range from the same grouped tblMovExt list as the start
    ''' lookup. Both Id boxes therefore hold max(Id) values that can be compared directly.
    ''' </summary>
    Private Sub btnLoteProdFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoteProdFin.Click
        '@DESCRIPCION BUSCAR LOTE FINAL
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("loteprod as Codigo, loteprod as Descripcion, max(Id) as Identificador",
                                                  "tblMovExt",
                                                  "where loteprod is not null  group by loteprod order by loteprod asc",
                                                  OdbConnection.CONSULTAS.PRODUCT).Tables(0)

        ICLSConfiguraControl.BuscaF3(Me.txtLoteProdFin, OdbConnection.CONTROLESTIPOS.TEXTBOX,
                                     OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)

        If stCodigo > "" Then
            Me.txtLoteProdFin.Text = stCodigo
            Me.txtLoteProdFinId.Text = stIDcodigo

            ' Mirrors the start handler: the check needs text in the start lot box, and only the
            ' just-filled end Id can make the pair out of order.
            If Me.txtLoteProdIni.Text > "" Then
                If IIf(Me.txtLoteProdFinId.Text > "", Val(Me.txtLoteProdFinId.Text), 0) < IIf(Me.txtLoteProdIniId.Text > "", Val(Me.txtLoteProdIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El lote final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the start of the component lot range. It groups tblMovExt by lotecom and takes max(Id)
    ''' as the identifier, in the same way the production lot lookups group by loteprod.
    ''' </summary>
    Private Sub btnLoteComIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoteComIni.Click
        '@DESCRIPCION BUSCAR LOTE COMPONENTE INICIAL AL MOVIMIENTO
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("lotecom as Codigo, lotecom as Descripcion, max(Id) as Identificador",
                                                  "tblMovExt",
                                                  "where lotecom is not null  group by lotecom order by lotecom asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)

        ICLSConfiguraControl.BuscaF3(Me.txtLoteComIni, OdbConnection.CONTROLESTIPOS.TEXTBOX, OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)
        If stCodigo > "" Then
            Me.txtLoteComIni.Text = stCodigo
            Me.txtLoteComIniId.Text = stIDcodigo
            ' Runs only when an end component lot is already present. An empty Id box on either
            ' side is read as 0 in the comparison.
            If Me.txtLoteComFin.Text > "" Then
                If IIf(Me.txtLoteComFinId.Text > "", Val(Me.txtLoteComFinId.Text), 0) < IIf(Me.txtLoteComIniId.Text > "", Val(Me.txtLoteComIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El lote final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the end of the component lot range from the same lotecom grouping, so its identifier
    ''' is comparable with the start box's.
    ''' </summary>
    Private Sub btnLoteComFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoteComFin.Click
        '@DESCRIPCION BUSCAR LOTE COMPONENTE FINAL AL MOVIMIENTO
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("lotecom as Codigo, lotecom as Descripcion, max(Id) as Identificador",
                                                  "tblMovExt",
                                                  "where lotecom is not null  group by lotecom order by lotecom asc",
                                                  OdbConnection.CONSULTAS.PRODUCT).Tables(0)

        ICLSConfiguraControl.BuscaF3(Me.txtLoteComFin, OdbConnection.CONTROLESTIPOS.TEXTBOX,
                                     OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)
        If stCodigo > "" Then
            Me.txtLoteComFin.Text = stCodigo
            Me.txtLoteComFinId.Text = stIDcodigo
            ' An end Id of 0, from an empty or non-numeric Id box, is below any positive start Id
            ' and therefore triggers the message.
            If Me.txtLoteComIni.Text > "" Then
                If IIf(Me.txtLoteComFinId.Text > "", Val(Me.txtLoteComFinId.Text), 0) < IIf(Me.txtLoteComIniId.Text > "", Val(Me.txtLoteComIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El lote final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the start of the raw material range from products on planea_produccion rows with
    ''' seccion 3 and padre other than '0', the opposite padre condition to the parent product
    ''' lookup.
    ''' </summary>
    Private Sub btnMPIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMPIni.Click
        '@DESCRIPCION BUSCAR MATERIA PRIMA INICIAL
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        ' Uses the same switch on sTipoSistema between mgw10005 and admProductos as the parent
        ' product lookup, with the same column aliases.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOP01 as Codigo, p.CNOMBREP01 as Descripcion, p.CIDPRODU01 as Identificador",
                                                      "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01",
                                                      "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODU01 asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        Else
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOPRODUCTO as Codigo, p.CNOMBREPRODUCTO as Descripcion, p.CIDPRODUCTO as Identificador",
                                                      "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO",
                                                      "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODUCTO asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        End If

        ICLSConfiguraControl.BuscaF3(Me.txtMPIni, OdbConnection.CONTROLESTIPOS.TEXTBOX, OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)

        If stCodigo > "" Then
            Me.txtMPIni.Text = stCodigo
            Me.txtMPIniId.Text = stIDcodigo
            ' The check needs text in the end raw material box. Its message reuses the product
            ' wording, and the result is stored in incidencia like the lot checks.
            If Me.txtMPFin.Text > "" Then
                If IIf(Me.txtMPFinId.Text > "", Val(Me.txtMPFinId.Text), 0) < IIf(Me.txtMPIniId.Text > "", Val(Me.txtMPIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El producto final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the end of the raw material range from the same seccion 3 list, so both Id boxes hold
    ''' product identifiers from one catalog.
    ''' </summary>
    Private Sub btnMPFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMPFin.Click
        '@DESCRIPCION BUSCAR MATERIA PRIMA FINAL
        '@FECHA 02-04-2020
        '@LLAMADA FORMULARIO

        Dim stCodigo As String = Nothing
        Dim stIDcodigo As String = Nothing
        Dim dtsBusqueda As New DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOP01 as Codigo, p.CNOMBREP01 as Descripcion, p.CIDPRODU01 as Identificador",
                                                      "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01",
                                                      "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODU01 asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        Else
            dtsBusqueda = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOPRODUCTO as Codigo, p.CNOMBREPRODUCTO as Descripcion, p.CIDPRODUCTO as Identificador",
                                                      "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO",
                                                      "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODUCTO asc", OdbConnection.CONSULTAS.PRODUCT).Tables(0)
        End If

        ICLSConfiguraControl.BuscaF3(Me.txtMPFin, OdbConnection.CONTROLESTIPOS.TEXTBOX, OdbConnection.CONTROLESDATOS.STRING, dtsBusqueda)

        stCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        stIDcodigo = Trim(FrmGen002_Busquedas.Gidentificador)

        If stCodigo > "" Then
            Me.txtMPFin.Text = stCodigo
            Me.txtMPFinId.Text = stIDcodigo
            ' Compares the Id boxes only once the start raw material box has text. An equal pair
            ' of Ids passes, because the test is strictly less than.
            If Me.txtMPIni.Text > "" Then
                If IIf(Me.txtMPFinId.Text > "", Val(Me.txtMPFinId.Text), 0) < IIf(Me.txtMPIniId.Text > "", Val(Me.txtMPIniId.Text), 0) Then
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El producto final no puede ser menor al inicial", OdbConnection.TIPOMSG.Info)
                    incidencia = OdbConnection.ERRORES.ENTEROMENOR
                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "", OdbConnection.TIPOMSG.Correcto)
                    incidencia = OdbConnection.ERRORES.CORRECTO
                End If
            End If
        End If
    End Sub
#End Region

End Class
