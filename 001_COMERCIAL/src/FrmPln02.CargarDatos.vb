' Loads the planning form's working tables from one of three database back ends chosen by
' sTipoSistema. The first is queried in FoxPro syntax (ALLTRIM, .F., {^…} date literals) and the
' other two in SQL syntax (RTRIM/LTRIM, 0). Each branch aliases its columns to the same names, so
' later code reads dttProductos, dttPlaneaProd, DTTM26 and dttProcesos the same way whatever the
' source. dttPlaneaProd is built in three passes: tracked orders, then X folios, then OP rows.
' Rows are appended by position, so the three column lists must keep one order. The two
' radio-button handlers set iEstadoComp first and then call CARGARFOLIOS with 1.
Partial Public Class FrmPln02
    Inherits Form

    ''' <summary>
    ''' The queries run one after another inside one Try. An exception stops the sequence, so tables
    ''' assigned before the failure hold new data while the rest keep whatever they held before.
    ''' </summary>
    Private Sub cargarDatos()

        Try
            ' The cutoff is the server's date minus one day, not the local clock. FormatDateTime
            ' returns a string, which is converted back to Date on this assignment.
            Dim dfecha As Date = FormatDateTime(ICLSLlenaControl.FechaServer().AddDays(-1))

            Dim iIdTIpoP As Integer
            ' iIdTIpoP comes from the configuration row ctipodoc=101, ident=25. In the first two
            ' branches, only documents of this client must also meet the date cutoff; in the third
            ' branch, documents of this entity are left out.
            iIdTIpoP = ICLSDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "Where ctipodoc=101 and ident=25", "I")

            If sTipoSistema = "AdminPAQ" Then
                ' Only products with type 1 and status 1 are loaded. These column names are the
                ' ones the other branches alias to.
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODU01, M5.Ccodigop01, M5.Cnombrep01, M5.CIMPORTE01, M5.Cimporte02, M5.CTEXTOEX01, M5.CIDVALOR04, M5.CIDUNIDA01", "MGW10005 m5", " Where CTIPOPRO01=1 and CSTATUSP01=1", 0).Tables(0)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' Same filter as the first branch, using the newer table names, with each column
                ' aliased to the short names.
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODUCTO as CIDPRODU01, M5.Ccodigoproducto as Ccodigop01, M5.Cnombreproducto as Cnombrep01, M5.CIMPORTEEXTRA1 as CIMPORTE01, M5.CIMPORTEEXTRA2 Cimporte02, M5.CTEXTOEXTRA1 as CTEXTOEX01, M5.CIDVALORCLASIFICACION4 as CIDVALOR04, M5.CIDUNIDADBASE as CIDUNIDA01", "admProductos m5", " Where CTIPOPRODUCTO=1 and CSTATUSPRODUCTO=1", 0).Tables(0)
            Else
                ' This source has no extra amounts, text or classification, so constant 0 and ''
                ' keep the column set intact. Units come from the engRefCombo group ProductUnits,
                ' and product type 4 is excluded.
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.ProductID as CIDPRODU01, M5.ProductKey as Ccodigop01, M5.ProductName as Cnombrep01, 0 as CIMPORTE01,0 Cimporte02,'' as CTEXTOEX01,0 as CIDVALOR04,ComboID as CIDUNIDA01", "orgProduct M5 inner join engRefCombo on M5.Unit=engRefCombo.ItemValue", "where CboGroupName='ProductUnits' and ProductTypeID<>4", 0).Tables(0)
            End If

            ' Despite their names, sEstadoComp and sCfecha hold the field list and FROM clause
            ' passed to DevuelveDTS.
            Dim sEstadoComp, sCfecha As String
            If sTipoSistema = "AdminPAQ" Then
                sEstadoComp = "P.CANTIDAD"
                Dim dttAsigProd As DataTable = ICLSDevuelveDts.DevuelveDTS(sEstadoComp, "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON P.ORDEN=S.CFOLIO LEFT JOIN Procesos PS ON P.PROCESO = PS.CLAVE", "WHERE (S.ESTADO=21 OR S.ESTADO=22) AND P.ORDEN IN (SELECT M8.CFOLIO FROM MGW10008 M8 LEFT JOIN MGW10010 M10 ON STR(M8.CIDDOCUM01,11,0)=STR(M10.CIDDOCUM01,11,0) WHERE M8.CIDDOCUM02=2 AND M8.CCANCELADO=0 AND (M8.CUNIDADE01>=0.001 OR M8.CIMPORTE02=1) AND (M10.CFECHAEX01>= " & dfecha.ToString("{^yyyy/MM/dd}") & " OR M8.CIDCLIEN01<> " & iIdTIpoP & "))", 0).Tables(0)
            End If

            ' sCDoctos holds the WHERE clause of the main plan query.
            Dim sCDoctos As String
            If sTipoSistema = "AdminPAQ" Then
                ' LOTE joins order number, folio and document type; for example, order 15, folio
                ' A01 and type P give 15A01->P. ASIGNA_T starts false in every row.
                sEstadoComp = "P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,ALLTRIM(P.PADRE) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM, P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,(ALLTRIM(STR(P.ORDEN))+ALLTRIM(P.FOLIO)+'->'+ALLTRIM(P.tipodoc)) AS LOTE, .F. AS ASIGNA_T, S.ESTADO, PS.GOP, PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc,PARTIDA"
                ' Tracking is matched on both order and series, so the same order number in
                ' another series is a different row.
                sCfecha = "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON (P.ORDEN=S.CFOLIO and P.seriedoc=S.serie) LEFT JOIN Procesos PS ON P.PROCESO = PS.CLAVE"
                ' Keeps type P plans in tracking state 21 or 22 whose order is an uncancelled
                ' document of concept sIdConcep with at least 0.001 pending units or CIMPORTE02=1.
                ' The braces and caret in the format turn the cutoff into a FoxPro strict date
                ' literal.
                sCDoctos = "WHERE (S.ESTADO=21 OR S.ESTADO=22) and (S.tipodoc=P.tipodoc and S.serie=P.seriedoc) and P.tipodoc='P'  AND P.ORDEN IN (SELECT M8.CFOLIO FROM MGW10008 M8 LEFT JOIN MGW10010 M10 ON STR(M8.CIDDOCUM01,11,0)=STR(M10.CIDDOCUM01,11,0) WHERE M8.CIDCONCE01=" & sIdConcep & " AND M8.CCANCELADO=0 AND (M8.CUNIDADE01>=0.001 OR M8.CIMPORTE02=1) AND (M10.CFECHAEX01>= " & dfecha.ToString("{^yyyy/MM/dd}") & " OR M8.CIDCLIEN01<> " & iIdTIpoP & "))"
                dttPlaneaProd = ICLSDevuelveDts.DevuelveDTS(sEstadoComp, sCfecha, sCDoctos, 0).Tables(0)
                ' Folios starting with X that have ESTADO 0 are read from the plan alone, without
                ' tracking, and get a fixed ESTADO of 22. This list lacks the final PARTIDA
                ' column, so that column keeps its default when these rows are appended.
                dttPlaneaProdOA = ICLSDevuelveDts.DevuelveDTS("P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,ALLTRIM(P.PADRE) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM,P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,(ALLTRIM(STR(P.ORDEN))+ALLTRIM(P.FOLIO)+'->'+ALLTRIM(P.tipodoc)) AS LOTE, .F. AS ASIGNA_T, 22 as ESTADO, PS.GOP, PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc", "PLANEA_PRODUCCION P inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE", "WHERE SUBSTR(Folio,1,1)='X' AND P.ESTADO=0", 0).Tables(0)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' STR pads the order number with leading spaces, which LTRIM removes after the
                ' folio is attached, so LOTE has the same shape as in the first branch.
                sEstadoComp = "P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,RTRIM(LTRIM(P.PADRE)) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM, P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,RTRIM(LTRIM(STR(P.ORDEN)+P.FOLIO))+'->'+P.tipodoc AS LOTE,0 AS ASIGNA_T, S.ESTADO,PS.GOP, PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc,partida"
                sCfecha = "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON (P.ORDEN=S.CFOLIO and P.seriedoc=S.serie) LEFT JOIN Procesos PS ON P.PROCESO = PS.CLAVE"
                ' Same filter as the first branch on the newer table names. Here the cutoff is
                ' sent as a quoted yyyyMMdd string instead of a date literal.
                sCDoctos = "WHERE (S.ESTADO=21 OR S.ESTADO=22) and S.tipodoc=P.tipodoc and S.serie=P.seriedoc and P.tipodoc='P' " &
                            "AND P.ORDEN IN (SELECT M8.CFOLIO FROM admDocumentos M8 LEFT JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO " &
                                            "WHERE M8.CIDCONCEPTODOCUMENTO=" & sIdConcep & " AND M8.CCANCELADO=0 AND (M8.CUNIDADESPENDIENTES>=0.001 OR M8.CIMPORTEEXTRA2=1) " &
                                            "AND (M10.CFECHAEXTRA>= '" & dfecha.ToString("yyyyMMdd") & "' OR M8.CIDCLIENTEPROVEEDOR<> " & iIdTIpoP & "))"
                dttPlaneaProd = ICLSDevuelveDts.DevuelveDTS(sEstadoComp, sCfecha, sCDoctos, 0).Tables(0)
                ' LIKE 'X%' is the SQL form of the first-character test used in the first branch.
                ' PADRE is not trimmed here, unlike in the main query.
                dttPlaneaProdOA = ICLSDevuelveDts.DevuelveDTS("P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,P.PADRE AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM,P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,RTRIM(LTRIM(STR(P.ORDEN)+P.FOLIO))+'->'+P.tipodoc AS LOTE,0 AS ASIGNA_T,22 as ESTADO,PS.GOP,PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc", "PLANEA_PRODUCCION P inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE", "WHERE folio like 'X%' AND P.ESTADO=0", 0).Tables(0)
            Else

                sEstadoComp = "P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,RTRIM(LTRIM(P.PADRE)) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM, P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,RTRIM(LTRIM(STR(P.ORDEN)+P.FOLIO))+'->'+P.tipodoc AS LOTE,0 AS ASIGNA_T, S.ESTADO,PS.GOP, PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc,partida"
                ' Tracking is matched on order only, and processes by inner join, so plans without
                ' a matching process are dropped.
                sCfecha = "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON (P.ORDEN=S.CFOLIO) inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE"
                ' Orders are chosen by document type, module and owning company iIdEmpresa rather
                ' than by concept and pending units, and no date cutoff applies.
                sCDoctos = "WHERE (S.ESTADO=21 OR S.ESTADO=22) and S.tipodoc=P.tipodoc and S.serie=P.seriedoc and P.tipodoc='P' " &
                " AND P.ORDEN IN (SELECT M8.FOLIO FROM docDocument M8 LEFT JOIN docDocumentItem M10 ON M8.DocumentID=M10.DocumentID" &
                " WHERE DocumentTypeID=40 and ModuleID=967 and OwnedBusinessEntityID=" & iIdEmpresa & " AND M8.BusinessEntityID <>" & iIdTIpoP & ")"

                dttPlaneaProd = ICLSDevuelveDts.DevuelveDTS(sEstadoComp, sCfecha, sCDoctos, 0).Tables(0)
                dttPlaneaProdOA = ICLSDevuelveDts.DevuelveDTS("P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,P.PADRE AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM,P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,RTRIM(LTRIM(STR(P.ORDEN)+P.FOLIO))+'->'+P.tipodoc AS LOTE,0 AS ASIGNA_T,22 as ESTADO,PS.GOP,PS.SECUENCIA as ZSecuencia, P.MOVDESTINO, P.TMUERTO,P.tipodoc,P.seriedoc", "PLANEA_PRODUCCION P inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE", "WHERE folio like 'X%' AND P.ESTADO=0", 0).Tables(0)
            End If

            ' Rows.Add copies values by position, not by column name, so the X-folio list must
            ' match the main list's order.
            For i As Integer = 0 To dttPlaneaProdOA.Rows.Count - 1
                dttPlaneaProd.Rows.Add(dttPlaneaProdOA.Rows(i).ItemArray)
            Next

            ' The literal for the unassigned flag differs by dialect: .F. is the FoxPro logical
            ' false, and 0 is used for SQL.
            Dim sSetAsigna_t As String
            If sTipoSistema = "AdminPAQ" Then
                sSetAsigna_t = ".F."
            Else
                sSetAsigna_t = "0"
            End If

            Dim dttTiemposMuertos As DataTable
            If sTipoSistema = "AdminPAQ" Then
                ' OP rows are also tracked per line. VAL(SUBSTR(folio,2,2)) turns characters 2 and
                ' 3 of the folio into a number, so folio X03 matches PARTIDA 3. The
                ' transacciodocto join keeps only plans with a matching order, type and series
                ' there.
                dttTiemposMuertos = ICLSDevuelveDts.DevuelveDTS("P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,RTRIM(LTRIM(P.PADRE)) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM, P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,(RTRIM(LTRIM(STR(P.ORDEN)))+RTRIM(LTRIM(P.FOLIO))+'->'+RTRIM(LTRIM(P.tipodoc))) AS LOTE," & sSetAsigna_t & " AS ASIGNA_T,S.ESTADO,PS.GOP,PS.SECUENCIA as ZSecuencia,P.MOVDESTINO,P.TMUERTO,P.tipodoc,P.seriedoc,partida", "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON (P.ORDEN=S.CFOLIO and P.seriedoc=S.serie and VAL(SUBSTR(folio,2,2))=PARTIDA) inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE INNER JOIN transacciodocto TD on (P.orden=TD.folio and P.Tipodoc=TD.concep and P.seriedoc=TD.serie)", "WHERE (S.ESTADO=21 OR S.ESTADO=22) and S.tipodoc='OP' and (S.tipodoc=P.tipodoc and S.serie=P.seriedoc and P.seriedoc=TD.serie)", 0).Tables(0)
            Else
                ' SUBSTRING compares those two characters with PARTIDA directly. Only this branch
                ' returns rows ordered by process sequence, suffix and series.
                dttTiemposMuertos = ICLSDevuelveDts.DevuelveDTS("P.IDENT,P.CIDMOVIM01,P.ORDEN,P.FOLIO,P.CFECHAEX01,P.SERIE,P.SUFIJO,P.IDPRODU01,P.CNOMBREP01,P.PROCESO,P.SECCION,P.UNIDAD,P.CANTIDAD,P.CANTIDAD_U,P.RESERVADO,P.TOTALPROD,P.PRODUCIR,P.PXHORA,P.DURHORAS,P.HORAS_EXT,P.RECHUMANO,RTRIM(LTRIM(P.PADRE)) AS PADRE,P.CODIGO,P.PRODUCTO,P.FINICIAL,P.TINICIAL,P.FFINAL,P.TFINAL,P.FECH_PROD,P.MOLDE,P.MAQUINA,P.BTCAMBIOM, P.BNOLABORAL,P.BMANTO,P.DIAS,P.TURNOS,P.TURNO_EX,P.MRP,P.SALIDA_ACT,P.BAUTOR,P.ENT_PROD,P.MPRESERVA,P.CANCEL_VIR,P.STATORD,P.FCIERRE,P.IDPRODU01B,(RTRIM(LTRIM(STR(P.ORDEN)))+RTRIM(LTRIM(P.FOLIO))+'->'+RTRIM(LTRIM(P.tipodoc))) AS LOTE," & sSetAsigna_t & " AS ASIGNA_T,S.ESTADO,PS.GOP,PS.SECUENCIA as ZSecuencia,P.MOVDESTINO,P.TMUERTO,P.tipodoc,P.seriedoc,partida", "PLANEA_PRODUCCION P INNER JOIN SEGUIMIENTO S ON (P.ORDEN=S.CFOLIO and P.seriedoc=S.serie and SUBSTRING(folio,2,2)=PARTIDA) inner JOIN Procesos PS ON P.PROCESO = PS.CLAVE INNER JOIN transacciodocto TD on (P.orden=TD.folio and P.Tipodoc=TD.concep and P.seriedoc=TD.serie)", "WHERE (S.ESTADO=21 OR S.ESTADO=22) and S.tipodoc='OP' and (S.tipodoc=P.tipodoc and S.serie=P.seriedoc and P.seriedoc=TD.serie) order by ZSecuencia,sufijo,serie", 0).Tables(0)
            End If

            ' These rows are appended after the X folios, so dttPlaneaProd holds P orders first,
            ' then X folios, then OP rows.
            For i As Integer = 0 To dttTiemposMuertos.Rows.Count - 1
                dttPlaneaProd.Rows.Add(dttTiemposMuertos.Rows(i).ItemArray)
            Next

            If sTipoSistema = "AdminPAQ" Then
                ' Loads unit ids and names; the name column is aliased to CNOMBREU01 in every
                ' branch.
                DTTM26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD, CNOMBREU01", "MGW10026", "", 0).Tables(0)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                DTTM26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD,CNOMBREUNIDAD as CNOMBREU01", "admUnidadesMedidaPeso", "", 0).Tables(0)
            Else
                ' In this source the id column keeps the name ComboID rather than CIDUNIDAD.
                DTTM26 = ICLSDevuelveDts.DevuelveDTS("ComboID,ItemValue as CNOMBREU01", "engRefCombo", "where CboGroupName='ProductUnits'", 0).Tables(0)
            End If

            ' Process keys and groups are read from the same PROCESOS table for every back end.
            dttProcesos = ICLSDevuelveDts.DevuelveDTS("CLAVE, GOP", "PROCESOS", "", 0).Tables(0)

        Catch ex As Exception
            ' The error is shown but not rethrown, so the caller carries on with whatever tables
            ' were loaded.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs when the bgwPedidos worker finishes. It calls BloqueaControl on the whole form with
    ''' True, then passes Mensajes, Mensaje, an empty text and 0 to Mensaje.
    ''' </summary>
    Private Sub bgwPedidos_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPedidos.RunWorkerCompleted
        ICLSLlenaControl.BloqueaControl(Me, True)
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
    End Sub
    Private Sub rbtAsignar_CheckedChanged(sender As Object, e As EventArgs) Handles rbtAsignar.CheckedChanged
        ' CheckedChanged also fires for the button losing its check, so this test keeps the folios
        ' from reloading twice on one switch.
        If rbtAsignar.Checked = True Then
            ' State code 104 is stored in the shared field before the reload, so iEstadoComp
            ' always matches the selected button.
            iEstadoComp = 104
            CARGARFOLIOS(1)
        End If
    End Sub

    Private Sub rbtAceptado_CheckedChanged(sender As Object, e As EventArgs) Handles rbtAceptado.CheckedChanged
        ' Same pattern as rbtAsignar, with state code 102.
        If rbtAceptado.Checked = True Then
            iEstadoComp = 102
            CARGARFOLIOS(1)
        End If
    End Sub

End Class
