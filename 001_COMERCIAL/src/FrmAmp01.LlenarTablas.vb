' Loads the form's in-memory tables: a movements table of planned production rows joined to their
' product and unit, and a list of production orders for the user to choose from. Each query is
' written three times, once per back-end chosen by sTipoSistema, because table names, column names
' and SQL dialect differ (IIF/ALLTRIM/.F. for AdminPAQ, CASE/LTRIM/0 for the others). The order
' list in dtOrdProd is built in three steps: 'P' orders tied to a document, 'OP' orders found
' through seguimiento, and open lots whose folio starts with X. Those rows then get a sort on the
' table's default view. The chkPlanea checkbox decides which seguimiento states qualify, and any
' error ends loading with a message box.
Imports CtrlGastosDistro

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results go into the form-level fields dtMovimientos and dtOrdProd. Each query goes through
    ''' iclsDevuelveDts.DevuelveDTS, which takes the select list, the FROM clause and the WHERE
    ''' clause as separate strings, and only the first table of its result is used.
    ''' </summary>
    Private Sub llenarTablas()
        Try
            Dim Consulta As String = Nothing
            Dim dts2 As DataTable
            Dim dtslote As DataTable

            ' In the movements query, lote is orden followed by folio as text: orden 15 with folio
            ' "X01" gives "15X01". Products of type 2 (type 4 in the third back-end) are left out.
            If sTipoSistema = "AdminPAQ" Then
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("ALLTRIM(STR(orden))+ALLTRIM(folio) as lote,M.Ccodigop01,M.Cnombrep01,P.codigo,P.Cantidad,P.salida_act,U.Cdesplie01,P.ident,P.Idprodu01,P.Padre,M.Cidunida01,P.Unidad,P.Sufijo",
                                                            "Planea_Produccion as P INNER JOIN MGW10005 as M ON P.Idprodu01=M.Cidprodu01 INNER JOIN Mgw10026 as U ON P.unidad=U.Cidunidad",
                                                            "WHERE Ctipopro01 <> 2").Tables(0)

            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("STR(orden)+folio as lote,Ccodigoproducto,Cnombreproducto,codigo,Cantidad,salida_act,CDESPLIEGUE,ident,Idprodu01,Padre,CIDUNIDADBASE,Unidad,Sufijo",
                                                            "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.Cidproducto INNER JOIN admUnidadesMedidaPeso ON Planea_Produccion.unidad=admUnidadesMedidaPeso.Cidunidad",
                                                            "WHERE CTIPOPRODUCTO != 2").Tables(0)
            Else
                ' Every branch selects the same thirteen columns in the same order, each under
                ' that back-end's names for product code, product name, unit display text and base
                ' unit.
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("STR(orden)+folio as lote,ProductKey,ProductName,codigo,Cantidad,salida_act,ItemValue,ident,Idprodu01,Padre,ComboID,Unidad,Sufijo",
                                                        "Planea_Produccion INNER JOIN orgProduct ON Planea_Produccion.Idprodu01=orgProduct.ProductID INNER JOIN engRefCombo ON Planea_Produccion.unidad=engRefCombo.ComboID",
                                                        "where ProductTypeID<>4").Tables(0)
            End If

            ' Checked: seguimiento estado must be 21 or higher for both 'P' and 'OP' orders.
            ' Unchecked: in AdminPAQ and LORLEREL, 'P' orders need state 20 or 22 and 'OP' orders
            ' need 21 or 22. In the third back-end, any state but 22 qualifies. Every branch also
            ' requires padre='0', serie=1, Cancel_vir false and bcierrecos false.
            If chkPlanea.Checked = True Then

                If sTipoSistema = "AdminPAQ" Then
                    ' Codigo is trimmed orden + trimmed folio + '->' + tipodoc, and '_' + seriedoc
                    ' is added when seriedoc is not empty. For example, orden 15, folio "X01",
                    ' tipodoc "P" gives "15X01->P", and with seriedoc "A" it gives "15X01->P_A".
                    ' The seguimiento join takes characters 2 and 3 of folio as a number, so folio
                    ' "X01" matches partida 1. Only uncancelled documents of concept sIdConcep are
                    ' kept.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='', allTRIM(STR(PP.orden,50)) + allTRIM(folio) + '->' + PP.tipodoc,allTRIM(STR(PP.orden,50)) + allTRIM(folio) + '->' + allTRIM(PP.tipodoc)+'_'+allTRIM(seriedoc)) as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion as PP INNER JOIN Mgw10008 ON (PP.orden =Mgw10008.cfolio AND pp.seriedoc=Mgw10008.cseriedo01) INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and val(SUBSTR(folio,2,2))=seguimiento.partida)",
                                                            "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=.F. and mgw10008.CIDCONCE01=" & sIdConcep & " AND mgw10008.ccancelado =0  and seguimiento.estado>=21 and PP.tipodoc='P' and PP.tipodoc=seguimiento.tipodoc and bcierrecos=.F. order by orden").Tables(0)
                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='', allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + PP.tipodoc, allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + allTRIM(PP.tipodoc)+'_'+allTRIM(seriedoc)) as codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc ",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden=s.cfolio and PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and val(SUBSTR(PP.folio,2,2))=s.partida)",
                                                            "WHERE PP.tipodoc='OP' and s.estado>=21 and padre='0' AND PP.serie=1 AND Cancel_vir=.F. and bcierrecos=.F. ").Tables(0)
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' The CASE treats a NULL seriedoc the same as an empty one. The matching dts2
                    ' query names its first column lote instead of Codigo, which does no harm
                    ' because its rows are copied into dtOrdProd by position.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP INNER JOIN admDocumentos ON (PP.orden =admDocumentos.CFOLIO and CSERIEDOCUMENTO=pp.SERIEDOC) INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and cast(SUBSTRING(pp.folio,2,2) as int)=seguimiento.PARTIDA )",
                                                            "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=0 and admDocumentos.CIDCONCEPTODOCUMENTO=" & sIdConcep & " AND admDocumentos.ccancelado =0 and seguimiento.estado>=21 and PP.tipodoc='P' and PP.tipodoc=seguimiento.tipodoc and bcierrecos=0 order by orden").Tables(0)

                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as lote,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden=s.cfolio and PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and cast(SUBSTRING(pp.folio,2,2) as int)=s.PARTIDA)",
                                                            "WHERE PP.tipodoc='OP' and padre='0' AND pp.serie=1 and s.estado>=21 AND Cancel_vir=0 and bcierrecos=0").Tables(0)
                Else
                    ' The third back-end adds no series suffix to Codigo. It joins docDocument on
                    ' orden = DocumentID, keeps only the company in OdbConnection.iIdEmpresa, and
                    ' joins seguimiento on orden alone, without the partida match.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("LTRIM(RTRIM(STR(PP.orden,50)+PP.folio))+'->'+LTRIM(RTRIM(PP.tipodoc)) as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP INNER JOIN docDocument doc ON PP.orden = doc.DocumentID INNER JOIN seguimiento ON PP.orden = seguimiento.cfolio",
                                                            "WHERE PP.padre='0' AND PP.serie=1 AND PP.Cancel_vir=0 AND doc.DocumentTypeID = 40 AND doc.CancelledOn is NULL AND doc.StatusDeliveryID = 3 AND seguimiento.estado>=21 AND PP.tipodoc='P' AND PP.tipodoc=seguimiento.tipodoc AND PP.bcierrecos=0 AND doc.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " order by PP.orden").Tables(0)

                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc)) as codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden = s.cfolio and PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and cast(SUBSTRING(pp.folio,2,2) as int)=s.PARTIDA)",
                                                            "WHERE PP.tipodoc='OP' and padre='0' AND pp.serie=1 and s.estado>=21 AND Cancel_vir=0 and bcierrecos=0").Tables(0)
                End If
            Else

                ' Same three back-ends as above, now with the state filters used when chkPlanea is
                ' unchecked.
                If sTipoSistema = "AdminPAQ" Then
                    ' The WHERE clause differs from the checked branch only in the accepted
                    ' seguimiento states. Codigo is built the same way.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("IIF (seriedoc='', allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + PP.tipodoc, allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc)) as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc ",
                                                            "Planea_Produccion as PP INNER JOIN Mgw10008 ON (PP.orden =Mgw10008.cfolio and PP.seriedoc=mgw10008.cseriedo01) INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and val(SUBSTR(folio,2,2))=seguimiento.partida)",
                                                            "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=.F. and mgw10008.CIDCONCE01 =" & sIdConcep & " AND mgw10008.ccancelado =0 and (seguimiento.estado=20 or seguimiento.estado=22) and PP.tipodoc='P' and PP.tipodoc=seguimiento.tipodoc and bcierrecos=.F. order by orden").Tables(0)
                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("IIF (seriedoc='', allTRIM(STR(orden)) + allTRIM(folio) + '->' + PP.tipodoc, allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + ALLTRIM(PP.tipodoc)+'_'+ALLTRIM(seriedoc)) as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc ",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden=S.cfolio and PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and val(SUBSTR(PP.folio,2,2))=s.partida)",
                                                            "WHERE PP.tipodoc='OP' and (s.estado=21 or s.estado=22) and padre='0' AND PP.serie=1 AND Cancel_vir=.F. and bcierrecos=.F.").Tables(0)
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP INNER JOIN admDocumentos ON (PP.orden =admDocumentos.CFOLIO and PP.SERIEDOC=admDocumentos.CSERIEDOCUMENTO) INNER JOIN seguimiento ON (PP.orden = seguimiento.cfolio and PP.tipodoc=seguimiento.tipodoc and PP.seriedoc=seguimiento.serie and cast(SUBSTRING(pp.folio,2,2) as int)=seguimiento.PARTIDA)",
                                                            "WHERE padre='0' AND PP.serie=1 AND Cancel_vir=0 and admDocumentos.CIDCONCEPTODOCUMENTO =" & sIdConcep & " AND admDocumentos.ccancelado =0 and (seguimiento.estado=20 or seguimiento.estado=22) and PP.tipodoc='P' and (PP.tipodoc=seguimiento.tipodoc and PP.SERIEDOC=seguimiento.SERIE) and bcierrecos=0 order by orden").Tables(0)
                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden=S.cfolio and  PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and cast(SUBSTRING(pp.folio,2,2) as int)=s.PARTIDA)",
                                                            "WHERE PP.tipodoc='OP' and padre='0' AND pp.serie=1 and (s.estado=21 or s.estado=22) AND Cancel_vir=0 and bcierrecos=0").Tables(0)
                Else
                    ' Here the only state rule is that seguimiento.estado is not 22.
                    dtOrdProd = iclsDevuelveDts.DevuelveDTS("LTRIM(RTRIM(STR(PP.orden,50)+PP.folio))+'->'+LTRIM(RTRIM(PP.tipodoc)) as Codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP INNER JOIN docDocument doc ON PP.orden = doc.DocumentID INNER JOIN seguimiento ON PP.orden = seguimiento.cfolio",
                                                            "WHERE PP.padre='0' AND PP.serie=1 AND PP.Cancel_vir=0 AND doc.DocumentTypeID = 40 AND doc.CancelledOn is NULL AND doc.StatusDeliveryID = 3 AND seguimiento.estado<>22 AND PP.tipodoc='P' AND PP.tipodoc=seguimiento.tipodoc AND PP.bcierrecos=0 AND doc.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " order by PP.orden").Tables(0)

                    'Agregar las ordenes de la tabla seguimiento
                    dts2 = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden,50)+folio))+'->'+LTRIM(RTRIM(pp.tipodoc)) as codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc",
                                                            "Planea_Produccion PP inner join seguimiento S on (PP.orden = s.cfolio and PP.tipodoc=s.tipodoc and PP.SERIEDOC=s.SERIE and cast(SUBSTRING(pp.folio,2,2) as int)=s.PARTIDA)",
                                                            "WHERE PP.tipodoc='OP' and padre='0' AND pp.serie=1 and s.estado<>22 AND Cancel_vir=0 and bcierrecos=0").Tables(0)
                End If

            End If

            If sTipoSistema = "AdminPAQ" Then
            Else
            End If

            ' Rows are copied by position through ItemArray, so the six dts2 columns must line up
            ' with dtOrdProd's Codigo, Descripcion, identificador, orden, folio and tipodoc. The
            ' dts2 column names are ignored.
            For y = 0 To dts2.Rows.Count - 1
                dtOrdProd.Rows.Add(dts2.Rows(y).ItemArray)
            Next

            ' Open lots are the distinct orden+folio values of top-level rows (padre '0') whose
            ' folio starts with X and whose estado is 0. The query returns only that one column.
            dtslote = iclsDevuelveDts.DevuelveDTS("DISTINCT RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) as lote", "Planea_Produccion", "WHERE folio like 'X%' AND padre='0' AND estado=0").Tables(0)

            ' Each lot row carries a single value, so in dtOrdProd it fills only Codigo. The
            ' remaining columns are left at their default values.
            For fd = 0 To dtslote.Rows.Count - 1
                dtOrdProd.Rows.Add(dtslote.Rows(fd).ItemArray)
            Next

            ' Only the default view is sorted. The rows of dtOrdProd stay in insertion order, so
            ' anything bound through the view sees them ordered by orden, folio and tipodoc.
            dtOrdProd.DefaultView.Sort = "orden ASC, folio ASC, tipodoc ASC"

        Catch ex As Exception
            ' A failure in any query only shows its message. Tables assigned before the failing
            ' query keep their new contents, and tables after it keep whatever they held before.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
