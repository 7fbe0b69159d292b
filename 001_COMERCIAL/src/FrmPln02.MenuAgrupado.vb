' Handles the grouped-report menu command for the order, machine, mold and current item picked on
' the form. It first reads each needed column of the selected order, machine and mold by switching
' the combos' ValueMember. It then loads the customer from one of two database layouts and filters
' the in-memory planning table (joined to products and units) to that order's lines. Those rows
' fill dgvRpt, and a pipe-delimited header string goes to rptAgrupadoPorMP. A second filter on
' item code and scaled quantity then scans for rows whose unit value is 3. SelOrden must succeed
' before anything else runs.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.ServiceModel.Channels
Imports System.Runtime.InteropServices

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value read here comes from the current combo and grid selections, so a missing
    ''' CurrentRow or selection ends in the Catch below.
    ''' </summary>
    Private Sub TsmAgrupado_Click(sender As Object, e As EventArgs) Handles TsmAgrupado.Click
        Try
            Dim XEmpresa As String = Trim(FrmPrincipal.PNomEmpresa)
            Dim XSerieDoc As String = txtSerieDoc.Text.Trim()
            ' SelOrden returning False stops the handler before any combo or grid value is read.
            If SelOrden() = False Then Exit Sub
            ' One combo item carries several columns, so ValueMember is switched before each
            ' SelectedValue read to pick LOTE, then CFECHAEX01, then ORDEN.
            cboOrdenP.ValueMember = "LOTE"
            Dim XParamsLote As String = "*" & Trim(cboOrdenP.SelectedValue) & "*"
            Dim XConcepto As String = Trim(cboOrdenP.SelectedValue)
            ' Keeps the text that starts 8 characters after the last ">"; if ">" is at index 10,
            ' the concept starts at index 18, and with no ">" it starts at index 7; a shorter
            ' value makes Substring throw into the Catch.
            XConcepto = XConcepto.Substring(XConcepto.LastIndexOf(">") + 8)
            Dim XOrden As String = Trim(cboOrdenP.SelectedValue)
            ' Takes the text between index 3 and the first underscore, so "AB-123_X" gives "123";
            ' an underscore before index 3 gives a negative length and throws.
            If XOrden.Contains("_") Then XOrden = XOrden.Substring(3, XOrden.IndexOf("_") - 3)
            cboOrdenP.ValueMember = "CFECHAEX01"
            Dim XFechaOrden As String = cboOrdenP.SelectedValue
            cboOrdenP.ValueMember = "ORDEN"
            ' ORDEN is converted implicitly to Integer, so a non-numeric value throws; the folio
            ' is also used in the SQL filters below.
            Dim XFolio As Integer = cboOrdenP.SelectedValue
            cboMaquina.ValueMember = "CLAVE_MAQ"
            Dim XClaveMaq As String = Trim(cboMaquina.SelectedValue)
            cboMolde.ValueMember = "ID_MOLDE"
            Dim XCodigoMolde As Integer = cboMolde.SelectedValue
            cboMolde.ValueMember = "CODIGO_MO"
            Dim XMolde As String = Trim(cboMolde.SelectedValue)
            Dim XCodigo As String = Trim(grdPartidas.CurrentRow.Cells("CODIGO").Value)
            Dim XEstruc As String = Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)
            ' Each range label is the general date format plus two spaces, "T" and the shift text,
            ' and it is copied into every report row as Col8 and Col9.
            Dim XFechaI As String = FormatDateTime(dtpFechaI.Value, DateFormat.GeneralDate) & "  T" & txtTurnoI.Text
            Dim XFechaF As String = FormatDateTime(dtpFechaF.Value, DateFormat.GeneralDate) & "  T" & txtTurnoF.Text
            Dim XRazonSoc As String = ""
            Dim XTelefono As String = ""
            Dim XIdClien As Integer
            Dim RsDocumento As DataTable

            ' Both layouts return the same aliases (CRAZONSO01, CTEXTOEX01, CIDCLIEN01), so the
            ' code after the branch reads one shape; the OP concept has no extra text and gets an
            ' empty column instead.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If XConcepto = "OP" Then
                    RsDocumento = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01,'' as CTEXTOEX01,CIDCLIEN01", "transacciodocto inner join mgw10002 ON transacciodocto.codcteprov=mgw10002.ccodigoc01", "WHERE folio=" & XFolio & " AND concep='OP'").Tables(0)
                Else
                    RsDocumento = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01, CTEXTOEX01, CIDCLIEN01", "MGW10008", "WHERE CFOLIO=" & XFolio & " AND CIDCONCE01=2").Tables(0)
                End If
            Else
                If XConcepto = "OP" Then
                    RsDocumento = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,'' as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "transacciodocto inner join admClientes on transacciodocto.codcteprov=admClientes.CCODIGOCLIENTE", "where folio=" & XFolio & " and concep='OP'").Tables(0)
                Else
                    RsDocumento = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,CTEXTOEXTRA1 as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "admDocumentos", "WHERE CFOLIO=" & XFolio & " AND CIDCONCEPTODOCUMENTO=2").Tables(0)
                End If
            End If
            ' With no matching document the name and phone stay empty and the client id stays 0;
            ' only the first row is used when several match.
            If RsDocumento.Rows.Count >= 1 Then
                XRazonSoc = Trim(RsDocumento.Rows(0)("CRAZONSO01"))
                XTelefono = Trim(RsDocumento.Rows(0)("CTEXTOEX01"))
                XIdClien = RsDocumento.Rows(0)("CIDCLIEN01")
            End If
            Dim XCveManu As String = ""
            Dim XManuCaract As String = ""


            ' Every row whose PADRE is "0" overwrites both values, so the last such row in the
            ' grid wins.
            For k = 0 To grdPartidas.Rows.Count - 1
                If grdPartidas.Rows(k).Cells("PADRE").Value = "0" Then
                    XCveManu = Trim(grdPartidas.Rows(k).Cells("CCODIGOP01").Value)
                    XManuCaract = Trim(grdPartidas.Rows(k).Cells("CNOMBREP01").Value)
                End If
            Next

            ' Reduces to planned quantity divided by total; 250 of 1000 gives 0.25, and a zero or
            ' non-numeric total ends in the Catch.
            Dim XPorcentaje As Double = CDbl(txtCantidadP.Text) * 100 / CDbl(TxtTotal.Text) / 100


            'agrupado por todos, solo la maquinamas no la unidad de medida y la seccion
            Dim qeery = From OrdenProd In dttPlaneaProd
                        Join Productos In dttProductos
                     On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01")
                        Join UMEDIDA In DTTM26
                      On OrdenProd("UNIDAD") Equals UMEDIDA("CIDUNIDAD")
                        Where Mid(OrdenProd("CFECHAEX01"), 3, 2) & "-" & Mid(OrdenProd("CFECHAEX01"), 1, 2) &
                              "-" & Mid(OrdenProd("CFECHAEX01"), 5, 6) = XFechaOrden _
                        And OrdenProd("Concepto") = XConcepto _
                        And OrdenProd("C000OP") = XOrden _
                        And OrdenProd("ORDEN") = XFolio
                        Order By OrdenProd("SECCION")
                        Select Col1 = XParamsLote _
                        , Col2 = Trim(OrdenProd("CLOTE01")) _
                        , Col3 = Trim(cboMaquina.Text) _
                        , Col4 = grdPartidas.CurrentRow.Cells("CCODIGOP01").Value _
                        , Col5 = grdPartidas.CurrentRow.Cells("CNOMBREP01").Value _
                        , Col6 = XCodigo _
                        , Col7 = Trim(cboOrdenP.SelectedValue) _
                        , Col8 = XFechaI _
                        , Col9 = XFechaF _
                        , Col10 = XPorcentaje _
                        , Col11 = UMEDIDA("CDESCRIPCION01")
            ' The filter rebuilds CFECHAEX01 as characters 3-4, then 1-2, then 5-10, joined by
            ' hyphens ("ABCDEF" gives "CD-AB-EF"), to compare with the combo's date, and also
            ' matches concept, order and folio; rows are ordered by SECCION.
            Dim LORLEREL = qeery.ToArray()

            Dim XnCantidad As Double
            Dim XCant As String = Trim(grdPartidas.CurrentRow.Cells("IDENT").Value)
            ' The stored quantity is scaled by the same fraction. The next query keeps only
            ' entries whose CANTIDAD equals this value at single precision.
            XnCantidad = CDbl(ICLSDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & Trim(grdPartidas.CurrentRow.Cells("IDENT").Value), "S").Trim) * XPorcentaje
            ' Fields are joined with "|" in a fixed order (company, lot pattern, item code and
            ' name, customer, phone, order date, series), so the receiving routine depends on this
            ' position and count.
            Dim XDataset As String = XEmpresa + "|" + XParamsLote + "|" + Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value) + "|" + Trim(grdPartidas.CurrentRow.Cells("CNOMBREP01").Value) + "|" + XRazonSoc + "|" + XTelefono + "|" + XFechaOrden + "|" + txtSerie.Text
            ' Here Col10 holds the computed fraction, while the later queries put the raw quantity
            ' text in Col10.
            dgvRpt.DataSource = LORLEREL.ToArray()
            rptAgrupadoPorMP(XDataset)

            '-- Nuevo
            Dim XRango As Byte = 0
            Dim XPeriodo As String = ""
            Dim XMinimo As String = ""
            Dim XMaximo As String = ""
            Dim XObservaciones As String = ""

            Dim XId As Integer = grdPartidas.CurrentRow.Cells("IDPRODU01").Value
            ' Takes the structure row for this product and mold whose PADRE is '0'; the weights
            ' are read only inside the If block.
            Dim RsDato As DataTable = ICLSDevuelveDts.DevuelveDTS("PESO_U, PESO_C, RANGO, RH", "ESTRUC_PRODUCTO", "WHERE IDPRODU01=" & XId & " AND PADRE = '0' AND ID_MOLDE=" & XCodigoMolde).Tables(0)
            If RsDato.Rows.Count >= 1 Then
                Dim XPeso As Integer = RsDato.Rows(0)("PESO_U")
                Dim XPesoC As Integer = RsDato.Rows(0)("PESO_C")
            End If

            Dim XCve As String = CStr(grdPartidas.CurrentRow.Cells("CODIGO").Value)
            ' Unlike the first query, this one matches by item code and the scaled quantity
            ' instead of order and folio, so lines of other orders with the same code and amount
            ' also qualify.
            Dim querty = From OrdenProd In dttPlaneaProd
                   Join Productos In dttProductos
                    On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01")
                   Join UMEDIDA In DTTM26
                     On OrdenProd("UNIDAD") Equals UMEDIDA("CIDUNIDAD")
                   Where Mid(OrdenProd("CFECHAEX01"), 3, 2) & "-" & Mid(OrdenProd("CFECHAEX01"), 1, 2) &
                   "-" & Mid(OrdenProd("CFECHAEX01"), 5, 6) = XFechaOrden _
                     And OrdenProd("Concepto") = XConcepto _
                     And OrdenProd("CODIGO") = XCve _
                     And CSng(OrdenProd("CANTIDAD")) = CSng(XnCantidad)
                   Order By OrdenProd("SECCION")
                   Select Col1 = XParamsLote _
                   , Col2 = Trim(OrdenProd("CLOTE01")) _
                   , Col3 = Trim(cboMaquina.Text) _
                   , Col4 = grdPartidas.CurrentRow.Cells("CCODIGOP01").Value _
                   , Col5 = grdPartidas.CurrentRow.Cells("CNOMBREP01").Value _
                   , Col6 = XCodigo _
                   , Col7 = Trim(cboOrdenP.SelectedValue) _
                   , Col8 = XFechaI _
                   , Col9 = XFechaF _
                   , Col10 = txtCantidadP.Text _
                   , Col11 = UMEDIDA("CDESCRIPCION01")
            Dim LORLEREL2 = querty.ToArray()

            If LORLEREL2.Count >= 1 Then

                For Each rsg In LORLEREL2
                    ' Col11 is the unit description converted to Integer, so a non-numeric
                    ' description throws into the Catch; when several rows have value 3, the last
                    ' one sets the fields.
                    Dim ubicacion As Integer = Trim(rsg.Col11)
                    If ubicacion = 3 Then
                        XPeriodo = Trim(rsg.Col10)
                        XMinimo = Trim(rsg.Col1)
                        XMaximo = Trim(rsg.Col2)
                        XObservaciones = rsg.Col4
                        XRango = 3
                    End If
                Next

            End If

            ' Runs only when a unit value of 3 was found; it compares CANTIDAD to the quantity as
            ' an exact Double rather than at single precision, and Distinct drops repeated
            ' projected rows.
            If XRango = 3 Then
                Dim querty2 = From OrdenProd In dttPlaneaProd
                   Join Productos In dttProductos
                    On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01")
                   Join UMEDIDA In DTTM26
                     On OrdenProd("UNIDAD") Equals UMEDIDA("CIDUNIDAD")
                   Where Mid(OrdenProd("CFECHAEX01"), 3, 2) & "-" & Mid(OrdenProd("CFECHAEX01"), 1, 2) &
                   "-" & Mid(OrdenProd("CFECHAEX01"), 5, 6) = XFechaOrden _
                     And OrdenProd("Concepto") = XConcepto _
                     And OrdenProd("CODIGO") = XCve _
                     And OrdenProd("CANTIDAD") = XnCantidad
                   Order By "IDENT"
                   Select Col1 = XParamsLote _
                     , Col2 = Trim(OrdenProd("CLOTE01")) _
                     , Col3 = Trim(cboMaquina.Text) _
                     , Col4 = grdPartidas.CurrentRow.Cells("CCODIGOP01").Value _
                     , Col5 = grdPartidas.CurrentRow.Cells("CNOMBREP01").Value _
                     , Col6 = XCodigo _
                     , Col7 = Trim(cboOrdenP.SelectedValue) _
                     , Col8 = XFechaI _
                     , Col9 = XFechaF _
                     , Col10 = txtCantidadP.Text _
                     , Col11 = UMEDIDA("CDESCRIPCION01")
                   Distinct
                Dim LORLEREL4 = querty2.ToArray()

            End If
        Catch ex As Exception
            ' Any failure above, such as a bad conversion, an out-of-range Substring or a missing
            ' selection, ends the handler with the exception text and skips the remaining steps.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
