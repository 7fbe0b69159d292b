' Loads the data tables behind this form's production-order pickers and validates a quantity
' before it is added as an entry line. The queries are written three times, once for each value of
' OdbConnection.sTipoSistema, because each system has its own table and column names. llenarTablas
' fills dtMovimientos with the materials of the planned orders, then builds dtOrdProd from three
' queries: 'P' documents, 'OP' transactions and lot codes. btnProd_Click checks that the order has
' planned quantity and that a warehouse is chosen before it calls buscaProducto. tsbAgregar_Click
' checks the quantity. When the quantity is above the remaining amount, it calls checarDatos only
' if ValidaUsuario returns 4.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most queries build a "codigo" key from orden, folio and tipodoc, adding "_" and seriedoc
    ''' when a series is set. For example, orden 12, folio "A", tipodoc "P" and series "B" give
    ''' "12A-&gt;P_B", and a blank series gives "12A-&gt;P". Any exception is shown as a message,
    ''' and the tables keep whatever was assigned before the failure.
    ''' </summary>
    Private Sub llenarTablas()
        Try
            Dim dt2 As DataTable
            'Se llena datatable con informacion de materiales en ordenes de producción
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' dtMovimientos holds one row per plan line in sections 1 or 2, giving product
                ' code, name, id, unit name and Ident. The third branch builds codigo without the
                ' series suffix.
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',ALLTRIM(STR(orden,50))+ALLTRIM(folio + '->' + tipodoc),ALLTRIM(STR(orden,50))+ALLTRIM(folio) + '->' + ALLTRIM(tipodoc)+'_'+ALLTRIM(seriedoc)) as codigo,M.Ccodigop01,M.Cnombrep01,M.Cidprodu01,U.Cnombreu01,P.Ident", "Planea_Produccion as P INNER JOIN MGW10005 as M ON P.Idprodu01=M.Cidprodu01 INNER JOIN Mgw10026 as U ON M.Cidunida01=U.Cidunidad", _
                                                           "WHERE seccion=1 OR seccion=2").Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio+'->'+tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as codigo,M.CCODIGOPRODUCTO,M.CNOMBREPRODUCTO,M.CIDPRODUCTO,U.CNOMBREUNIDAD,P.Ident", "Planea_Produccion as P INNER JOIN admProductos as M ON P.Idprodu01=M.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso as U ON M.CIDUNIDADBASE=U.Cidunidad", _
                                                           "WHERE seccion=1 OR seccion=2").Tables(0)
            Else
                dtMovimientos = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(PP.orden,50)+PP.folio))+'->'+PP.tipodoc as codigo,OP.ProductKey,OP.ProductName,OP.ProductID,OP.unit,PP.Ident", "Planea_Produccion PP INNER JOIN orgProduct OP ON PP.Idprodu01=OP.ProductID", _
                                                          "WHERE seccion=1 OR seccion=2").Tables(0)
            End If
            'Se llena datatable con informacion de ordenes de producción
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' dtOrdProd starts with top-level (padre='0'), open (estado=0), unclosed 'P' plan
                ' rows whose document is not cancelled. The first two branches also require
                ' concept sIdConcep. The third branch instead requires document type 40, delivery
                ' status 3 and the current company id.
                dtOrdProd = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + tipodoc,allTRIM(STR(orden,50)) + allTRIM(folio) + '->' + ALLTRI(tipodoc)+'_'+ALLTRIM(seriedoc)) as codigo,cnombrep01 Descripcion,ident identificador,orden,folio,tipodoc", "Planea_Produccion INNER JOIN Mgw10008 ON (Planea_Produccion.orden =Mgw10008.cfolio and Planea_Produccion.seriedoc =Mgw10008.cseriedo01)",
                                                        "WHERE padre='0' AND estado=0 AND Cancel_vir=.F. and mgw10008.cidconce01=" & sIdConcep & " AND mgw10008.ccancelado =0 AND serie=1 AND (mgw10008.cunidade01 >= 0 OR  mgw10008.cimporte02=1) and tipodoc='P' and bcierrecos=.F.").Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtOrdProd = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio+'->'+tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as codigo,cnombrep01 Descripcion,ident identificador,orden,folio,tipodoc", "Planea_Produccion INNER JOIN admDocumentos ON (Planea_Produccion.orden=admDocumentos.cfolio and Planea_Produccion.seriedoc=admDocumentos.CSERIEDOCUMENTO)",
                                                        "WHERE padre='0' AND estado=0 AND Cancel_vir=0 and admDocumentos.CIDCONCEPTODOCUMENTO=" & sIdConcep & " AND admDocumentos.ccancelado =0 AND serie=1 AND (admDocumentos.CUNIDADESPENDIENTES >= 0 OR  admDocumentos.CIMPORTEEXTRA2=1) and tipodoc='P' and bcierrecos=0").Tables(0)
            Else
                dtOrdProd = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(PP.orden,50)+PP.folio))+'->'+PP.tipodoc as codigo,cnombrep01 Descripcion,ident identificador,PP.orden,PP.folio,PP.tipodoc", "Planea_Produccion PP INNER JOIN docDocument D ON PP.orden =D.DocumentID", _
                                                       "WHERE PP.padre='0' AND PP.estado=0 AND PP.Cancel_vir=0 AND D.DocumentTypeID=40 AND D.CancelledOn is NULL AND PP.serie=1 AND (D.StatusDeliveryID = 3) AND PP.tipodoc='P' AND PP.bcierrecos=0 AND D.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & "").Tables(0)
            End If

            'Se llena datatable con las ordenes de produccion
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The 'OP' rows come from transacciodocto entries with afecta='0'. Their six
                ' columns follow the order of dtOrdProd's columns, so the rows can be appended by
                ' position below.
                dt2 = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',allTRIM(STR(orden,50)) + allTRIM(Planea_Produccion.folio) + '->' + ALLTRIM(tipodoc),allTRIM(STR(orden,50)) + allTRIM(Planea_Produccion.folio + '->' + tipodoc+'_'+seriedoc)) as codigo,cnombrep01 Descripcion,ident identificador,orden,Planea_Produccion.folio,Planea_Produccion.tipodoc ", "Planea_Produccion INNER JOIN transacciodocto ON (Planea_Produccion.orden=transacciodocto.folio and Planea_Produccion.seriedoc=transacciodocto.serie)",
                                                  "WHERE tipodoc='OP' and afecta='0' and padre='0' AND Planea_Produccion.serie=1 AND Cancel_vir=.F. and bcierrecos=.F.").Tables(0)
            Else
                dt2 = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+Planea_Produccion.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+Planea_Produccion.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as codigo,cnombrep01 Descripcion,ident identificador,orden,Planea_Produccion.folio,tipodoc", "Planea_Produccion INNER JOIN transacciodocto ON (Planea_Produccion.orden=transacciodocto.folio and Planea_Produccion.seriedoc=transacciodocto.serie)",
                                                  "WHERE tipodoc='OP' and afecta='0'  and padre='0' AND Planea_Produccion.serie=1 AND Cancel_vir=0 and bcierrecos=0").Tables(0)
            End If

            ' ItemArray copies values by position into dtOrdProd's columns, so these queries must
            ' keep the same column order.
            For I As Integer = 0 To dt2.Rows.Count - 1
                dtOrdProd.Rows.Add(dt2.Rows(I).ItemArray)
            Next
            'Se llena datatable con los lotes de ordenes de produccion
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dt2 = iclsDevuelveDts.DevuelveDTS("DISTINCT allTRIM(STR(orden,50)) + allTRIM(folio) as lote", "Planea_Produccion", "WHERE folio like 'X%' AND padre='0' AND estado=0").Tables(0)
            Else
                dt2 = iclsDevuelveDts.DevuelveDTS("DISTINCT RTRIM(LTRIM(STR(orden,50)+folio)) as lote", "Planea_Produccion", "WHERE folio like 'X%' AND padre='0' AND estado=0").Tables(0)
            End If
            ' The lot query returns a single column, so each lot lands in codigo and the other
            ' columns stay empty. For example, orden 7 with folio "X1" adds codigo "7X1".
            For I As Integer = 0 To dt2.Rows.Count - 1
                dtOrdProd.Rows.Add(dt2.Rows(I).ItemArray)
            Next
            ' Sorting the DefaultView changes the order that bound controls see without reordering
            ' the Rows collection.
            dtOrdProd.DefaultView.Sort = "orden ASC, folio ASC, tipodoc ASC"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnProd_Click(sender As Object, e As EventArgs) Handles btnProd.Click
        ' Configuration row ident 44 turns on the check that the typed order has a planned
        ' quantity.
        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "I") Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The WHERE rebuilds the same codigo expression used in llenarTablas, so
                ' txtOrdProd.Text (with its quotes doubled) is compared against an identical key.
                ' The search is blocked only when the sum comes back as "0".
                If iclsDevuelveDts.DevuelveValor("sum(producir)", "planea_produccion", "WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden,50)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))='" & txtOrdProd.Text.Replace("'", "''") & "'", "I") = "0" Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "No se ha planeado ningún componente de la orden de producción", 20)
                    PicMsg.Focus()
                    Exit Sub
                End If
            Else
                If iclsDevuelveDts.DevuelveValor("sum(producir)", "planea_produccion", "WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden,50)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc)) ELSE LTRIM(RTRIM(str(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+'_'+LTRIM(RTRIM(seriedoc)) END='" & txtOrdProd.Text.Replace("'", "''") & "'", "I") = "0" Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "No se ha planeado ningún componente de la orden de producción", 20)

                    PicMsg.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' A chosen warehouse clears the message and runs the search. Without one, setting 73 still
        ' allows the search; otherwise the user is sent back to TxtAlm.
        If TxtAlm.Text <> "" Then
            iclsLlenaControl.Mensaje(LblInfo, PicMsg)
            buscaProducto()
        Else
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S") Then
                buscaProducto()
            Else
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debes de seleccionar un almacén")
                TxtAlm.Focus()
            End If
        End If


    End Sub

    Private Sub tsbAgregar_Click(sender As Object, e As EventArgs) Handles tsbAgregar.Click
        Try
            ' For each entry row, the typed quantity is added to the quantity in column 11. With
            ' setting 47 on and column 9 equal to TxtProd, a total above txtCantProd is refused.
            ' For example, 5 typed plus 8 already entered against 10 to produce gives 13, which is
            ' blocked. When the grid is empty, this loop and its empty-text check do not run.
            For i As Integer = 0 To DgvEntradas.RowCount - 1
                If Me.txtCant.Text = "" Then
                    MessageBox.Show("Debes introducir una cantidad mayor a 0 ")
                    Exit Sub
                End If
                Dim cantidadAgregar As Double = Me.txtCant.Text + CDbl(DgvEntradas.Item(11, i).Value)
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S") Then
                    If DgvEntradas.Item(9, i).Value = Me.TxtProd.Text Then
                        If cantidadAgregar > Me.txtCantProd.Text Then
                            MessageBox.Show("No es posible revasar la cantidad a producir: " & Me.txtCantProd.Text & " con la configuración de entregas totales.
                                               Esta se encuentra en el modulo de confuguración, dentro del apartado de funcionalidad en la sección movimientos de almacén")
                            Exit Sub
                        End If
                    End If
                End If
            Next
            ' This check blocks only when both conditions hold: no remaining quantity (txtCantRes
            ' at or below zero) and an empty quantity box.
            If Me.txtCantRes.Text <= 0 = True And Me.txtCant.Text = "" = True Then
                MessageBox.Show("Debes introducir una cantidad mayor a 0 ")
                Exit Sub
            End If
            ' Lot and series exits go straight to checarDatos. Any other movement whose quantity
            ' is above txtCantRes needs the password in txtPwd. For example, with 3 remaining and
            ' 5 typed, checarDatos runs only if ValidaUsuario returns 4.
            If OdbConnection.tipoMovimiento = "Salida" And sTipoCapa = "LOTES" Or OdbConnection.tipoMovimiento = "Salida" And sTipoCapa = "SERIES" Then
                checarDatos()
            Else
                If IIf(Me.txtCant.Text = "", 0, Me.txtCant.Text) > Me.txtCantRes.Text Then
                    Dim i As Byte = ValidaUsuario(Trim(Me.txtPwd.Text))
                    If i = 4 Then
                        checarDatos()
                    End If
                Else
                    checarDatos()
                End If
            End If
            Me.txtCant.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 4 when sUsuario equals the trimmed clave stored for FrmPrincipal.Susuario, and 2
    ''' otherwise. Both branches overwrite the initial 1. While the check runs, the shared
    ''' connection is pointed at the system database.
    ''' </summary>
    Friend Function ValidaUsuario(ByRef sUsuario As String)

        Dim iCodigoError As Byte
        iCodigoError = 1

        Dim sBaseDatos As String = FrmPrincipal.PRutaEmpresa

        Dim sRutaSistema As String
        ' Esta selección reemplaza la ruta del COI con la del documento
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Mid counts from 1 while LastIndexOf counts from 0. The result is the text starting
            ' at the sixth character, at most as long as the zero-based position of the last
            ' backslash.
            sRutaSistema = Mid(sBaseDatos, 6, sBaseDatos.LastIndexOf("\"))
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            sRutaSistema = "CompacWAdmin"
        Else
            sRutaSistema = OdbConnection.sBaseDatos
        End If

        ' The password table is read through the system connection, so the company connection must
        ' be re-created at the end before other queries on the form run.
        OdbConnection.CreaConnection(sRutaSistema, OdbConnection.sTipoSistema)

        ' The caller already trims txtPwd, and the stored clave is trimmed here, so stray spaces
        ' on either side do not affect the match.
        If sUsuario <> Trim(iclsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Susuario, "S")) Then
            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Usuario no identificado, digite nuevamente su clave de acceso", 89)

            txtPwd.Focus()
            txtPwd.SelectAll()
            PicMsg.Focus()
            iCodigoError = 2
        Else
            iCodigoError = 4
            iclsLlenaControl.Mensaje(LblInfo, PicMsg)
        End If

        OdbConnection.CreaConnection(sBaseDatos, OdbConnection.sTipoSistema)

        Return iCodigoError
    End Function
End Class
