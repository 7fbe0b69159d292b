' Loads a sales order's header and lines from one of three database layouts on a background
' worker, then hands the results to the form. llenarPedido shows a wait message and starts
' bgwLlenar. Its DoWork handler runs llenarTabla, which fills dtPedido with the header and, only
' when a header row exists, dtPedido2 with the lines. The completed handler clears the message and
' calls llenar only when the worker raised no error. The layout is chosen by
' OdbConnection.sTipoSistema.
Imports System.ComponentModel
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An exception thrown here is caught by the worker and delivered to RunWorkerCompleted as
    ''' e.Error.
    ''' </summary>
    Private Sub bgwLlenar_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwLlenar.DoWork
        Call llenarTabla()
    End Sub
    Private Sub llenarTabla()
        Call intervaloBarraProg()
        Dim campos, tablas, where As String
        ' Single quotes in the series are doubled so it stays inside the SQL string literal. The
        ' folio instead goes through Val, which keeps only the leading number.
        Dim sSerieDocu As String = Txtserie.Text.Replace("'", "''")
        Dim sFolio As String = txtFolio.Text
        ' Each branch builds a header select list in the same column order, so index 31 is the
        ' document id in every layout and the line query can read it by position.
        If (OdbConnection.sTipoSistema = "AdminPAQ") Then
            campos = "M2.Ccodigoc01,M8.Crazonso01,M8.Crfc,M1.Ccodigoa01,M1.Cnombrea01,M34.Cnombrem01,M11.CNOMBREC01,M11.CNUMEROE01,M11.CCOLONIA,M11.CCIUDAD,M11.CESTADO,M11.CPAIS,M8.Cfecha,M8.Cfechave01,M8.Cfechaen01,M8.Cobserva01,M8.Creferen01,M8.Cneto,M8.Cimpuesto1,m8.Ctotal,M8.Cimpreso,M8.CTOTALUN01,M8.CUNIDADE01,M2.Cidclien01,M8.CCANCELADO,M8.Ctextoex01,M8.Ctextoex02,M8.Ctextoex03,M8.Cimporte01,M8.Cimporte02,M8.Cimporte03,M8.Ciddocum01,M8.Cseriedo01,M8.Cdescuen01,M11.CNUMEROI01,M11.CCODIGOP01,M11.CMUNICIPIO,M11.CTELEFONO1,M11.CTELEFONO2,M11.CTELEFONO3,M11.CTELEFONO4,M11.CEMAIL,M11.CDIRECCI01,M8.Ctipocam01,M2.Cidmoneda,M2.Cidmoneda2"
            tablas = "mgw10008 as M8 INNER JOIN mgw10002 as M2 ON M8.Cidclien01=M2.Cidclien01 INNER JOIN mgw10001 as M1 ON m8.cidagente=M1.Cidagente INNER JOIN mgw10034 as M34 ON M8.Cidmoneda=M34.cidmoneda LEFT JOIN mgw10011 as M11 ON M8.ciddocum01=M11.CIDCATAL01 "
            where = "WHERE M8.cidconce01=" & iIdConcep & " AND cfolio=" & Val(txtFolio.Text.Trim()) & " and cseriedo01='" & sSerieDocu & "'"

            ' Header rows come from index 0 of the returned set. The line queries read the table
            ' at index 1, 0 or 4 depending on the branch, each paired with its own fourth
            ' argument.
            dtPedido = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 1).Tables(0)
            ' With no matching header, dtPedido2 is not reassigned here and keeps whatever it held
            ' before.
            If (dtPedido.Rows.Count > 0) Then
                campos = "M5.Ccodigop01,M5.Cnombrep01,M10.Cunidades,M10.Cprecio,M3.Ccodigoa01,M26.CNOMBREU01,M10.Cneto,M10.Cimpuesto1,M10.Ctotal,M10.Cidmovim01,M10.Cfechaex01,M10.Cobserva01,M10.Cdescuen01,M10.Cporcent06,M10.Creferen01,M10.Cporcent01"
                tablas = " Mgw10010 as M10 INNER JOIN mgw10005 as M5 ON M10.Cidprodu01=M5.Cidprodu01 INNER JOIN mgw10003 as M3 ON M10.Cidalmacen=M3.Cidalmacen INNER JOIN mgw10026 as M26 ON M10.Cidunidad=M26.Cidunidad"
                ' Column 31 of the first header row is Ciddocum01. Lines are ordered by their
                ' movement number, so grid order follows saved line order.
                where = " WHERE M10.Ciddocum01=" & dtPedido.Rows(0).Item(31).ToString().Trim() & " order by CNUMEROM01"
                dtPedido2 = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 0).Tables(1)
            End If
        ElseIf (OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL") Then
            campos = "M2.CCODIGOCLIENTE,M8.CRAZONSOCIAL,M8.Crfc,M1.CCODIGOAGENTE,M1.CNOMBREAGENTE,M34.CNOMBREMONEDA,M11.CNOMBRECALLE,M11.CNUMEROEXTERIOR,M11.CCOLONIA,M11.CCIUDAD,M11.CESTADO,M11.CPAIS,M8.Cfecha,M8.CFECHAVENCIMIENTO,M8.CFECHAENTREGARECEPCION,M8.COBSERVACIONES,M8.CREFERENCIA,M8.Cneto,M8.Cimpuesto1,m8.Ctotal,M8.Cimpreso,M8.CTOTALUNIDADES,M8.CUNIDADESPENDIENTES,M2.CIDCLIENTEPROVEEDOR,M8.CCANCELADO,M8.CTEXTOEXTRA1,M8.CTEXTOEXTRA2,M8.CTEXTOEXTRA3,M8.CIMPORTEEXTRA1,M8.CIMPORTEEXTRA2,M8.CIMPORTEEXTRA3,M8.CIDDOCUMENTO,M8.CSERIEDOCUMENTO,M8.CDESCUENTOMOV,M11.CNUMEROINTERIOR,M11.CCODIGOPOSTAL,M11.CMUNICIPIO,M11.CTELEFONO1,M11.CTELEFONO2,M11.CTELEFONO3,M11.CTELEFONO4,M11.CEMAIL,M11.CDIRECCIONWEB,M8.CTIPOCAMBIO,M2.Cidmoneda,M2.Cidmoneda2"
            ' Unlike the first layout, which joins addresses by document id, this one joins them
            ' to the customer. A customer with several address rows can therefore return several
            ' header rows, and only the first feeds the line query.
            tablas = "admDocumentos as M8 INNER JOIN admClientes as M2 ON M8.CIDCLIENTEPROVEEDOR=M2.CIDCLIENTEPROVEEDOR INNER JOIN admAgentes as M1 ON m8.cidagente=M1.CIDAGENTE INNER JOIN admMonedas as M34 ON M8.Cidmoneda=M34.CIDMONEDA LEFT JOIN admDomicilios as M11 ON M2.CIDCLIENTEPROVEEDOR=M11.CIDCATALOGO"
            where = "WHERE M8.CIDCONCEPTODOCUMENTO=" & iIdConcep & " AND cfolio=" & Val(txtFolio.Text.Trim()) & " and CSERIEDOCUMENTO='" & sSerieDocu & "'"

            dtPedido = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 7).Tables(0)
            If (dtPedido.Rows.Count > 0) Then
                campos = "M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M10.Cunidades,M10.Cprecio,M3.CCODIGOALMACEN,M26.CNOMBREUNIDAD,M10.Cneto,M10.Cimpuesto1,M10.Ctotal,M10.CIDMOVIMIENTO,M10.CFECHAEXTRA,M10.COBSERVAMOV,M10.CDESCUENTO1,M10.CPORCENTAJEDESCUENTO1,M10.CREFERENCIA,M10.CPORCENTAJEIMPUESTO1"
                tablas = " admMovimientos as M10 INNER JOIN admProductos as M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO INNER JOIN admAlmacenes as M3 ON M10.CIDALMACEN=M3.CIDALMACEN INNER JOIN admUnidadesMedidaPeso as M26 ON M10.CIDUNIDAD=M26.CIDUNIDAD"
                where = " WHERE M10.CIDDOCUMENTO=" & dtPedido.Rows(0).Item(31).ToString().Trim() & " order by CNUMEROMOVIMIENTO"
                dtPedido2 = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 4).Tables(0)
            End If
        Else
            ' This layout has no matching fields for several columns, so literals such as '' and 0
            ' hold their places and keep positions aligned with the other two branches. The due
            ' and delivery dates fall back to the document date.
            campos = "be.BusinessEntityKey, be.OfficialName, ik.IdentificationValue, cn.ContactID as codigoagente, cn.FirstName + ' ' + cn.LastNameFather as cnombreagente, rc.Currency, ad.Street, ad.ExtNumber, ad.City, ad.Municipality, ad.StateProvince, rco.CountryName, d.DateDocument, isnull(d.DateDelivery, d.DateDocument) as vencimiento, isnull(d.DateDelivery, d.DateDocument) as entrega, d.Comments, '' as referencia, d.SubTotal, d.TotalTax, d.Total, 0 as cimpreso, sum(ptd.QtyOrdered) as QtyOrdered, sum(ptd.QtyToBeDelivered) as QtyToBeDelivered, c.CustomerID, CASE WHEN d.CancelledOn Is NULL THEN 0 ELSE 1 END as docCancelled, '' as ctextoextra1, '' as ctextoextra2, '' as ctextoextra3, 0 as cimporteextra1, 0 as cimporteextra2, 0 as cimporteextra3, d.DocumentID, d.FolioPrefix, d.TotalDiscount, ad.IntNumber, ad.ZipCode, ad.Municipality, '' as ctelefono1, '' as ctelefono2, '' as ctelefono3, '' as ctelefono4, '' as cemail, '' as cdireccionweb, rc.Rate, rc.CurrencyID, rc.CurrencyID as CurrencyID2"
            tablas = " orgCustomer c inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID inner join docDocument d on d.BusinessEntityID = be.BusinessEntityID left join vwLBSProductsToDeliver ptd On d.DocumentID = ptd.DocumentID left join orgContact cn On d.SalesRepContactID = cn.ContactID " +
            "left join orgIdentificationKey ik on c.BusinessEntityID = ik.BusinessEntityID left join engRefCurrency rc on c.CurrencyID = rc.CurrencyID left join orgAddress a on ik.BusinessEntityID = a.BusinessEntityID left join orgAddressDetail ad on a.AddressDetailID = ad.AddressDetailID left join engRefCountry rco on ad.CountryID = rco.CountryID"
            ' Only type 40 documents of the current company that are neither cancelled nor deleted
            ' match, and the series is not part of the filter. Quantities are summed from the
            ' delivery view, so every other selected expression is repeated in the GROUP BY.
            where = " where c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and d.DocumentTypeID = 40 and d.CancelledOn is NULL and d.DeletedOn is NULL /*and isnull(c.BlackListStatusID, 0) <> 3*/ and d.Folio = " & Val(txtFolio.Text.Trim()) &
            " group by d.DocumentID, be.BusinessEntityKey, be.OfficialName, ik.IdentificationValue, cn.ContactID, cn.FirstName + ' ' + cn.LastNameFather, rc.Currency, ad.Street, ad.ExtNumber, ad.City, ad.Municipality, ad.StateProvince, rco.CountryName, d.DateDocument, d.DateDelivery, d.DateDelivery, d.Comments, d.SubTotal, d.TotalTax, d.Total, c.CustomerID, CASE WHEN d.CancelledOn IS NULL THEN 0 ELSE 1 END, d.DocumentID, d.FolioPrefix, d.TotalDiscount, ad.IntNumber, ad.ZipCode, ad.Municipality, rc.Rate, rc.CurrencyID, rc.CurrencyID"
            dtPedido = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 22).Tables(0)
            If (dtPedido.Rows.Count > 0) Then
                ' Tax is taken on the discounted amount. For Total 100, DiscountPerc 0.1 and
                ' TaxPerc 0.16, the discount is 10, the tax is round(90 × 0.16, 2) = 14.4, the
                ' line total is 100 + 14.4 − 10 = 104.4, and the percentages show as 10 and 16.
                campos = "di.ProductKey, di.Description, di.Quantity, di.UnitPrice, d.DepotID, di.Unit, di.Total as subTotal, round((di.Total - (di.DiscountPerc * di.Total)) * di.TaxPerc, 2) as TaxPerc, round((di.Total + ((di.Total - (di.DiscountPerc * di.Total)) * di.TaxPerc)) - (di.DiscountPerc * di.Total), 2) as Total, di.DocumentItemID, getdate() as fechaextra, di.Comments, round(di.DiscountPerc * di.Total, 2) as decuento, di.DiscountPerc * 100 as DiscountPerc, '' as creferencia, di.TaxPerc * 100 as TaxPerc"
                ' Because of the left join, a document with no items still returns one row whose
                ' item columns are null.
                tablas = " docDocument d left join docDocumentItem di on d.DocumentID = di.DocumentID"
                where = " where d.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and d.DocumentID = " & dtPedido.Rows(0).Item(31).ToString().Trim()
                dtPedido2 = IClsDevuelveDts.DevuelveDTS(campos, tablas, where, 9).Tables(4)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when DoWork ends, whether it finished normally or threw.
    ''' </summary>
    Private Sub bgwLlenar_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwLlenar.RunWorkerCompleted
        Call bloqueaForma()
        Try
            ' Clears the wait message that llenarPedido set before starting the worker.
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
            ICLSLlenaControl.BloqueaControl(Me, True)
            ' An exception from llenarTabla arrives here as e.Error. Only its message is shown and
            ' the form is not filled.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            Else
                ' llenar runs only after the worker is done, so dtPedido and dtPedido2 are no
                ' longer being written.
                Call llenar()
            End If
        Catch ex As Exception
            ' Errors raised while filling the form are shown as a message instead of escaping the
            ' event handler.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub llenarPedido()
        Call bloqueaForma()
        Dim myProcess As Process = Process.GetCurrentProcess()
        ' Calls the Win32 working set limit for this process with a minimum of 2,000,000 and a
        ' maximum of 3,000,000 bytes before the load begins.
        Call SetProcessWorkingSetSize(myProcess.Handle, 2000000, 3000000)
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Espere un momento... proceso activo")
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' RunWorkerAsync throws InvalidOperationException if bgwLlenar is still busy, so a second
        ' call must wait until RunWorkerCompleted has run.
        bgwLlenar.RunWorkerAsync()

    End Sub

End Class
