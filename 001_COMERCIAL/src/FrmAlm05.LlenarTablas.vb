' Loads production-planning data for a warehouse movement form and shows the components of a
' chosen production order in a grid. The loader picks one of three query dialects and schemas from
' OdbConnection.sTipoSistema. It fills the form-level dtMovimientos and dtOrdProd tables, then
' appends order-type 'OP' rows and temporary 'X' folio rows onto dtOrdProd by column position.
' Choosing an entry in CmbOrdPro rebuilds the same orden+folio+'->'+tipodoc key in SQL to find
' that order's pending components. When the background movement worker completes, the grid and the
' combo text are reset. Every query goes through iclsDevuelveDts.DevuelveDTS with a select list, a
' source, a filter clause and a numeric argument, and only its first table is read.
Imports System.ComponentModel
Imports System.Windows.Forms.ListView
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dtOrdProd ends up holding production orders first, then pedidos, then temporary 'X' lots, in
    ''' that row order. Both tables are form fields, so when a query throws, the tables filled
    ''' before it keep their new contents and the later ones keep their previous contents.
    ''' </summary>
    Private Sub llenarTablas()
        Try
            Dim sIdEstado As String = Nothing
            Dim dtPedidos As DataTable

            ' "AdminPAQ" uses FoxPro-style functions (ALLTRIM, IIF, .F.), "LORLEREL I COMERCIAL"
            ' uses SQL Server functions on the adm tables, and any other value falls through to
            ' the orgProduct/engRefCombo schema. Product type 2 is excluded in the first two
            ' schemas and type 4 in the last.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' lote joins the trimmed orden with folio, so orden 120 and folio "A01" give
                ' "120A01".
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("ALLTRIM(STR(orden))+ALLTRIM(folio) as lote,M.Ccodigop01,M.Cnombrep01,P.codigo,P.Cantidad,P.salida_act,U.Cdesplie01,P.ident,P.Idprodu01,P.Padre,M.Cidunida01,P.Unidad,P.Sufijo", "Planea_Produccion as P INNER JOIN MGW10005 as M ON P.Idprodu01=M.Cidprodu01 INNER JOIN Mgw10026 as U ON P.unidad=U.Cidunidad", "WHERE Ctipopro01 <> 2", 2).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio)) as lote,admProductos.Ccodigoproducto,Cnombreproducto,codigo,Cantidad,salida_act,CDESPLIEGUE,ident,Idprodu01,Padre,CIDUNIDADBASE,Unidad,Sufijo", "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.Cidproducto INNER JOIN admUnidadesMedidaPeso ON Planea_Produccion.unidad=admUnidadesMedidaPeso.Cidunidad", "WHERE CTIPOPRODUCTO != 2", 0).Tables(0)
            Else
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("STR(orden)+folio as lote,ProductKey,ProductName,codigo,Cantidad,salida_act,ItemValue,ident,Idprodu01,Padre,ComboID,Unidad,Sufijo", "Planea_Produccion INNER JOIN orgProduct ON Planea_Produccion.Idprodu01=orgProduct.ProductID INNER JOIN engRefCombo ON Planea_Produccion.unidad=engRefCombo.ComboID", "where ProductTypeID<>4", 4).Tables(0)
            End If


            ' When chkPlanea is checked, orders must also have a seguimiento row with estado of 21
            ' or more, and the rows are grouped. When it is unchecked, the seguimiento join still
            ' applies but without the estado threshold.
            If chkPlanea.Checked = True Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    ' codigo is orden+folio+'->'+tipodoc, plus '_'+seriedoc when seriedoc is not
                    ' empty. For example, orden 120, folio "A01", tipodoc 'P' and seriedoc 'B'
                    ' give "120A01->P_B", and with no series "120A01->P". The seguimiento partida
                    ' is matched against characters 2 and 3 of folio read as a number, so folio
                    ' "A03" pairs with partida 3. Only root rows (padre='0') of uncancelled
                    ' documents of concept sIdConcep with pending units are kept.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("DISTINCT IIF(PP.seriedoc='',allTRIM(STR(PP.orden)) + allTRIM(folio) + '->' + ALLTRIM(PP.tipodoc),allTRIM(STR(PP.orden)) + allTRIM(folio) + '->' + ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(PP.seriedoc)) as codigo,cnombrep01 descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                       "Planea_Produccion as PP " &
                                                       "INNER JOIN Mgw10008 ON (PP.orden =Mgw10008.cfolio and PP.seriedoc=Mgw10008.cseriedo01) " &
                                                       "INNER JOIN seguimiento ON (PP.orden=seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and VAL(SUBSTR(folio,2,2))=seguimiento.partida)",
                                                       "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=.F. and mgw10008.cidconce01 =" & sIdConcep & " AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0 and seguimiento.estado>=21 and PP.tipodoc='P' and PP.tipodoc=seguimiento.tipodoc and bcierrecos=.F. and PP.tipodoc='P' group by PP.orden,PP.folio,PP.tipodoc,pp.cnombrep01,pp.ident, PP.seriedoc",
                                                        15).Tables(0)

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' Same key and filters in SQL Server form. Here an empty or NULL seriedoc both
                    ' count as no series, and the folio digits are converted with CAST instead of
                    ' VAL.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("DISTINCT CASE WHEN (PP.seriedoc='' or PP.seriedoc IS NULL) THEN LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+LTRIM(RTRIM(seriedoc)) END as codigo,cnombrep01 descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                       "Planea_Produccion PP " &
                                                       "INNER JOIN admDocumentos ON (PP.orden =admDocumentos.CFOLIO and PP.seriedoc=admDocumentos.CSERIEDOCUMENTO) " &
                                                       "INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and cast(SUBSTRING(pp.folio,2,2)as int)=seguimiento.partida)",
                                                       "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=0 and admDocumentos.CIDCONCEPTODOCUMENTO =" & sIdConcep & " AND admDocumentos.ccancelado =0 AND admDocumentos.CUNIDADESPENDIENTES > 0 and seguimiento.estado>=21 and PP.tipodoc='P' and PP.tipodoc=seguimiento.tipodoc and bcierrecos=0 and PP.tipodoc='P' group by PP.orden,PP.folio,PP.tipodoc,pp.cnombrep01,pp.ident, PP.seriedoc",
                                                       5).Tables(0)
                End If
            Else
                ' This unchecked branch sends every non-AdminPAQ system to the SQL Server form.
                ' The checked branch above sets dtOrdProd only for the two named systems.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Rows are sorted by orden, folio and tipodoc rather than grouped, and the key
                    ' is built the same way as in the checked branch.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("DISTINCT IIF(PP.seriedoc='', allTRIM(STR(orden)) + allTRIM(folio) + '->' + PP.tipodoc,allTRIM(STR(orden)) + allTRIM(folio) + '->' + alltrim(PP.tipodoc)+'_'+alltrim(seriedoc)) as codigo,cnombrep01 descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                       "Planea_Produccion as PP " &
                                                       "INNER JOIN Mgw10008 ON (PP.orden=Mgw10008.cfolio and PP.seriedoc=Mgw10008.cseriedo01) " &
                                                       "INNER JOIN seguimiento ON (PP.orden=seguimiento.cfolio and PP.seriedoc=seguimiento.serie and PP.tipodoc=seguimiento.tipodoc and VAL(SUBSTR(folio,2,2))=seguimiento.partida)",
                                                       "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=.F. and mgw10008.cidconce01 =" & sIdConcep & " AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0 and PP.tipodoc='P' and bcierrecos=.F.  and PP.tipodoc='P' order by PP.orden,PP.folio,PP.tipodoc",
                                                        19).Tables(0)
                Else
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("DISTINCT CASE WHEN(PP.seriedoc='' or PP.seriedoc IS NULL) THEN LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(PP.tipodoc))+'_'+LTRIM(RTRIM(PP.seriedoc)) END as codigo,cnombrep01 descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                       "Planea_Produccion PP " &
                                                       "INNER JOIN admDocumentos ON (PP.orden =admDocumentos.CFOLIO and pp.SERIEDOC=admDocumentos.CSERIEDOCUMENTO) " &
                                                       "INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and pp.SERIEDOC=seguimiento.SERIE and cast(SUBSTRING(pp.folio,2,2)as int)=seguimiento.partida)",
                                                       "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=0 and admDocumentos.CIDCONCEPTODOCUMENTO =" & sIdConcep & " AND admDocumentos.ccancelado =0 AND admDocumentos.CUNIDADESPENDIENTES > 0 and bcierrecos=0  and PP.tipodoc='P'",
                                                       19).Tables(0)
                End If
            End If


            '''''Pedidos
            If chkPlanea.Checked = True Then
                ' Pedidos are planning rows with tipodoc 'OP'. In checked mode they are limited to
                ' seccion 1 with a seguimiento estado of 21 or more, and the join does not use the
                ' folio/partida match applied to 'P' orders.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Here the trim wraps orden and folio together, and the key still takes the
                    ' "ordenfolio->OP" shape, with "_serie" added when seriedoc is set.
                    dtPedidos = iclsDevuelveDts.DevuelveDTS("DISTINCT IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as codigo,pp.cnombrep01 descripcion,pp.ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                   "Planea_Produccion pp " &
                                                   "INNER JOIN seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE and pp.tipodoc = s.tipodoc",
                                                   "WHERE pp.seccion=1 and pp.tipodoc='OP' and pp.padre='0' AND pp.serie=1 AND pp.Cancel_vir=.F. and pp.bcierrecos=.F. and s.estado >=21 group by PP.orden,PP.folio,PP.tipodoc,pp.cnombrep01,pp.ident, PP.seriedoc", 0).Tables(0)
                Else
                    dtPedidos = iclsDevuelveDts.DevuelveDTS("DISTINCT CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(pp.tipodoc))+'_'+LTRIM(RTRIM(pp.seriedoc)) END as codigo,pp.cnombrep01 descripcion,pp.ident identificador,PP.orden,PP.folio,PP.tipodoc",
                    "Planea_Produccion pp " &
                    "INNER JOIN seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE and pp.tipodoc = s.tipodoc",
                    "WHERE pp.seccion=1 and pp.tipodoc='OP' and pp.padre='0' AND pp.serie=1 AND pp.Cancel_vir=0 and pp.bcierrecos=0 and s.estado >=21 group by PP.orden,PP.folio,PP.tipodoc,pp.cnombrep01,pp.ident, PP.seriedoc", 4).Tables(0)
                End If
            Else
                ' In unchecked mode, pedidos come straight from Planea_Produccion with no
                ' seguimiento join, limited to uncancelled, not-closed root rows.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtPedidos = iclsDevuelveDts.DevuelveDTS("DISTINCT IIF(seriedoc='',allTRIM(STR(orden)) + allTRIM(folio) + '->' + alltrim(tipodoc),allTRIM(STR(orden)) + allTRIM(folio) + '->' + alltrim(tipodoc)+'_'+alltrim(seriedoc)) as codigo,cnombrep01 descripcion,ident identificador,orden,folio,tipodoc ",
                                                   "Planea_Produccion",
                                                   "WHERE tipodoc='OP' and padre='0' AND serie=1 AND Cancel_vir=.F. and bcierrecos=.F. group by orden,folio,tipodoc,seriedoc,cnombrep01,ident", 5).Tables(0)
                Else
                    dtPedidos = iclsDevuelveDts.DevuelveDTS("DISTINCT CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+'_'+LTRIM(RTRIM(seriedoc)) END as codigo,cnombrep01 descripcion,ident identificador,orden,folio,tipodoc",
                                                   "Planea_Produccion",
                                                   "WHERE tipodoc='OP' and padre='0' AND serie=1 AND Cancel_vir=0 and bcierrecos=0 group by orden,folio,tipodoc,seriedoc,cnombrep01,ident", 0).Tables(0)
                End If
            End If

            ' Rows are copied by position, so the pedido query must return the same six columns in
            ' the same order as dtOrdProd: codigo, descripcion, identificador, orden, folio,
            ' tipodoc. Any change in their order puts values in the wrong columns.
            For i As Integer = 0 To dtPedidos.Rows.Count - 1
                dtOrdProd.Rows.Add(dtPedidos.Rows(i).ItemArray)
            Next

            ' Temporary lots are rows whose folio starts with 'X' and whose estado is 0, read with
            ' one query for every system. The first column is only orden+folio, with no
            ' '->tipodoc' part (for example "120X01"), and it lands in the codigo column because
            ' rows are appended by position.
            Dim dtOrdProdTep As DataTable = iclsDevuelveDts.DevuelveDTS("DISTINCT RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) as lote,cnombrep01 descripcion,ident identificador,orden,folio,tipodoc", "Planea_Produccion", "WHERE folio like 'X%' AND padre='0' AND estado=0", 0).Tables(0)
            For i As Integer = 0 To dtOrdProdTep.Rows.Count - 1
                dtOrdProd.Rows.Add(dtOrdProdTep.Rows(i).ItemArray)
            Next

        Catch ex As Exception
            ' Any failure only shows the exception text. No table is cleared or rolled back.
            MessageBox.Show(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' When the movement worker finishes, this clears the status message, re-enables the form's
    ''' controls, and empties the component grid and the order text so the next order starts blank.
    ''' </summary>
    Private Sub bkwMovAlmacen_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkwMovAlmacen.RunWorkerCompleted
        ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "", 1)
        ICLSLlenacontrol.BloqueaControl(Me, False)
        dgvComponente.Rows.Clear()
        ' Empty text is ignored by CmbOrdPro_SelectedValueChanged, so clearing it here loads no
        ' components.
        CmbOrdPro.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the pending components of the order whose key is shown in CmbOrdPro. The grid is
    ''' cleared before the loop, so each selection replaces the previous list.
    ''' </summary>
    Private Sub CmbOrdPro_SelectedValueChanged(sender As Object, e As EventArgs) Handles CmbOrdPro.SelectedValueChanged
        Try
            Dim dtComponente As DataTable
            ' sOrdProdpma first holds the trimmed text only to test for a series, and is then
            ' reused as a SQL fragment.
            Dim sOrdProdpma As String = CmbOrdPro.Text.Trim

            If CmbOrdPro.Text <> "" Then
                ' A "_" in the text means the key includes a series, so the filter appends
                ' '_'+seriedoc to the rebuilt key; otherwise it appends an empty string literal.
                ' For example, "120A01->P_B" is compared against
                ' orden+folio+'->'+tipodoc+'_'+seriedoc.
                If sOrdProdpma.Contains("_") Then
                    sOrdProdpma = "'_'+RTRIM(LTRIM(seriedoc))"
                Else
                    sOrdProdpma = "''"
                End If

                ' Single quotes in the text are doubled so the key can sit inside a string
                ' literal. Components come from sections 1 and 2 with Estado and Movdestino both
                ' 0, excluding product type 2. AdminPAQ also requires an empty fcierre date.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtComponente = iclsDevuelveDts.DevuelveDTS("ALLTRIM(MGW10005.Cnombrep01),ALLTRIM(nombre) as nombre,ident,ccodigop01,cantidad,cantidad-ent_prod as requerido,Planea_Produccion.codigo,Planea_Produccion.Unidad,Planea_Produccion.salida_act,Planea_Produccion.Sufijo,Planea_Produccion.Padre",
                                                           "Planea_Produccion INNER JOIN MGW10005 ON Planea_Produccion.Idprodu01=MGW10005.Cidprodu01 INNER JOIN procesos ON planea_produccion.proceso=procesos.clave",
                                                           "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)+" & sOrdProdpma & "='" & CmbOrdPro.Text.Replace("'", "''") & "' AND Ctipopro01 <> 2 AND fcierre = {/ /} AND Estado=0 AND Movdestino=0",
                                                           5).Tables(0)
                Else
                    dtComponente = iclsDevuelveDts.DevuelveDTS("admProductos.Cnombreproducto,nombre,ident,ccodigoproducto,cantidad,cantidad-ent_prod as requerido,Planea_Produccion.codigo,Planea_Produccion.Unidad,Planea_Produccion.salida_act,Planea_Produccion.Sufijo,Planea_Produccion.Padre",
                                                           "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.Cidproducto INNER JOIN procesos ON planea_produccion.proceso=procesos.clave",
                                                           "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+" & sOrdProdpma & "='" & CmbOrdPro.Text.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND Estado=0 AND Movdestino=0",
                                                           4).Tables(0)
                End If


                dgvComponente.Rows.Clear()
                For i As Integer = 0 To dtComponente.Rows.Count - 1
                    Dim requerido As Double

                    ' The query's requerido (cantidad minus ent_prod) is only compared with Unidad
                    ' and is not shown. When the two match, the grid shows Cantidad minus
                    ' salida_act; otherwise it shows the full Cantidad. For example, cantidad 10,
                    ' ent_prod 8, Unidad 2 and salida_act 3 give 7, while ent_prod 5 gives 10. A
                    ' DBNull in any of these columns makes CDbl throw and stops the loop.
                    If (CDbl(dtComponente(i)("requerido")) = CDbl(dtComponente(i)("Unidad"))) = True Then
                        requerido = CDbl(dtComponente(i)("Cantidad")) - CDbl(dtComponente(i)("salida_act"))
                    Else
                        requerido = dtComponente(i)("Cantidad")
                    End If

                    ' The grid columns are, in order: codigo, nombre, ident, the nada resource
                    ' image, Unidad, a fixed "1", Sufijo, Padre, the formatted quantity and the
                    ' tick resource image. The quantity uses OdbConnection.iDecimalesUnidades
                    ' decimals with no digit grouping or parentheses, so 1234.5 at 2 decimals
                    ' shows as "1234.50".
                    dgvComponente.Rows.Add(dtComponente(i)("codigo").ToString.Trim, dtComponente(i)("nombre").ToString.Trim, dtComponente(i)("ident").ToString.Trim, My.Resources.nada, dtComponente(i)("Unidad").ToString.Trim, "1", dtComponente(i)("Sufijo"), dtComponente(i)("Padre"), FormatNumber(requerido, OdbConnection.iDecimalesUnidades, False, False, False), My.Resources.tick)
                Next
            End If

        Catch ex As Exception
            ' On failure the grid keeps whatever rows were added before the error.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
