' Handles choosing a production-order item on FrmApt01. It builds field, table and filter strings
' for the shared search dialog to match the active system type (OdbConnection.sTipoSistema) and
' runs the search. It then fills the product, series, warehouse, unit, quantity and cost fields
' from the chosen planea_produccion row. Lookups go through iclsDevuelveDts.DevuelveValor or
' DevuelveDTS, which take column, table and WHERE text, so each system type needs its own column
' and table names. Once the product is confirmed active, the flow splits on
' OdbConnection.tipoMovimiento. For an entry it can open lot, series, multi-capture, subproduct or
' characteristics panels; otherwise it checks stock and opens the return-side panels.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.IO.Ports
Imports System.Media
#End Region

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the product search for the order in CmbOrdPro and loads the chosen row into the form.
    ''' It runs in order: configure the search, read the selection, load quantities, check status,
    ''' then open the capture panels. Most panels that open disable grbDetalle, grbEncabezado and
    ''' tstMenu and set sTipoCapa. The method leaves them in that state for other handlers to
    ''' restore.
    ''' </summary>
    Private Sub buscaProducto()
        Dim comii As String

        Try
            ' Cleared at the start so the unit text from an earlier pick does not remain if this
            ' search ends early or the product turns out inactive.
            MaskedTextBox1.Text = ""
            ' Reads the concept key with ident=2. When it is empty or the text "NULL", the search
            ' filter below leaves out the closed-date, state and quantity conditions, so closed
            ' orders can also be picked.
            comii = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=2", "S").Trim

            ' GCampo1 becomes the selectable code in the form "product code->series". The code
            ' after the search splits on that last ">", so any change to this format must also
            ' change the parsing at TxtProd and txtSerie.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "ALLTRIM(Ccodigop01) + '->' + ALLTRIM(STR(serie))"
                OdbConnection.GCampo2 = "ALLTRIM(MGW10005.Cnombrep01)+'-->'+ ALLTRIM(nombre)"
                OdbConnection.GCampo3 = "ident"
                ' The first system type joins planning rows to its product table by Idprodu01 and
                ' to procesos by process key, so only planned rows that have both a product and a
                ' process are listed.
                OdbConnection.Gtabla = "Planea_Produccion INNER JOIN MGW10005 ON Planea_Produccion.Idprodu01=MGW10005.Cidprodu01 INNER JOIN procesos ON planea_produccion.proceso=procesos.clave"
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' Same layout as the first system type, but uses LTRIM/RTRIM because this branch's
                ' SQL has no ALLTRIM.
                OdbConnection.GCampo1 = "RTRIM(LTRIM(admProductos.CCODIGOPRODUCTO))+'->'+RTRIM(LTRIM(STR(serie)))"
                OdbConnection.GCampo2 = "RTRIM(LTRIM(admProductos.CNOMBREPRODUCTO+'-->'+nombre))"
                OdbConnection.GCampo3 = "ident"
                OdbConnection.Gtabla = "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.CIDPRODUCTO INNER JOIN procesos ON planea_produccion.proceso=procesos.clave"

            Else
                ' For any other system type the tables are aliased (PP, OP, P), so later filters
                ' in this branch must also use the PP. and OP. prefixes.
                OdbConnection.GCampo1 = "RTRIM(LTRIM(OP.ProductKey))+'->'+RTRIM(LTRIM(STR(PP.serie)))"
                OdbConnection.GCampo2 = "RTRIM(LTRIM(OP.ProductName+'-->'+P.nombre))"
                OdbConnection.GCampo3 = "PP.ident"
                OdbConnection.Gtabla = "Planea_Produccion PP INNER JOIN orgProduct OP ON PP.Idprodu01=OP.ProductID INNER JOIN procesos P ON PP.proceso=P.clave"

            End If

            ' The order text in CmbOrdPro is matched against a concatenation of orden, folio,
            ' '->', tipodoc and, when the text has an underscore, '_' plus seriedoc. Every filter
            ' ends with a dangling AND, so it is not complete SQL by itself.
            If comii = "" Or comii = "NULL" Then

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    ' An underscore in the order text means the order carries a document series.
                    ' Without one, the filter instead requires SERIEDOC = '' so that orders with a
                    ' series are not matched by mistake.
                    If CmbOrdPro.Text.Contains("_") Then

                        ' Single quotes in the combo text are doubled before being embedded in the
                        ' literal. Rows with product type 2 and rows with a non-zero Movdestino
                        ' are excluded.
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden,50))+ALLTRIM(folio)+'->'+ ALLTRIM(tipodoc)+'_'+ALLTRIM(seriedoc)='" & CmbOrdPro.Text.Replace("'", "''") & "' AND Ctipopro01 <> 2 AND Movdestino=0 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden,50))+ALLTRIM(folio)+'->'+ ALLTRIM(tipodoc)='" & CmbOrdPro.Text.Replace("'", "''") & "' AND SERIEDOC = '' AND Ctipopro01 <> 2 AND Movdestino=0 AND "
                    End If

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    If CmbOrdPro.Text.Contains("_") Then

                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND Movdestino=0 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND SERIEDOC = '' AND CTIPOPRODUCTO <> 2 AND Movdestino=0 AND "
                    End If

                Else
                    ' The third branch does not look for an underscore suffix. It excludes
                    ' ProductTypeID 4 rather than type 2.
                    OdbConnection.GCondicion = "WHERE (PP.seccion=1 OR PP.seccion=2) AND RTRIM(LTRIM(STR(PP.orden)+PP.folio+'->'+PP.tipodoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND OP.ProductTypeID <> 4 AND PP.Movdestino=0 AND "

                End If

            Else

                ' Empty unless configuration flag 44 is on. When on, only rows with something left
                ' to produce (producir>0) are offered. The same flag later decides whether
                ' producir or cantidad is shown as the quantity.
                Dim sProducir As String = ""
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S") = True Then
                    sProducir = " and producir>0"
                End If

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    If CmbOrdPro.Text.Contains("_") Then
                        ' The open-order filter adds an empty fcierre (written in the first
                        ' system's empty-date syntax), Estado=0 and the optional producir filter.
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden,50))+ALLTRIM(folio)+'->'+ ALLTRIM(tipodoc)+'_'+ALLTRIM(seriedoc)='" & CmbOrdPro.Text.Replace("'", "''") & "' AND Ctipopro01 <> 2 AND fcierre = {/ /} AND Estado=0 AND Movdestino=0" & sProducir & " AND "
                    Else
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden,50))+ALLTRIM(folio)+'->'+ tipodoc='" & CmbOrdPro.Text.Replace("'", "''") & "' AND Ctipopro01 <> 2 AND fcierre = {/ /} AND Estado=0 AND Movdestino=0" & sProducir & " AND "
                    End If
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    If CmbOrdPro.Text.Contains("_") Then

                        ' Here an open order is expressed as fcierre IS NULL rather than an empty
                        ' date literal.
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND fcierre IS NULL AND Estado=0 AND Movdestino=0" & sProducir & " AND "
                    Else
                        OdbConnection.GCondicion = "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND fcierre IS NULL AND Estado=0 AND Movdestino=0" & sProducir & " AND "
                    End If

                Else

                    ' Unlike the other two branches, the third one never adds the producir>0
                    ' filter, even when flag 44 is on.
                    OdbConnection.GCondicion = "WHERE (PP.seccion=1 OR PP.seccion=2) AND RTRIM(LTRIM(STR(PP.orden)+PP.folio+'->'+PP.tipodoc))='" & CmbOrdPro.Text.Replace("'", "''") & "' AND OP.ProductTypeID <> 4 AND PP.fcierre IS NULL AND PP.Estado=0 AND PP.Movdestino=0 AND "

                End If

            End If


            ' Opens the search using the GCampo/Gtabla/GCondicion values set above. The selection
            ' comes back through FrmGen002_Busquedas.GCodigo, Gidentificador and GDescripcion. An
            ' empty GCodigo means nothing was chosen, and the fields are cleared at the end.
            iclsConfiguraControl.BuscaF3(TxtProd, 0, 0, Nothing)

            If FrmGen002_Busquedas.GCodigo <> "" Then

                Dim txtPrd As String = FrmGen002_Busquedas.GCodigo

                ' Splits "code->series" at the last ">". For GCodigo "ABC->5", LastIndexOf(">") is
                ' 4, so Mid(…,1,3) gives "ABC", dropping the "-". The series starts at 1-based
                ' position 6, giving "5", with at most 20 characters kept.
                TxtProd.Text = Mid(FrmGen002_Busquedas.GCodigo, 1, FrmGen002_Busquedas.GCodigo.LastIndexOf(">") - 1)

                txtSerie.Text = Mid(FrmGen002_Busquedas.GCodigo, FrmGen002_Busquedas.GCodigo.LastIndexOf(">") + 2, 20)

                ' identif is the planea_produccion ident of the chosen row. Most later lookups for
                ' quantity, reserve, delivered amount and movement ids key on it.
                identif = FrmGen002_Busquedas.Gidentificador

                sProces = FrmGen002_Busquedas.GDescripcion

                ' With flag 73 on, the warehouse comes from the planning row's idalmacen. A value
                ' of 0 leaves TxtAlm unchanged and asks the user to set a warehouse in the
                ' structure.
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=73 and ctipodoc=102", "S") = True Then

                    Dim idAlmEstructura As Integer = iclsDevuelveDts.DevuelveValor("idalmacen", "planea_produccion", "where ident=" & identif, "S")

                    If idAlmEstructura <> 0 Then
                        ' The first system type reads from its own warehouse table; every other
                        ' type reads admalmacenes. Both the code and the upper-cased name are
                        ' fetched by the same cidalmacen.
                        TxtAlm.Text = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoa01", "ccodigoalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admalmacenes"), "where cidalmacen=" & idAlmEstructura, "S")
                        mktAlmacen.Text = UCase(iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cnombrea01", "cnombrealmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admalmacenes"), "where cidalmacen=" & idAlmEstructura, "S"))
                    Else
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debes de asignar un almacén en la estructura", 3)
                        TxtAlm.Focus()
                    End If

                End If

                Dim unidadesMedida As String

                ' The base unit name of the product is shown on all three unit labels. Any
                ' non-first system type uses admProductos here, including the third type.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    unidadesMedida = iclsDevuelveDts.DevuelveValor("cnombreu01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE ccodigop01='" & TxtProd.Text & "'", "S").Trim

                Else

                    unidadesMedida = iclsDevuelveDts.DevuelveValor("CNOMBREUNIDAD", "admProductos inner join admUnidadesMedidaPeso on admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.CIDUNIDAD", "where CCODIGOPRODUCTO='" & TxtProd.Text & "'", "S").Trim

                End If

                lblUnid1.Text = unidadesMedida
                lblUnid2.Text = unidadesMedida
                lblUnid3.Text = unidadesMedida

                ' sseriedoc is a SQL fragment, not a value. It appends '_'+seriedoc to the order
                ' key only when the combo text has an underscore, so the concatenation can equal
                ' the text in both formats.
                Dim sseriedoc As String

                sseriedoc = Nothing

                If CmbOrdPro.Text.Contains("_") Then

                    sseriedoc = "'_'+RTRIM(LTRIM(seriedoc))"
                Else
                    sseriedoc = "''"
                End If

                ' Only when flag 44 is off: if the summed producir of the order's section 1–2 rows
                ' is 0, producir has never been filled in. Each row of the order then gets
                ' producir set to its cantidad.
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim = False Then

                    Dim lote As Double = iclsDevuelveDts.DevuelveValor("sum(producir)", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50))) + RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & sseriedoc & " = '" & CmbOrdPro.Text & "' and seccion <3", "S")
                    If lote = 0 Then

                        ' This read and update cover every row of the order regardless of section,
                        ' unlike the seccion<3 sum used to decide whether to run it.
                        Dim dtOrdPro As DataTable = iclsDevuelveDts.DevuelveDTS("ident,cantidad", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50))) + RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & sseriedoc & "= '" & CmbOrdPro.Text & "'", 0).Tables(0)

                        For i = 0 To dtOrdPro.Rows.Count - 1

                            iclsManttoTablas.operacion("UPDATE planea_produccion SET producir=" & dtOrdPro(i).Item(1) & " WHERE ident=" & dtOrdPro(i).Item(0))
                        Next

                    End If

                End If

                ' reservado is subtracted from the planned quantity below. DevuelveValor returns
                ' it as text, and VB converts it to a number in the arithmetic.
                Dim existenciaReal As String = iclsDevuelveDts.DevuelveValor("reservado", "planea_produccion", "WHERE ident=" & identif, "S")

                Dim Cantiprod As String

                ' Flag 44 on shows the remaining producir; off shows the full cantidad of the row.
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S") = True Then
                    Cantiprod = iclsDevuelveDts.DevuelveValor("producir", "planea_produccion", "WHERE ident=" & identif, "S").Trim
                Else
                    Cantiprod = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & identif, "S").Trim
                End If

                Dim factconv As Double

                factconv = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "where codigop='" & TxtProd.Text & "'", "I")

                Dim EntrPard As String



                ' Ent_prod is the amount already delivered for the row. It is subtracted to get
                ' the remaining quantity in txtCantRes.
                EntrPard = iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE ident=" & identif, "S").Trim

                ' Example: Cantiprod 100, reservado 20, Ent_prod 30 gives txtCantProd 80 and
                ' txtCantRes 50. With reservado 0 it gives 100 and 70.
                If existenciaReal = 0 Then

                    txtCantProd.Text = FormatNumber(Cantiprod, OdbConnection.iDecimalesUnidades)
                    txtCantRes.Text = FormatNumber(txtCantProd.Text - EntrPard, OdbConnection.iDecimalesUnidades)
                Else

                    txtCantProd.Text = FormatNumber(Cantiprod - existenciaReal, OdbConnection.iDecimalesUnidades)
                    txtCantRes.Text = FormatNumber(Cantiprod - existenciaReal - EntrPard, OdbConnection.iDecimalesUnidades)

                End If


                ' idprod is the internal product id for the chosen code. It is reused in the lot,
                ' subproduct, series and capa lookups further down.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    idprod = iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TxtProd.Text & "'", "S")

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    idprod = iclsDevuelveDts.DevuelveValor("Cidproducto", "AdmProductos", "WHERE Ccodigoproducto='" & TxtProd.Text & "'", "S")

                Else
                    idprod = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & TxtProd.Text & "'", "S")

                End If

                Dim cControlexistencia As String
                Dim cestatus As String


                ' A status of 1 means active. For the third system type it is derived: 0 when
                ' DiscontinuedOn is set and already past, otherwise 1.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cestatus = iclsDevuelveDts.DevuelveValor("Cstatusp01", "mgw10005", "WHERE Ccodigop01='" & TxtProd.Text & "'", "S").Trim
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    cestatus = iclsDevuelveDts.DevuelveValor("CSTATUSPRODUCTO", "admProductos", "WHERE Ccodigoproducto='" & TxtProd.Text & "'", "S").Trim
                Else

                    cestatus = iclsDevuelveDts.DevuelveValor("case when DiscontinuedOn IS NOT NULL and DiscontinuedOn < GETDATE() then 0 else 1 end", "orgProduct", "WHERE ProductKey='" & TxtProd.Text & "'", "S").Trim
                End If

                If cestatus = 1 Then
                    txtDescrip.Text = FrmGen002_Busquedas.GDescripcion

                    ' MaskedTextBox1 gets the unit name. The third system type reads
                    ' orgProduct.Unit directly rather than through a join.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        MaskedTextBox1.Text = iclsDevuelveDts.DevuelveValor("Cnombreu01", "Mgw10005 INNER JOIN Mgw10026 ON Mgw10005.Cidunida01=Mgw10026.Cidunidad", " WHERE Ccodigop01 ='" & TxtProd.Text & "'", "S")
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                        MaskedTextBox1.Text = iclsDevuelveDts.DevuelveValor("CNOMBREUNIDAD", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.Cidunidad", " WHERE CCODIGOPRODUCTO ='" & TxtProd.Text & "'", "S")
                    Else
                        MaskedTextBox1.Text = iclsDevuelveDts.DevuelveValor("Unit", "orgProduct", " WHERE ProductKey ='" & TxtProd.Text & "'", "S")

                    End If


                    ' Entries go through the lot, series, multi-capture and characteristics setup.
                    ' Any other movement type takes the else branch, whose messages deal with
                    ' returning product.
                    If OdbConnection.tipoMovimiento = "Entrada" Then

                        ' Takes the character three places from the end of the trimmed order text
                        ' and replaces every occurrence of it with "Z" to form the lot key.
                        ' Example: "123AB->PRD" gives "P", so the lot key becomes "123AB->ZRD".
                        Dim chrlote As String = Mid(CmbOrdPro.Text, 1, Len(CmbOrdPro.Text.Trim) - 2)
                        chrlote = Mid(chrlote, Len(chrlote))
                        Dim lote As String = CmbOrdPro.Text.Replace(chrlote, "Z").Trim

                        Dim idalmlote As String
                        ' Concept key ident=9. When set, its last character is dropped, and the
                        ' rest is looked up as a concept code to get that concept's default
                        ' warehouse (CIDALMASUM).
                        idalmlote = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE Ctipodoc=1000 AND ident=9", "S").Trim

                        If idalmlote <> "" Then
                            idalmlote = Mid(idalmlote, 1, idalmlote.Length - 1)

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                idAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMASUM", "mgw10006", "WHERE ccodigoc01='" & idalmlote & "'", "S").Trim
                            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                idAlmacen = iclsDevuelveDts.DevuelveValor("CIDALMASUM", "admConceptos", "WHERE CCODIGOCONCEPTO='" & idalmlote & "'", "S").Trim
                            Else
                                ' The third system type has no concept lookup, so warehouse id 1
                                ' is used.
                                idAlmacen = 1
                            End If

                            ' DevuelveValor gives the text "NULL" when the lot has no accumulated
                            ' row. The admin panel only opens when a row exists and its units are
                            ' greater than 0.
                            Dim cunidades As String = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & idprod & " AND Lote='" & lote & "'", "S")

                            If cunidades <> "NULL" Then
                                If cunidades > 0 Then
                                    txtAdmincant.Text = ""
                                    txtAdminLote.Text = ""

                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' The combo is loaded with warehouse code and name before
                                        ' the panel opens. The first row of the lot query then
                                        ' fills quantity and lot, and the warehouse found above is
                                        ' selected by its code.
                                        cmbAlmAdmon.DataSource = iclsDevuelveDts.DevuelveDTS("Ccodigoa01,Cnombrea01", "Mgw10003", "", 0).Tables(0)
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        cmbAlmAdmon.DataSource = iclsDevuelveDts.DevuelveDTS("CCODIGOALMACEN,CNOMBREALMACEN", "admAlmacenes", "", 0).Tables(0)
                                    Else
                                        cmbAlmAdmon.DataSource = iclsDevuelveDts.DevuelveDTS("DepotID,DepotName", "orgDepot", "where OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, 0).Tables(0)
                                    End If


                                    ventana(True, pnlAdmon)
                                    Dim dtlotes As DataTable = iclsDevuelveDts.DevuelveDTS("Cunidades,Lote", "acumuladolotestk", "WHERE Cidprodu01=" & idprod & " AND Lote='" & lote & "'", 0).Tables(0)
                                    txtAdmincant.Text = dtlotes(0)(0)
                                    txtAdminLote.Text = dtlotes(0)(1)


                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        cmbAlmAdmon.SelectedValue = iclsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Cidalmacen=" & idAlmacen, "S")
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        cmbAlmAdmon.SelectedValue = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE Cidalmacen=" & idAlmacen, "S")
                                    Else
                                        cmbAlmAdmon.SelectedValue = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "where DepotID = " & idAlmacen & " and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, "S")
                                    End If

                                End If
                            End If

                        End If

                        ' The control-type panels and the subproduct setup run only while a
                        ' positive quantity is still to be produced. The characteristics step
                        ' below runs either way.
                        If CDbl(txtCantProd.Text) > 0 Then

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                cControlexistencia = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & TxtProd.Text & "'", "S").Trim
                            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                                cControlexistencia = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TxtProd.Text & "'", "S").Trim
                            Else

                                ' The third system type gets control 0, which matches none of the
                                ' "17", "4" or "20" cases below, so no capture panel opens for it.
                                cControlexistencia = 0
                            End If

                            Dim ActSubP As String
                            ' DevuelveValor returns "NULL" when the product has no subproduct row.
                            ' Any other value leads to the cost estimate, and "True" also opens
                            ' the subproduct panel.
                            ActSubP = iclsDevuelveDts.DevuelveValor("activar", "subproducto", "WHERE idprodpadr=" & idprod, "S")


                            If ActSubP <> "NULL" Then

                                Dim orden As String = CmbOrdPro.Text
                                Dim Cantiord As String

                                ' Keeps only the text before the first "-" of the order text.
                                orden = orden.Substring(0, orden.IndexOf("-")).Trim

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Despite its name, Cantiord holds the product id. It is
                                    ' passed as the product to both the quantity query and
                                    ' dCostoEst.
                                    Cantiord = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & TxtProd.Text & "'", "S")
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    Cantiord = iclsDevuelveDts.DevuelveValor("cidproducto", "admProductos", "WHERE ccodigoproducto='" & TxtProd.Text & "'", "S")
                                Else
                                    Cantiord = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & TxtProd.Text & "'", "S")
                                End If

                                Dim descripcionOrden As String = FrmGen002_Busquedas.GDescripcion
                                ' GDescripcion has the form "product-->process", so the text after
                                ' the first ">" is the process name. For "Widget-->Cut",
                                ' IndexOf(">") is 8 and Substring(9) gives "Cut", which is then
                                ' swapped for its procesos key.
                                Dim proceso As String = descripcionOrden.Substring(descripcionOrden.IndexOf(">") + 1)
                                proceso = iclsDevuelveDts.DevuelveValor("clave", "procesos", "WHERE nombre='" & proceso & "'", "S").Trim
                                ' Both cost strings are reset just before the estimate call.
                                sCostoServ = ""
                                sCostoMP = ""

                                Dim a3 As String = CmbOrdPro.Text.Trim

                                ' a3 becomes a SQL fragment appending '_'+seriedoc when the order
                                ' has a series, matching the order-key concatenation used in the
                                ' search.
                                If a3.Contains("_") Then
                                    a3 = "+'_'+LTRIM(RTRIM(seriedoc))"

                                Else
                                    a3 = ""
                                End If

                                Dim cantOrd As Double

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cantOrd = CDbl(iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "where idprodu01=" & Cantiord & "and ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)" & a3 & "='" & CmbOrdPro.Text.Trim & "'", "S"))
                                Else
                                    cantOrd = CDbl(iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "where idprodu01=" & Cantiord & "and LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))" & a3 & "='" & CmbOrdPro.Text.Trim & "'", "S"))
                                End If

                                ' The estimated cost of the order quantity is formatted into
                                ' txtCosto. Percentage-based subproduct costs below are computed
                                ' from that displayed value.
                                txtCosto.Text = FormatNumber(iClsFuncionesTK.dCostoEst(Cantiord, CmbOrdPro.Text.Trim, proceso, dCostoGI, dCostoGA, sCostoMP, sCostoServ, cantOrd, 0, 0), OdbConnection.iDecimalesUnidades)
                                If ActSubP = "True" Then
                                    pnlSubProd.Visible = True
                                    grbDetalle.Enabled = False
                                    grbEncabezado.Enabled = False
                                    tstMenu.Enabled = False

                                    Dim dtSubProd As DataTable
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        dtSubProd = iclsDevuelveDts.DevuelveDTS("ccodigop01,cnombrep01,costo,afectar,factor,tipocosto,idsubpro", "subproducto INNER JOIN mgw10005 ON subproducto.idprodhijo=mgw10005.cidprodu01", "WHERE idprodpadr=" & idprod, 0).Tables(0)
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        dtSubProd = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,costo,afectar,factor,tipocosto,idsubpro", "subproducto inner join admProductos on subproducto.idprodhijo=admProductos.CIDPRODUCTO", "where idprodpadr=" & idprod, 0).Tables(0)
                                    Else
                                        dtSubProd = iclsDevuelveDts.DevuelveDTS("op.ProductKey,op.ProductName,sp.costo,sp.afectar,sp.factor,sp.tipocosto,sp.idsubpro", "subproducto sp inner join orgProduct op on sp.idprodhijo=op.ProductID", "where sp.idprodpadr=" & idprod, 0).Tables(0)
                                    End If

                                    dgvSubProd.Rows.Clear()
                                    Dim dCostSP As Double, cControlexistenciahijo As Integer
                                    Dim switchSubp As Boolean
                                    ' Each subproduct row gets code, name, cost, a zero quantity,
                                    ' an image and the text "1". A cost of type "%" is a share of
                                    ' txtCosto: costo 10 with txtCosto 250 gives 25.
                                    For i = 0 To dtSubProd.Rows.Count - 1

                                        dCostSP = dtSubProd(i).Item(2).ToString.Trim

                                        If dtSubProd(i).Item(5).ToString.Trim = "%" Then
                                            dCostSP = CDbl((dCostSP * CDbl(txtCosto.Text)) / 100)
                                        End If

                                        dgvSubProd.Rows.Add(dtSubProd(i).Item(0).ToString.Trim, dtSubProd(i).Item(1).ToString.Trim,
                                                             FormatNumber(dCostSP, OdbConnection.iDecimalesUnidades),
                                                             FormatNumber(0, OdbConnection.iDecimalesUnidades),
                                         My.Resources.si, "1")

                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                            cControlexistenciahijo = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & dtSubProd(i).Item(0).ToString.Trim & "'", "I")
                                        Else
                                            cControlexistenciahijo = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & dtSubProd(i).Item(0).ToString.Trim & "'", "I")

                                        End If


                                        ' Column 4 of the row just added becomes editable only for
                                        ' children whose control value is 20; other rows keep the
                                        ' grid's default.
                                        switchSubp = cControlexistenciahijo = 20

                                        If switchSubp = True Then

                                            dgvSubProd.Rows(dgvSubProd.Rows.Count - 1).Cells(4).ReadOnly = False

                                        End If
                                    Next

                                End If


                            End If

                            ' Control "17" opens the lot capture (sTipoCapa "LOTES"), "4" the
                            ' series capture ("SERIES") and "20" the multi-capture panel. Any
                            ' other value leaves no capture and clears sTipoCapa.
                            Dim coincideControl As Boolean = cControlexistencia = "17"

                            If coincideControl = True Then

                                Dim dtArea As DataTable

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    dtArea = iclsDevuelveDts.DevuelveDTS("UPPER(cnombrea01)", "mgw10003", "Where cidalmacen>0", 0).Tables(0)
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    dtArea = iclsDevuelveDts.DevuelveDTS("UPPER (CNOMBREALMACEN)", "admAlmacenes", "Where CIDALMACEN>0", 0).Tables(0)

                                Else
                                    dtArea = iclsDevuelveDts.DevuelveDTS("DepotName", "orgDepot", "Where DepotID>0 and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, 0).Tables(0)
                                End If


                                ' C04 is the warehouse column of the lots grid. Its list is
                                ' rebuilt on every search so that names from an earlier company or
                                ' search do not remain.
                                C04.Items.Clear()
                                For i = 0 To dtArea.Rows.Count - 1
                                    C04.Items.Add(dtArea(i).Item(0).ToString.Trim)

                                Next i

                                sTipoCapa = "LOTES"
                                ' When the subproduct panel is already showing, it is disabled and
                                ' the lots panel is moved so the two do not overlap.
                                If pnlSubProd.Visible = True Then
                                    pnlSubProd.Enabled = False
                                    pnlMovCapas.Location = New Point(240, 1022)
                                End If
                                pnlMovCapas.Visible = True

                                grbDetalle.Enabled = False
                                grbEncabezado.Enabled = False
                                tstMenu.Enabled = False

                                dgvCapas.Rows.Add()

                                ' Flag 67 shows the production-lot column and narrows the other
                                ' columns to make room for it.
                                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim = True Then
                                    cLoteProd.Visible = True
                                    cLoteComer.Visible = False
                                    C01.Width = 75
                                    C02.Width = 110
                                    C03.Width = 130
                                    C04.Width = 369
                                Else
                                    cLoteProd.Visible = False
                                    cLoteComer.Visible = False
                                    C01.Width = 110
                                    C02.Width = 170
                                    C03.Width = 274
                                    C04.Width = 370
                                End If

                                ' The first lot row is prefilled with the order text, today's date
                                ' and an expiry date one day later. For example, a pick made on
                                ' the 10th shows the 11th in long-date format, along with the
                                ' current warehouse name and a zero quantity.
                                dgvCapas.Item(0, 0).Value = CmbOrdPro.Text.Trim
                                dgvCapas.Item(C02.Index, 0).Value = FormatDateTime(Now, DateFormat.ShortDate)
                                Dim FechaCad As Date = FormatDateTime(Now, DateFormat.ShortDate)
                                FechaCad = DateAdd(DateInterval.Day, 1, FechaCad)

                                dgvCapas.Item(C03.Index, 0).Value = FormatDateTime(FechaCad, DateFormat.LongDate)

                                dgvCapas.Item(C04.Index, 0).Value = UCase(mktAlmacen.Text.Trim)
                                dgvCapas.Item(C05.Index, 0).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)

                                dgvCapas.Focus()
                                '--------------------------------------------SERIES
                            Else

                                coincideControl = cControlexistencia = "4"

                                If coincideControl = True Then

                                    ' Series must be assigned to a warehouse, so an empty TxtAlm
                                    ' or "(Ninguno)" clears the product and stops before opening
                                    ' the panel.
                                    If TxtAlm.Text = "" Or TxtAlm.Text = "(Ninguno)" Then
                                        MsgBox("Debes de seleccionar un almacén para hacer la asignación de las series de este producto", MsgBoxStyle.OkOnly)
                                        TxtProd.Text = ""
                                        txtDescrip.Text = ""
                                        TxtAlm.Focus()
                                        Exit Sub
                                    End If

                                    sTipoCapa = "SERIES"

                                    pnlSeries.Visible = True
                                    TextBox1.Text = 0

                                    grbDetalle.Enabled = False
                                    grbEncabezado.Enabled = False
                                    tstMenu.Enabled = False
                                    dgvSeries.Rows.Clear()
                                    pnlSeries.Focus()

                                Else

                                    coincideControl = cControlexistencia = "20"

                                    ' In multi-capture the panel position depends on whether the
                                    ' subproduct panel is open. The grid columns are relabelled
                                    ' for operational, production and commercial lots.
                                    If coincideControl = True Then
                                        If pnlSubProd.Visible = True Then
                                            pnlCapasMulti.Location = New Point(10, 303)
                                        Else
                                            pnlCapasMulti.Location = New Point(850, 99)
                                        End If

                                        pnlCapasMulti.Visible = True

                                        grbDetalle.Enabled = False
                                        grbEncabezado.Enabled = False
                                        tstMenu.Enabled = False

                                        cSerieM.Visible = True

                                        cPedimentoM.HeaderText = "Lote Operat"
                                        cFechaM.HeaderText = "Lote Prod."
                                        cLoteM.HeaderText = "Lote Comercial"

                                        ' Flag 67 decides whether the production-lot and
                                        ' commercial-lot columns are shown. The operational lot
                                        ' column is always shown here.
                                        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim = True Then
                                            cFechaM.Visible = True
                                            cLoteM.Visible = True

                                        Else
                                            cFechaM.Visible = False
                                            cLoteM.Visible = False

                                        End If
                                        cPedimentoM.Visible = True

                                        cFechaM.ReadOnly = False
                                        cPedimentoM.ReadOnly = False
                                        cFabricacionM.Visible = False
                                        cFabricacionM.ReadOnly = False
                                        cCaducidadM.Visible = False
                                        cCaducidadM.ReadOnly = False
                                        cDisponibleM.Visible = False

                                        cSelecMulti.Visible = False
                                        tsbMasivoCarga.Visible = True

                                        cLoteM.ReadOnly = False
                                        cFabricacionM.ReadOnly = False
                                        cCaducidadM.ReadOnly = False

                                        cCantidadM.Visible = False

                                        lblTitCapa.Text = "Asignación de serie y lote"
                                        ' Adds one editable row with txtOrdProd as the operational
                                        ' lot, today's date in dd/MM/yyyy for both date columns
                                        ' and "1" in the eighth column.
                                        dgvCapaMulti.Rows.Add("", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada)
                                    Else
                                        sTipoCapa = ""
                                    End If

                                End If

                            End If
                        End If
                        ' A characteristics value other than "0" opens the Frmvts09
                        ' characteristics capture. The third system type is fixed at 0 and never
                        ' opens it.
                        Dim esSerieVer As String = "0"

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            esSerieVer = iclsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & TxtProd.Text & "'", "S")
                        Else
                            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                esSerieVer = iclsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & TxtProd.Text & "'", "S").Trim
                            Else
                                esSerieVer = 0
                            End If
                        End If

                        If esSerieVer <> "0" Then
                            Dim concepto As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=3", "S").Trim
                            Dim loteOrden As String

                            loteOrden = txtOrdProd.Text

                            ' loteOrden is the order text before the first occurrence of the
                            ' ident=3 concept key. If the key is not in the text, IndexOf gives
                            ' -1, and the Substring exception is caught by the handler at the end
                            ' of the method.
                            loteOrden = loteOrden.Substring(0, loteOrden.IndexOf(concepto))

                            Dim seriedoc As String

                            seriedoc = txtOrdProd.Text
                            ' With an underscore, the series is cut out using offsets from ">" and
                            ' "_". Without one, it is everything after the first ">".
                            If seriedoc.Contains("_") Then
                                seriedoc = seriedoc.Substring(seriedoc.IndexOf(">") + 3, seriedoc.IndexOf("_") - 5)
                            Else
                                seriedoc = seriedoc.Substring(seriedoc.IndexOf(">") + 1)
                            End If

                            With Frmvts09
                                ' The key sent to Frmvts09 joins order lot, series, product code
                                ' and planning ident with "-".
                                .sIdMovimientosCaracteristica = loteOrden & "-" & seriedoc & "-" & TxtProd.Text & "-" & identif
                            End With


                            Frmvts09.renglonGrid = -1
                            Frmvts09.Label1.Text = TxtProd.Text
                            Frmvts09.lblElimina.Text = CmbOrdPro.Text.Trim
                            ' banderaG 7 is the entry mode of Frmvts09. The return branch below
                            ' uses 19.
                            Frmvts09.banderaG = 7

                            OdbConnection.GCampo1 = TxtProd.Text

                            With r
                                .Height = 384
                                .Width = 896
                                .X = 288
                                .Y = 276
                            End With

                            Dim idmovm As String = iclsDevuelveDts.DevuelveValor("cidmovim01", "planea_produccion", "WHERE ident=" & identif, "S").Trim

                            ' A missing movement id comes back as the text "NULL" and is replaced
                            ' by "0" before being stored in OdbConnection.iIdMov.
                            If idmovm = "NULL" Then
                                idmovm = "0"
                            End If

                            OdbConnection.iIdMov = idmovm
                            OdbConnection.sTipo = "ALMACEN"

                            ' When buscarLista reports that the product is not yet listed, it is
                            ' added with its internal id, the planning ident and 1.
                            If buscarLista(TxtProd.Text) = False Then
                                llenarLista(iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & TxtProd.Text & "'", "I"), identif, 1)
                            End If
                            ' sTipo is set to "ALMACEN" only around the catalogoF3 call and reset
                            ' right after. The quantity it returns goes into txtCant, and the
                            ' Frmvts09 instance is then disposed.
                            txtCant.Text = FormatNumber(catalogoF3(TxtProd.Text, "", "", "", "", Frmvts09), OdbConnection.iDecimalesUnidades)
                            OdbConnection.sTipo = ""

                            Frmvts09.Dispose()

                        End If

                    Else

                        ' In the non-entry branch the stock-control value decides the return path.
                        ' "17" is lots (refused on the first system type), "4" is series, "9" is
                        ' refused outright and "20" is multi-capture.
                        Dim esSerieVer As String

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                            esSerieVer = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & TxtProd.Text & "'", "S").Trim
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                            esSerieVer = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TxtProd.Text & "'", "S").Trim
                        Else
                            esSerieVer = 0
                        End If

                        Dim coincideControl As Boolean = esSerieVer = "17"

                        If coincideControl = True Then

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                MsgBox("No es posible devolver productos configurados con lotes y series", MsgBoxStyle.Critical, Nothing)
                                TxtProd.Text = ""
                                Exit Sub
                            Else

                                ' Before the lots return panel opens, existencias() refreshes
                                ' stock. When txtExis is showing, a value of 0 or less stops the
                                ' process and sends focus back to the warehouse.
                                existencias()

                                If txtExis.Visible = True Then

                                    If CDbl(txtExis.Text) <= 0 = True Then
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El producto no tiene existencias en este almacén", 2)
                                        TxtAlm.Focus()
                                        Exit Sub
                                    Else
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 1)
                                    End If

                                End If

                                Dim dtArea As DataTable

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    dtArea = iclsDevuelveDts.DevuelveDTS("UPPER(cnombrea01)", "mgw10003", "Where cidalmacen>0", 0).Tables(0)
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    dtArea = iclsDevuelveDts.DevuelveDTS("UPPER(CNOMBREALMACEN)", "admAlmacenes", "Where CIDALMACEN>0", 0).Tables(0)
                                Else
                                    dtArea = iclsDevuelveDts.DevuelveDTS("DepotName", "orgDepot", "Where DepotID>0 and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa, 0).Tables(0)
                                End If

                                C04.Items.Clear()
                                For i = 0 To dtArea.Rows.Count - 1
                                    C04.Items.Add(dtArea(i).Item(0).ToString.Trim)

                                Next i

                                sTipoCapa = "LOTES"

                                pnlMovCapasDev.Visible = True

                                grbDetalle.Enabled = False
                                grbEncabezado.Enabled = False
                                tstMenu.Enabled = False

                                ' Loads the existing lots of the product into the return grid; 0
                                ' and sTipoCapa are passed as given.
                                llenarCapas(idprod, 0, sTipoCapa)
                            End If
                        Else

                            coincideControl = esSerieVer = "4"

                            If coincideControl = True Then

                                If TxtAlm.Text = "" Or TxtAlm.Text = "(Ninguno)" Then
                                    MsgBox("Debes de seleccionar un almacén para hacer la asignación de las series de este producto", MsgBoxStyle.OkOnly)
                                    TxtProd.Text = ""
                                    txtDescrip.Text = ""
                                    TxtAlm.Focus()
                                    Exit Sub
                                End If
                                ' Series returns also need a warehouse and positive stock before
                                ' llenarSeries loads the series held in that warehouse.
                                existencias()

                                If txtExis.Visible = True Then

                                    If CDbl(txtExis.Text) <= 0 = True Then
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El producto no tiene existencias en este almacén", 2)
                                        TxtAlm.Focus()
                                        Exit Sub
                                    Else
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 1)
                                    End If

                                End If

                                sTipoCapa = "SERIES"

                                llenarSeries(idprod, TxtAlm.Text.Trim)

                                pnlSeriesDev.Visible = True
                                TextBox1.Text = 0


                                grbDetalle.Enabled = False
                                grbEncabezado.Enabled = False
                                tstMenu.Enabled = False
                                dgvSeries.Rows.Clear()
                                pnlSeriesDev.Focus()

                            Else

                                coincideControl = esSerieVer = "9"

                                If coincideControl = True Then
                                    MsgBox("No se pueden devolver productos con pedimentos", MsgBoxStyle.Information, Nothing)
                                    sTipoCapa = ""
                                    Exit Sub
                                End If

                                coincideControl = esSerieVer = "20"

                                If coincideControl = True Then

                                    If TxtAlm.Text = "" Then

                                        MsgBox("debes de introducir el Almacén", MsgBoxStyle.Critical, Nothing)
                                        TxtProd.Text = ""
                                        txtDescrip.Text = ""
                                        Exit Sub
                                    End If

                                    ' Counts active serial numbers (CESTADO=1) of this product in
                                    ' the chosen warehouse that came from documents of type 32
                                    ' tagged with this order in CTEXTOEXTRA1. A count of 0 stops
                                    ' the return.
                                    txtExis.Text = iclsDevuelveDts.DevuelveValor("count(CNUMEROSERIE)", "admNumerosSerie M32 inner join admMovimientosSerie M36 on M32.CIDSERIE=M36.CIDSERIE inner join admMovimientos M10 on M36.CIDMOVIMIENTO=M10.CIDMOVIMIENTO inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admAlmacenes M03 on M32.CIDALMACEN=M03.CIDALMACEN", "where CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1='" & txtOrdProd.Text & "' and M05.CCODIGOPRODUCTO='" & TxtProd.Text & "' and CCODIGOALMACEN='" & TxtAlm.Text & "' and CESTADO=1", "I")

                                    If CDbl(txtExis.Text) = 0 Then

                                        MsgBox("No hay existencias de este producto con esta orden de producción para realizar devoluciones", MsgBoxStyle.OkOnly, Nothing)
                                        Exit Sub

                                    End If

                                    ' The return multi-capture panel uses different positions from
                                    ' the entry one, again depending on whether the subproduct
                                    ' panel is showing.
                                    If pnlSubProd.Visible = True Then
                                        pnlCapasMulti.Location = New Point(850, 376)
                                    Else
                                        pnlCapasMulti.Location = New Point(850, 24)
                                    End If

                                    pnlCapasMulti.Visible = True

                                    grbDetalle.Enabled = False
                                    grbEncabezado.Enabled = False
                                    tstMenu.Enabled = False

                                    cSerieM.Visible = True

                                    cPedimentoM.HeaderText = "Lote Operat"
                                    cFechaM.HeaderText = "Lote Prod."
                                    cLoteM.HeaderText = "Lote Comercial"


                                    If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim = True Then
                                        cPedimentoM.Visible = True
                                        cFechaM.Visible = True
                                        cLoteM.Visible = True

                                    Else
                                        cPedimentoM.Visible = True
                                        cFechaM.Visible = False
                                        cLoteM.Visible = True

                                    End If

                                    cFabricacionM.Visible = True
                                    cCaducidadM.Visible = True

                                    ' On return the lot and date columns are read-only and the
                                    ' available column is shown, because rows come from existing
                                    ' series and are not typed in.
                                    cLoteM.ReadOnly = True
                                    cFabricacionM.ReadOnly = True
                                    cCaducidadM.ReadOnly = True

                                    cSelecMulti.Visible = False
                                    tsbMasivoCarga.Visible = True

                                    cDisponibleM.Visible = True

                                    cCantidadM.Visible = False

                                    lblTitCapa.Text = "Asignación de serie y lote"

                                    ' The same filter as the count above, joined to tblMovExt for
                                    ' the operational and production lots. DISTINCT keeps one row
                                    ' per serial.
                                    Dim dtLotes As DataTable = iclsDevuelveDts.DevuelveDTS("distinct CNUMEROSERIE,loteop,CNUMEROLOTE,loteprod,CFECHAFABRICACION,CFECHACADUCIDAD,M32.CIDSERIE", "admNumerosSerie M32 inner join admMovimientosSerie M36 on M32.CIDSERIE=M36.CIDSERIE inner join admMovimientos M10 on M36.CIDMOVIMIENTO=M10.CIDMOVIMIENTO inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admAlmacenes M03 on M32.CIDALMACEN=M03.CIDALMACEN inner Join tblMovExt TME on M10.CIDMOVIMIENTO=TME.cidmovimie", "where CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1='" & txtOrdProd.Text & "' and M05.CCODIGOPRODUCTO='" & TxtProd.Text & "' and CCODIGOALMACEN='" & TxtAlm.Text & "' and CESTADO=1", 0).Tables(0)

                                    btnMulti.Visible = False

                                    For i = 0 To dtLotes.Rows.Count - 1
                                        ' Each existing serial is added with its lots and dates.
                                        ' It has "0" in the eighth column where the entry row has
                                        ' "1", and the raw manufacture date is repeated in the
                                        ' ninth column.
                                        dgvCapaMulti.Rows.Add(dtLotes(i)(0), dtLotes(i)(1), dtLotes(i)(2), dtLotes(i)(3), FormatDateTime(CDate(dtLotes(i)(4)), DateFormat.ShortDate), FormatDateTime(CDate(dtLotes(i)(5)), DateFormat.LongDate), "", "0", dtLotes(i)(4), "", My.Resources.nada)
                                    Next
                                Else

                                    ' Any other control value on the first system type is refused.
                                    ' Elsewhere sTipoCapa is cleared and only stock is refreshed.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        MsgBox("No es posible devolver productos configurados con lotes y series", MsgBoxStyle.Information, Nothing)
                                        TxtProd.Text = ""
                                        Exit Sub
                                    End If

                                    sTipoCapa = ""
                                    existencias()
                                End If
                            End If
                        End If


                        ' For returns, a characteristics value other than "0" opens Frmvts09 in
                        ' mode 19, restricted to the movements already delivered for this planning
                        ' row.
                        Dim etiquetaVer As String = "0"

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            etiquetaVer = iclsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & TxtProd.Text & "'", "S")
                        Else
                            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                etiquetaVer = iclsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & TxtProd.Text & "'", "S").Trim
                            Else
                                etiquetaVer = 0
                            End If
                        End If

                        If etiquetaVer <> "0" Then


                            Frmvts09.renglonGrid = 1
                            Frmvts09.Label1.Text = TxtProd.Text
                            Frmvts09.lblElimina.Text = CmbOrdPro.Text.Trim
                            Frmvts09.banderaG = 19

                            OdbConnection.GCampo1 = TxtProd.Text

                            With r
                                .Height = 95
                                .Width = 384
                                .X = -85
                                .Y = 547
                            End With

                            Dim idmovi As String = Nothing

                            ' Collects the ids of type-32 movements linked to this planning row
                            ' through tblplaneamov as "id1,id2,". The trailing comma is kept, so
                            ' two movements 15 and 22 give "15,22,".
                            Dim dtMovsIni As DataTable = iclsDevuelveDts.DevuelveDTS("CIDMOVIMIENTO", "tblplaneamov PM inner join admMovimientos M10 on PM.idmovim=M10.CIDMOVIMIENTO", "WHERE idplanea=" & identif & " and M10.CIDDOCUMENTODE=32", 0).Tables(0)

                            For i = 0 To dtMovsIni.Rows.Count - 1
                                idmovi &= dtMovsIni(i)(0) & ","
                            Next

                            ' A Nothing string also equals an empty one in VB. With no delivered
                            ' movements the user is told and the method stops before opening
                            ' Frmvts09.
                            If idmovi = Nothing Then
                                idmovi = "0"
                                MsgBox("No se han generado entregas con esta orden de producción", MsgBoxStyle.OkOnly, Nothing)
                                Exit Sub

                            End If

                            With Frmvts09
                                .sIdMovimientosCaracteristica = idmovi
                            End With

                            OdbConnection.sTipo = "ALMACEN"
                            If buscarLista(TxtProd.Text) = False Then

                            End If
                            ' As in the entry path, sTipo is "ALMACEN" only for the catalogoF3
                            ' call. The returned quantity fills txtCant.
                            txtCant.Text = FormatNumber(catalogoF3(TxtProd.Text, "", "", "", "", Frmvts09), OdbConnection.iDecimalesUnidades)
                            OdbConnection.sTipo = ""

                            Frmvts09.Dispose()
                        End If
                    End If

                    ' This last stock check runs for both movement types whenever txtExis is
                    ' showing. A value of 0 or less shows the no-stock message and returns focus
                    ' to the warehouse.
                    If txtExis.Visible = True Then

                        If CDbl(txtExis.Text) <= 0 = True Then
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El producto no tiene existencias en este almacén", 2)
                            TxtAlm.Focus()
                            Exit Sub
                        Else
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 1)
                        End If

                    End If

                Else
                    ' An inactive product is rejected and its code cleared, so none of the
                    ' quantity or panel setup above takes effect for it.
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Este producto esta Inactivo... favor de llamar al administrador", 2)
                    PicMsg.Focus()
                    TxtProd.Text = ""

                End If

            Else
                ' No selection in the search: product, description and quantity are reset to empty
                ' and "0".
                TxtProd.Text = ""
                txtDescrip.Text = ""
                txtCant.Text = "0"

            End If

        Catch ex As Exception
            ' Any failure in a lookup, conversion or Substring ends the method here with only the
            ' exception message shown. Fields already filled keep their values.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
