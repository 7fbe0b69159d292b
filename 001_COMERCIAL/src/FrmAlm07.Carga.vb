' Loads the form's lookup data and places the warehouse codes in its combo box. On load, the
' form-level tables dtOrdProd (open production orders) and dtAlm (warehouses with CIDALMACEN above
' 0) are filled from one of two query sets, chosen by OdbConnection.sTipoSistema. The shared
' OdbConnection.tipoMovimiento is set to "Entrada". Closing runs through the exit button or
' through HandleDestroyed; both close and then dispose the form.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    Private Sub FrmAlm07_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' The Disposing check keeps a handle destroyed during disposal from calling Close and
        ' Dispose again.
        If Not Disposing Then Me.Close()
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmAlm07_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each group box is enabled only when gFun_AccesoFrm returns less than 1 for its name, so
        ' 0 enables it and 1 disables it.
        grb01.Enabled = (gFun_AccesoFrm("Distribución de Entradas") < 1)
        grb02.Enabled = (gFun_AccesoFrm("Distribución de Rendimientos") < 1)
        IClsConfiguraControl.InicializaForm(Me, "Distribución de Inventario ->>Entradas por devolución")
        ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "", Permisos.Actualizar)
        ' This shared setting is written before any data loads, so code that reads OdbConnection
        ' later sees "Entrada".
        OdbConnection.tipoMovimiento = "Entrada"
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dim dtOPNew As New DataTable
            ' Picks 'P' orders whose document has CIDDOCUM02 = 2. The folio is orden plus folio,
            ' then '->' and tipodoc, then '_' and the series when the series is not empty. For
            ' example, orden 15, folio 'A', type 'P' and series 'X' give "15A->P_X".
            dtOPNew = iclsDevuelveDts.DevuelveDTS("0 as id_auto, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident, d.cfecha as cfecha, pp.orden",
                                                  "planea_produccion pp left join mgw10008 d on pp.orden = d.CFOLIO and nvl(pp.SERIEDOC, '') = nvl(d.CSERIEDO01, '')",
                                                  "where pp.seccion=1 AND pp.padre='0' and pp.ent_prod > 0 and pp.bcierrecos = .F. and d.CIDDOCUM02 = 2 and pp.tipodoc = 'P'", 30).Tables(0)
            ' Rebuilds the date from text: the first two characters are the day, characters 4–5
            ' the month and the last four the year. id_auto is 0 here and is renumbered below.
            dtOrdProd = iclsDevuelveDts.DevuelveDTS("0 as id_auto, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident, DATE(VAL(RIGHT(td.fecha,4)),VAL(SUBSTR(td.fecha,4,2)), VAL(LEFT(td.fecha,2))) as cfecha, pp.orden", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and nvl(pp.SERIEDOC, '') = nvl(td.serie, '')",
                                                    "WHERE pp.seccion=1 AND pp.padre='0' and pp.ent_prod > 0 and pp.bcierrecos = .F. and td.concep = 'OP' and pp.tipodoc = 'OP'", 0).Tables(0)
            ' Merge appends the 'P' rows after the 'OP' rows; both sets carry the same columns.
            dtOrdProd.Merge(dtOPNew)
            dtOrdProd.DefaultView.Sort = "orden ASC"
            ' ToTable turns the sorted view into a new table, so row order now follows orden.
            dtOrdProd = dtOrdProd.DefaultView.ToTable()
            ' Renumbers id_auto from 1 in orden order, matching the row_number numbering of the
            ' other branch.
            For i = 0 To dtOrdProd.Rows.Count - 1
                dtOrdProd.Rows(i)("id_auto") = i + 1
            Next
            dtAlm = iclsDevuelveDts.DevuelveDTS("CIDALMACEN, ltrim(rtrim(CCODIGOA01)) as CCODIGOALMACEN",
                                                   "MGW10003", "where CIDALMACEN > 0").Tables(0)

        Else
            ' The UNION also drops identical rows. CONVERT style 103 reads the dates as
            ' day/month/year, and row_number over orden numbers id_auto from 1.
            dtOrdProd = iclsDevuelveDts.DevuelveDTS("with op as(
                                                    SELECT CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident, CONVERT(Date, d.cfecha, 103) as cfecha, pp.orden
                                                    From planea_produccion pp left join admDocumentos d on pp.orden = d.CFOLIO and isnull(pp.SERIEDOC, '') = isnull(d.CSERIEDOCUMENTO, '')
                                                    where pp.seccion=1 AND pp.padre='0' and pp.ent_prod>0 and pp.bcierrecos=0 and d.CIDDOCUMENTODE = 2 and pp.tipodoc = 'P'
                                                    union
                                                    SELECT CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident, CONVERT(Date, td.fecha, 103) as cfecha, pp.orden
                                                    From planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and isnull(pp.SERIEDOC, '') = isnull(td.serie, '')
                                                    WHERE pp.seccion=1 AND pp.padre='0' and pp.ent_prod>0 and pp.bcierrecos=0 and td.concep = 'OP' and pp.tipodoc = 'OP'
                                                    ) select row_number() OVER (ORDER BY orden) as id_auto, folio, ident, cfecha",
                                                        "op", "order by orden", 1).Tables(0)

            'Carga Mi dt con los datos que necesito en mi Combo
            dtAlm = iclsDevuelveDts.DevuelveDTS("CIDALMACEN, ltrim(rtrim(CCODIGOALMACEN)) as CCODIGOALMACEN",
                                                   "admAlmacenes", "where CIDALMACEN > 0").Tables(0)
        End If


        ' Items are added in dtAlm row order, so combo index i matches dtAlm row i.
        For i As Integer = 0 To dtAlm.Rows.Count - 1
            almacenMP.Items.Add(dtAlm(i)("CCODIGOALMACEN").ToString.Trim)
        Next
    End Sub

    ''' <summary> Se cierra el formulario actual </summary>
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        ' Close runs the closing events first; Dispose then frees the form.
        Me.Close()
        Me.Dispose()
    End Sub


End Class
