' Handles three menu commands that print production reports for the order selected in cboOrdenP
' and the row selected in grdPartidas: a components report grouped by raw material, and two label
' layouts. Both flows stop unless SelOrden returns True, then read several columns of the selected
' order by switching cboOrdenP.ValueMember between reads. They look up the customer by folio, with
' a query chosen by OdbConnection.sTipoSistema and by whether the text after the last '>' of the
' order value is "OP". They then pass a '|' delimited string to a report routine. Any exception is
' shown only as a message box.
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    Private Sub TsmAgrupadoComponentes_Click(sender As Object, e As EventArgs) Handles TsmAgrupadoComponentes.Click
        Try
            Dim fecha As String
            Dim FechaTurnoI As String
            Dim Turno As String
            Dim strRpt As String
            Dim cFolio As Integer
            Dim cCodcteProv As Integer
            Dim Lote As String
            Dim RazonSocial As String = ""
            Dim Direccion As String = ""
            Dim Producto As String = ""
            Dim DescripcionP As String = ""
            Dim PCliente As String = Trim(FrmPrincipal.PNomEmpresa)
            Dim serieDoc As String
            Dim prefOR_OP As String
            Dim prefMP_OP As String
            Dim CodigoM03 As String
            Dim CodigoProducto As String
            Dim PCantidad As Double

            serieDoc = txtSerieDoc.Text.Trim

            If Not Me.SelOrden Then Exit Sub

            cboOrdenP.ValueMember = "LOTE"
            Lote = "*" & Trim(cboOrdenP.SelectedValue) & "*"

            prefOR_OP = Trim(cboOrdenP.SelectedValue)
            ' Keeps the text after the last '>', e.g. "ABC>OP" gives "OP"; with no '>' LastIndexOf
            ' returns -1, so the whole value is kept.
            prefOR_OP = prefOR_OP.Substring(prefOR_OP.LastIndexOf(">") + 1)
            prefMP_OP = Trim(cboOrdenP.SelectedValue)

            ' Example: "ABCDEFGHMP_1" has its underscore at index 10, so Substring(8, 2) gives
            ' "MP".
            If prefMP_OP.Contains("_") Then
                ' Reads from position 8 up to the first underscore. If the value is too short,
                ' the exception reaches the Catch and is only shown as a message.
                prefMP_OP = prefMP_OP.Substring(8, prefMP_OP.IndexOf("_") - 8)
            End If

            ' Each ValueMember change makes SelectedValue return a different column of the same
            ' selected item, so every read must follow its own ValueMember assignment.
            cboOrdenP.ValueMember = "CFECHAEX01"
            fecha = cboOrdenP.SelectedValue
            cboOrdenP.ValueMember = "ORDEN"
            cFolio = cboOrdenP.SelectedValue

            Dim ClaveMaq As String
            cboMaquina.ValueMember = "CLAVE_MAQ"
            ClaveMaq = Trim(cboMaquina.SelectedValue)

            Dim CodigoMolde As Integer
            cboMolde.ValueMember = "ID_MOLDE"
            CodigoMolde = cboMolde.SelectedValue

            Dim CodigoMolde1 As String
            cboMolde.ValueMember = "CODIGO_MO"
            CodigoMolde1 = Trim(cboMolde.SelectedValue)

            CodigoM03 = Trim(grdPartidas.CurrentRow.Cells("CODIGO").Value)
            CodigoProducto = Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)

            FechaTurnoI = dtpFechaI.Value & "  T" & txtTurnoI.Text
            Turno = dtpFechaF.Value & "  T" & txtTurnoF.Text

            Dim DttClientes As DataTable

            ''''''''''''''''''''Determina Cliente Orden Produccion/Licitacion'''''''''''''''''''''''''''''''

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If prefOR_OP <> "OP" Then
                    ' Every branch aliases its columns to CRAZONSO01, CTEXTOEX01 and CIDCLIEN01,
                    ' so the reads below work for any system. The non-OP queries return an empty
                    ' CTEXTOEX01, which leaves Direccion blank. This call passes a fourth argument
                    ' of 1 and takes Tables(0), while the other calls take Tables(2).
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01,'' as CTEXTOEX01,CIDCLIEN01", "transacciodocto INNER JOIN mgw10002 ON transacciodocto.codcteprov=mgw10002.ccodigoc01", "WHERE folio=" & cFolio & " AND concep='OP'", 1).Tables(0)
                Else
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01, CTEXTOEX01, CIDCLIEN01", "MGW10008", "WHERE CFOLIO=" & cFolio & " AND CIDCONCE01=2").Tables(2)
                End If
            Else
                If prefOR_OP <> "OP" Then
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,'' as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "transacciodocto inner join admClientes on transacciodocto.codcteprov=admClientes.CCODIGOCLIENTE", "where folio=" & cFolio & " and concep='OP'").Tables(2)
                Else
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,CTEXTOEXTRA1 as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "admDocumentos", "WHERE CFOLIO=" & cFolio & " AND CIDCONCEPTODOCUMENTO=2").Tables(2)
                End If
            End If

            ' With no matching row, RazonSocial and Direccion stay "" and cCodcteProv stays 0.
            If DttClientes.Rows.Count >= 1 Then
                RazonSocial = Trim(DttClientes.Rows(0).Item("CRAZONSO01"))
                Direccion = Trim(DttClientes.Rows(0).Item("CTEXTOEX01"))
                cCodcteProv = DttClientes.Rows(0).Item("CIDCLIEN01")
            End If
            ' Stops one row short of the last grid row. Later rows with PADRE "0" overwrite
            ' earlier ones, so the last such row wins.
            For i As Integer = 0 To grdPartidas.Rows.Count - 2
                If grdPartidas.Rows(i).Cells("PADRE").Value = "0" Then
                    Producto = Trim(grdPartidas.Rows(i).Cells("CCODIGOP01").Value)
                    DescripcionP = Trim(grdPartidas.Rows(i).Cells("CNOMBREP01").Value)

                End If
            Next
            ' Works out to txtCantidadP divided by TxtTotal, e.g. 250 and 1000 give 25 / 100 =
            ' 0.25. Non-numeric text throws into the Catch. A zero total does not throw but gives
            ' a non-finite factor.
            PCantidad = (txtCantidadP.Text * 100 / TxtTotal.Text) / 100

            ' The inner joins drop plan rows that have no matching product or unit. Only plan rows
            ' whose CTEXTOEX01 equals the current row's product code are kept, sorted by SECCION.
            ' Each quantity is scaled by PCantidad, e.g. GRMJRS 40 × 0.25 = 10.
            Dim QProductosOrdProd = (From OrdenProd In dttPlaneaProd Join Productos In dttProductos On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01")
                                     Join UMEDIDA In DTTM26 On OrdenProd("UNIDAD") Equals UMEDIDA("CIDUNIDAD")
                                     Where OrdenProd.Item("CTEXTOEX01") = CodigoProducto
                                     Order By OrdenProd.Item("SECCION")
                                     Select CCódigoProducto = CodigoProducto, SerieProducto = serieDoc, CCodigoInsumo = Productos.Item("CCODIGOP01"), DescripciónInsumo = Productos.Item("CNOMBREP01"),
                                            PrefijoMP = prefMP_OP, CantidadProducto = OrdenProd.Item("GRMJRS") * PCantidad, Unidad = Trim(UMEDIDA.Item("CIDUNIDAD")), ODprdHtra = OrdenProd.Item("HRS"), ODprdGrmj = OrdenProd.Item("GRMJRS"), TestDepstIpo = Productos.Item("CDESTINO01"), Seccion = OrdenProd.Item("SECCION")).ToArray

            ' Eight fields in a fixed order: company, lot wrapped in asterisks, product code,
            ' product name, customer, address, date, series.
            strRpt = PCliente & "|" & Lote & "|" & Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value) & "|" & Trim(grdPartidas.CurrentRow.Cells("CNOMBREP01").Value) & "|" & RazonSocial & "|" & Direccion & "|" & fecha & "|" & txtSerie.Text

            ' The grid is bound before the report routine runs.
            dgvRpt.DataSource = QProductosOrdProd.ToArray
            rptAgrupadoPorMP(strRpt)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TsmEtiquetasDeProductos_Click(sender As Object, e As EventArgs) Handles TsmEtiquetasDeProductos.Click
        ' This name matters only in the comparison inside imprimeEtiquetas, which picks
        ' rptEtiqueta3.
        Dim FRptEti03 As String = "rpt Eti 03.rdlc"
        Call imprimeEtiquetas(FRptEti03)
    End Sub

    Private Sub TsmEtiqueta_Click(sender As Object, e As EventArgs) Handles TsmEtiqueta.Click
        ' Any name other than exactly "rpt Eti 03.rdlc" sends imprimeEtiquetas to rptEtiqueta4.
        Dim FRptEti04 As String = "rpt Eti 04.rdlc"
        Call imprimeEtiquetas(FRptEti04)
    End Sub
    ''' <summary>
    ''' Checks that the current grid row is selected and planned, loads customer text fields for the
    ''' order's folio, and passes a nine-field string to one of two label routines.
    ''' </summary>
    Private Sub imprimeEtiquetas(ByRef Reporte As String)
        Dim CpConta As String
        Dim sDatosEtiqueta As String
        Dim cFolio As Integer
        Dim RazonSocial As String
        Dim Direccion As String
        Dim nUnidad As String
        Dim Almacen As String
        Dim producto As String
        Dim prefOR_OP As String

        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                CpConta = FrmPrincipal.PRutaEmpresa
            Else
                CpConta = OdbConnection.StrRutaDatos2
            End If
            RazonSocial = ""
            Direccion = ""
            nUnidad = ""
            Almacen = ""
            producto = ""

            If Not Me.SelOrden Then Exit Sub

            Dim oRow As Integer
            ' The Boolean is stored as an Integer: True becomes -1 and False becomes 0, so the
            ' test below stops only when the current row is not selected. A missing CurrentRow
            ' throws into the Catch.
            oRow = grdPartidas.CurrentRow.Selected

            prefOR_OP = Trim(cboOrdenP.SelectedValue)
            prefOR_OP = prefOR_OP.Substring(prefOR_OP.LastIndexOf(">") + 1)

            If oRow = 0 Then
                MessageBox.Show("Seleccione una Orden/Producto planeado", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Rows whose ASIGNA_T is False are rejected before any database query runs.
            If grdPartidas.CurrentRow.Cells("ASIGNA_T").Value = False Then
                MessageBox.Show("La Orden/Producto no esta planeada", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim DttClientes As DataTable
            Dim Lote As String
            cboOrdenP.ValueMember = "LOTE"
            Lote = Trim(cboOrdenP.SelectedValue)
            cboOrdenP.ValueMember = "ORDEN"
            cFolio = cboOrdenP.SelectedValue

            ' The third branch covers every other system value. It ignores the OP/non-OP split and
            ' always takes Tables(0).
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If prefOR_OP <> "OP" Then
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01,'' as CTEXTOEX01,CIDCLIEN01,'' as CTEXTOEX03,'' as CTEXTOEX02", "transacciodocto inner join mgw10002 ON transacciodocto.codcteprov=mgw10002.ccodigoc01", "WHERE folio=" & cFolio & " AND concep='OP'", 1).Tables(0)
                Else
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01, CTEXTOEX01, CIDCLIEN01,CTEXTOEX03,CTEXTOEX02", "MGW10008", "WHERE CFOLIO=" & cFolio & " AND CIDCONCE01=2").Tables(2)
                End If
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                If prefOR_OP <> "OP" Then
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,' ' as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01,'' as CTEXTOEX03,'' as CTEXTOEX02", "transacciodocto inner join admClientes on transacciodocto.codcteprov=admClientes.CCODIGOCLIENTE", "where folio=" & cFolio & " and concep='OP'").Tables(2)
                Else
                    DttClientes = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,CTEXTOEXTRA1 as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01,CTEXTOEXTRA3 as CTEXTOEX03,CTEXTOEXTRA2 as CTEXTOEX02", "admDocumentos", "WHERE CFOLIO=" & cFolio & " AND CIDCONCEPTODOCUMENTO=2").Tables(2)
                End If
            Else
                DttClientes = ICLSDevuelveDts.DevuelveDTS("OfficialName as CRAZONSO01,'' CTEXTOEX01,orgBusinessEntity.BusinessEntityID as CIDCLIEN01,'' CTEXTOEX03,'' CTEXTOEX02", "docDocument M8 inner join orgBusinessEntity on M8.BusinessEntityID=orgBusinessEntity.BusinessEntityID", "where DocumentTypeID=40 and ModuleID=967 and OwnedBusinessEntityID=1 and FOLIO=" & cFolio).Tables(0)
            End If

            ' Direccion and producto are both filled from CTEXTOEX01. With no rows, all five stay
            ' "".
            If DttClientes.Rows.Count >= 1 Then
                RazonSocial = Trim(DttClientes.Rows(0).Item("CRAZONSO01"))
                Direccion = Trim(DttClientes.Rows(0).Item("CTEXTOEX01"))
                nUnidad = Trim(DttClientes.Rows(0).Item("CTEXTOEX03"))
                Almacen = Trim(DttClientes.Rows(0).Item("CTEXTOEX02"))
                producto = Trim(DttClientes.Rows(0).Item("CTEXTOEX01"))
            End If

            ' Field order: customer, product name, CIMPORTE01, lot without asterisks, address,
            ' product code, nUnidad, Almacen, producto.
            sDatosEtiqueta = RazonSocial & "|" & Trim(grdPartidas.CurrentRow.Cells("CNOMBREP01").Value) & "|" & grdPartidas.CurrentRow.Cells("CIMPORTE01").Value & "|" & Lote & "|" & Direccion & "|" & Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value) & "|" & nUnidad & "|" & Almacen & "|" & producto


            ' The comparison is exact and case-sensitive, so only "rpt Eti 03.rdlc" reaches
            ' rptEtiqueta3.
            If Reporte = "rpt Eti 03.rdlc" Then
                Call rptEtiqueta3(sDatosEtiqueta)
            Else
                Call rptEtiqueta4(sDatosEtiqueta)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
