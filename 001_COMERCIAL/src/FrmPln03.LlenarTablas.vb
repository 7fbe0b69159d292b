' Builds the production-planning table dtPlanea from three queries over planea_produccion, each
' joined to products, molds and the mold-per-machine table. Each query is written twice, so the
' same columns come from either the AdminPAQ schema or the other one. The first query sets
' dtPlanea and its column layout, and the rows of the second and third are appended to it by
' position. All three select lists must therefore keep the same columns in the same order. The
' merged table is sorted by ident, and any failure is shown in a message box and skips the
' remaining steps.
Imports System.Data

Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces dtPlanea on each call, choosing table and column names from sTipoSistema.
    ''' </summary>
    Private Sub LlenarTablas()
        Try
            Dim strcampos, strtablas, strwhere As String
            Dim dtOPs As DataTable

            ' Only the exact text "AdminPAQ" picks mgw10005/mgw10008 and ALLTRIM. Any other value
            ' uses admProductos/admDocumentos and RTRIM(LTRIM(...)), with aliases such as
            ' Cnombrep01 keeping the column names the same.
            If sTipoSistema = "AdminPAQ" Then
                ' OP joins order, folio and ident as trimmed text: Orden 15, FOLIO 'A' and IDENT 3
                ' give '15A-3'.
                strcampos = "M5.Cnombrep01,M5.Ccodigop01,M8.Crazonso01,M8.Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, ALLTRIM(STR(P1.ORDEN))+ALLTRIM(P1.FOLIO)+'-'+ALLTRIM(STR(P1.IDENT))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod"
                strtablas = "planea_produccion as P1 INNER JOIN mgw10005 as M5 ON P1.idprodu01=M5.Cidprodu01 INNER JOIN mgw10008 as M8 ON P1.Orden=M8.Cfolio INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)"
                ' Keeps rows of sections 1 and 2 with tipodoc 'P' whose M8 document type is 2.
                strwhere = "WHERE (seccion=1 OR seccion=2)and M8.Ciddocum02=2 and tipodoc='P'"
            Else
                strcampos = "M5.CNOMBREPRODUCTO Cnombrep01,M5.CCODIGOPRODUCTO Ccodigop01,M8.CRAZONSOCIAL Crazonso01,M8.CTEXTOEXTRA1 Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, RTRIM(LTRIM(STR(P1.ORDEN)))+RTRIM(LTRIM(P1.FOLIO))+'-'+RTRIM(LTRIM(STR(P1.IDENT)))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod"
                strtablas = "planea_produccion as P1 INNER JOIN admProductos as M5 ON P1.idprodu01=M5.CIDPRODUCTO INNER JOIN admDocumentos as M8 ON P1.Orden=M8.Cfolio INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)"
                strwhere = "WHERE (seccion=1 OR seccion=2)and M8.ciddocumentode=2 and tipodoc='P'"
            End If

            ' Only the first result table is used. Because of the INNER JOINs, a planning row
            ' without a matching product, document, mold or mold-machine row is left out.
            dtPlanea = ICLSdevuelveDts.DevuelveDTS(strcampos, strtablas, strwhere).Tables(0)

            ' The second set links to transacciodocto with tipodoc and concep 'OP'. It fills the
            ' client and extra-text slots with 'Cliente Stock' and an empty string, so its layout
            ' matches the first query.
            If sTipoSistema = "AdminPAQ" Then
                strcampos = "M5.Cnombrep01,M5.Ccodigop01,'Cliente Stock' Crazonso01,'' Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, ALLTRIM(STR(P1.ORDEN))+ALLTRIM(P1.FOLIO)+'-'+ALLTRIM(STR(P1.IDENT))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod"
                strtablas = "planea_produccion as P1 INNER JOIN mgw10005 as M5 ON P1.idprodu01=M5.Cidprodu01 INNER JOIN transacciodocto as M8 ON P1.Orden=M8.folio INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)"
                strwhere = "WHERE (seccion=1 OR seccion=2) and tipodoc='OP' and concep='OP'"
            Else
                strcampos = "M5.CNOMBREPRODUCTO Cnombrep01,M5.CCODIGOPRODUCTO Ccodigop01,'Cliente Stock' Crazonso01,'' Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, RTRIM(LTRIM(STR(P1.ORDEN)))+RTRIM(LTRIM(P1.FOLIO))+'-'+RTRIM(LTRIM(STR(P1.IDENT)))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod"
                strtablas = "planea_produccion as P1 INNER JOIN admProductos as M5 ON P1.idprodu01=M5.CIDPRODUCTO INNER JOIN transacciodocto as M8 ON P1.Orden=M8.folio INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)"
                strwhere = "WHERE (seccion=1 OR seccion=2) and tipodoc='OP' and concep='OP'"
            End If

            dtOPs = ICLSdevuelveDts.DevuelveDTS(strcampos, strtablas, strwhere).Tables(0)

            For i As Integer = 0 To dtOPs.Rows.Count - 1

                ' ItemArray copies values by position into dtPlanea's schema. A change to one
                ' select list that is not made to the others makes this Add fail or puts values in
                ' the wrong columns.
                dtPlanea.Rows.Add(dtOPs.Rows(i).ItemArray)
            Next

            Dim DTPedido As DataTable

            If sTipoSistema = "AdminPAQ" Then

                ' The third set takes folios starting with X and labels them 'Pedido agrupado',
                ' with no document join and no tipodoc filter.
                DTPedido = ICLSdevuelveDts.DevuelveDTS("M5.Cnombrep01,M5.Ccodigop01,'Pedido agrupado' as Crazonso01,'' as Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, ALLTRIM(STR(P1.ORDEN))+ALLTRIM(P1.FOLIO)+'-'+ALLTRIM(STR(P1.IDENT))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod", "planea_produccion as P1 INNER JOIN mgw10005 as M5 ON P1.idprodu01=M5.Cidprodu01 INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)", "WHERE (seccion=1 OR seccion=2) AND folio like 'X%'").Tables(0)
            Else
                DTPedido = ICLSdevuelveDts.DevuelveDTS("M5.CNOMBREPRODUCTO Cnombrep01,M5.CCODIGOPRODUCTO Ccodigop01,'Pedido agrupado' as Crazonso01,'' as Ctextoex01,P1.Orden,P1.FOLIO,P1.MAQUINA, P1.MOLDE, P1.PROCESO, RTRIM(LTRIM(STR(P1.ORDEN)))+RTRIM(LTRIM(P1.FOLIO))+'-'+RTRIM(LTRIM(STR(P1.IDENT)))as OP, P1.FINICIAL, P1.FFINAL, P1.TINICIAL, P1.TFINAL, P1.DIAS, P1.TURNOS, P1.TURNO_EX, P1.BNOLABORAL, P1.BMANTO,P1.Serie,P1.Producir,P1.Idturno,L_ensamble,P1.tipodoc,P1.SERIEDOC, P1.ident,P1.ent_prod", "planea_produccion as P1 INNER JOIN admProductos as M5 ON P1.idprodu01=M5.CIDPRODUCTO INNER JOIN Moldes ON P1.molde=Moldes.Codigo_m INNER JOIN moldes_maquina as Mm ON (P1.MAQUINA=Mm.Cve_maq AND P1.idprodu01=Mm.idprodu01 AND moldes.id_molde=Mm.cve_molde)", "WHERE (seccion=1 OR seccion=2) AND folio like 'X%'").Tables(0)
            End If

            For i As Integer = 0 To DTPedido.Rows.Count - 1

                dtPlanea.Rows.Add(DTPedido.Rows(i).ItemArray)
            Next

            ' Setting the view's Sort does not reorder the rows themselves. ToTable builds a new
            ' sorted table, so dtPlanea must be reassigned.
            dtPlanea.DefaultView.Sort = "ident asc"
            dtPlanea = dtPlanea.DefaultView.ToTable
        Catch ex As Exception
            ' After the message the method returns normally. dtPlanea may then hold only the rows
            ' added before the error, or its previous table if the first query failed.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
