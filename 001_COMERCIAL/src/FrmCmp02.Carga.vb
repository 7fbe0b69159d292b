Imports Librerias.ClasesCompartidas
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    Private Sub FrmCmp02_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposing is already true while Dispose runs, so this check keeps Dispose from being
        ' re-entered when the handle is destroyed during disposal.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmCmp02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ICLSConfiguraControl.InicializaForm(Me, "Liberación de MRP")

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 13)
            dttProcesos = ICLSdevuelveDTS.DevuelveDTS("clave,nombre", "procesos", "", 5).Tables(0)


            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The display text is order, folio, "->" and the document type. "_" and the series
                ' are added only when the series is empty-free.
                CmbOrdProdIni.DataSource = ICLSdevuelveDTS.DevuelveDTS("IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc))) orden,ident",
                                                                   "planea_produccion inner join seguimiento on (planea_produccion.orden=seguimiento.cfolio and planea_produccion.tipodoc=seguimiento.tipodoc and planea_produccion.seriedoc=seguimiento.SERIE)",
                                                                   "where seguimiento.estado>=21 and bcierrecos=.F. and padre='0' order by orden,folio,planea_produccion.tipodoc", 5).Tables(0)
            Else
                ' This branch also treats a NULL series as empty. It matches the tracking partida
                ' to folio characters 2–3 read as a number; for example, folio "A07" gives 7.
                CmbOrdProdIni.DataSource = ICLSdevuelveDTS.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)) ELSE LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)) END orden,ident",
                                                               "planea_produccion inner join seguimiento on (planea_produccion.orden=seguimiento.cfolio and planea_produccion.tipodoc=seguimiento.tipodoc and planea_produccion.SERIEDOC=seguimiento.SERIE and CAST(SUBSTRING(planea_produccion.folio,2,2) as int)=seguimiento.partida )",
                                                               "where seguimiento.estado>=21 and bcierrecos=0 and padre='0' order by orden,folio,planea_produccion.tipodoc", 5).Tables(0)
            End If

            Dim NRow = dttProcesos.NewRow
            NRow("nombre") = "Todos"
            NRow("clave") = "Todos"
            dttProcesos.Rows.InsertAt(NRow, 0)

            cbProcesos.DataSource = dttProcesos

            Dim dttAlmacen As DataTable = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dttAlmacen = ICLSdevuelveDTS.DevuelveDTS("cidalmacen,cnombrea01", "mgw10003", "WHERE cidalmacen>0", 5).Tables(0)
            Else
                ' Both branches alias the name column as cnombrea01, so the loop below reads one
                ' column name.
                dttAlmacen = ICLSdevuelveDTS.DevuelveDTS("CIDALMACEN ,CNOMBREALMACEN cnombrea01", "admalmacenes", "where CIDALMACEN>0", 5).Tables(0)
            End If

            Dim sumasug As Boolean = ICLSdevuelveDTS.DevuelveValor("validar", "tblconfiguraciontk", "where ident=74 and ctipodoc=106", "B")
            If sumasug = True Then
                dgvResumen.Columns("cSugerido").ReadOnly = 0
            Else
                dgvResumen.Columns("cSugerido").ReadOnly = 1
            End If

            For Each fila As DataRow In dttAlmacen.Rows
                cmbAlmacen.Items.Add(fila("cnombrea01").ToString.Trim)
            Next
            ' This preselects the first warehouse. With no rows, it throws and the Catch shows the
            ' message.
            cmbAlmacen.Text = dttAlmacen(0)("cnombrea01").ToString.Trim
        Catch ex As Exception
            ' Any controls not filled before the error stay empty.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try

    End Sub

End Class
