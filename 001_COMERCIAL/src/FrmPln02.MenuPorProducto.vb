' Builds a production report for the planned order/product selected in grdPartidas. The handler
' reads the order, mold and machine from their combo boxes, then looks up the customer in the
' document tables of the configured system type and the weights in ESTRUC_PRODUCTO. It joins the
' form's planning tables into report rows and packs the header data into one pipe-delimited
' string. The rows are bound to dgvRpt first, and then the string is passed to rptPorProducto; any
' exception ends as a message box.
Imports System.Data.SqlClient 'Necesario para concexion 
Imports Comercial.Funciones

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    Private Sub TsmPorProducto_Click(sender As Object, e As EventArgs) Handles TsmPorProducto.Click

        Try
            Dim Cliente As Integer
            Dim PesoU As Double, PesoT As Double, RangoE As Double, RH As Double
            Dim Razon As String, Direccion As String

            Razon = ""
            Direccion = ""

            Dim Nombre As String = Trim(FrmPrincipal.PNomEmpresa)
            Dim SerieDocumento As String

            SerieDocumento = txtSerieDoc.Text.Trim
            ' A zero from SelOrden stops the handler before any selection check or lookup.
            If SelOrden() = 0 Then
                Exit Sub
            End If

            ' The Boolean Selected is stored in an Integer (True becomes -1, False 0), so
            ' comparing it with False still tells whether the row is selected.
            Dim iResp As Integer = grdPartidas.CurrentRow.Selected
            If iResp = False Then
                MessageBox.Show("Seleccione una Orden/Producto planeado", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Only rows with ASIGNA_T set go on; the query below also filters on ASIGNA_T = 1.
            If grdPartidas.CurrentRow.Cells("ASIGNA_T").Value = False Then
                MessageBox.Show("La Orden/Producto no esta planeada", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If

            '//////////////////For por producto 
            Dim CBoValue As String
            Dim OrdenPlanBase As String
            Dim OrdenPlan As String

            ' ValueMember is switched before each read so one selected item yields several
            ' columns; each read depends on the assignment just before it, so reordering these
            ' pairs would read the wrong column.
            cboOrdenP.ValueMember = "LOTE"
            ' The lot is wrapped in asterisks, e.g. "L12_2" becomes "*L12_2*", and goes to the
            ' header string unchanged.
            OrdenPlanBase = "*" + Trim(CStr(cboOrdenP.SelectedValue)) + "*"

            CBoValue = Trim(CStr(cboOrdenP.SelectedValue))
            OrdenPlan = Trim(CStr(cboOrdenP.SelectedValue))

            ' Only the part before the first underscore is kept, e.g. "L12_2" gives "L12".
            If OrdenPlan.Contains("_") Then
                OrdenPlan = OrdenPlan.Substring(0, OrdenPlan.IndexOf("_"))
            End If

            cboOrdenP.ValueMember = "CFECHAEX01"
            Dim FechaOp As String = CStr(cboOrdenP.SelectedValue)

            cboOrdenP.ValueMember = "ORDEN"
            Dim OrdenNum As Integer = CInt(cboOrdenP.SelectedValue)

            cboMolde.ValueMember = "N_CAV"
            Dim Cavidades As Integer = CInt(cboMolde.SelectedValue)

            cboMolde.ValueMember = "ID_MOLDE"
            Dim Molde As Integer = CInt(cboMolde.SelectedValue)

            cboMolde.ValueMember = "CODIGO_MO"
            Dim Codigo As String = Trim(CStr(cboMolde.SelectedValue))

            cboMaquina.ValueMember = "CICLO"
            Dim CICLO As Double = CDbl(cboMaquina.SelectedValue)

            cboMaquina.ValueMember = "CLAVE_MAQ"
            Dim MaquinaRut As String = Trim(CStr(cboMaquina.SelectedValue))

            Dim Codigo1 As String = Trim(CStr(grdPartidas.CurrentRow.Cells("CODIGO").Value))

            ' The text from three characters after the last ">" is kept, e.g. "a>  OP" gives "OP";
            ' with no ">" the first two characters are dropped, and a string too short throws,
            ' which the Catch reports.
            CBoValue = CBoValue.Substring(CBoValue.LastIndexOf(">") + 3) 'Quitamos los < > del string

            ' Each schedule text is the picker date, two spaces, "T" and the shift number.
            Dim horarioMaquinaI As String = dtpFechaI.Value & "  T" & txtTurnoI.Text
            Dim horarioMaquinaF As String = dtpFechaF.Value & "  T" & txtTurnoF.Text

            'Encontramos el cliente   
            Dim IDPRODUCS As Integer = CInt(grdPartidas.CurrentRow.Cells("IDPRODU01").Value)

            Dim DTTD As DataTable
            ' Both branches alias their columns to CRAZONSO01, CTEXTOEX01 and CIDCLIEN01, so the
            ' reading code below works for either system; "OP" orders come from transacciodocto
            ' with an empty CTEXTOEX01.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If CBoValue = "OP" Then
                    DTTD = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01,'' as CTEXTOEX01,CIDCLIEN01", "transacciodocto inner join mgw10002 ON transacciodocto.codcteprov=mgw10002.ccodigoc01", "WHERE folio=" & OrdenNum & " AND concep='OP'", 0).Tables(0)
                Else
                    DTTD = ICLSDevuelveDts.DevuelveDTS("CRAZONSO01, CTEXTOEX01, CIDCLIEN01", "MGW10008", "WHERE CFOLIO=" & OrdenNum & " AND CIDCONCE01=2", 28).Tables(0)
                End If

            Else
                If CBoValue = "OP" Then
                    DTTD = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,'' as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "transacciodocto inner join admClientes on transacciodocto.codcteprov=admClientes.CCODIGOCLIENTE", "where folio=" & OrdenNum & " and concep='OP'", 8).Tables(0)
                Else
                    DTTD = ICLSDevuelveDts.DevuelveDTS("CRAZONSOCIAL as CRAZONSO01,CTEXTOEXTRA1 as CTEXTOEX01,CIDCLIENTEPROVEEDOR as CIDCLIEN01", "admDocumentos", "WHERE CFOLIO=" & OrdenNum & " AND CIDCONCEPTODOCUMENTO=2", 57).Tables(0)
                End If
            End If

            ' With no matching document, Razon and Direccion stay empty strings in the report.
            If DTTD.Rows.Count > 0 Then
                Razon = Trim(CStr(DTTD.Rows(0).Item("CRAZONSO01")))
                Direccion = Trim(CStr(DTTD.Rows(0).Item("CTEXTOEX01")))
                Cliente = CInt(DTTD.Rows(0).Item("CIDCLIEN01"))
            End If

            ' Weights come from the first ESTRUC_PRODUCTO row for this product and mold with PADRE
            ' '0'; with no row they stay 0.
            Dim DtPesos As DataTable = ICLSDevuelveDts.DevuelveDTS("PESO_U, PESO_C, RANGO, RH", "ESTRUC_PRODUCTO", "WHERE IDPRODU01=" & IDPRODUCS & " AND PADRE = '0' AND ID_MOLDE=" & Molde, 32).Tables(0)
            If DtPesos.Rows.Count > 0 Then
                PesoU = CDbl(DtPesos.Rows(0).Item("PESO_U"))
                PesoT = CDbl(DtPesos.Rows(0).Item("PESO_C"))
                RangoE = CDbl(DtPesos.Rows(0).Item("RANGO"))
                RH = CDbl(DtPesos.Rows(0).Item("RH"))
            End If

            Dim Total As Decimal = 0
            Dim CantidadP As Double

            ' This is the share of the planned quantity in the total: 250 and 1000 give
            ' 250*100/1000 = 25, then 0.25. A total of 0 yields an infinite Double instead of an
            ' error, while non-numeric text throws.
            CantidadP = CDbl(txtCantidadP.Text * 100 / TxtTotal.Text) / 100

            ' Every row carries the same serie, order, quantity share and txtSerie text; only
            ' PROCESO differs, in SECCION order.
            Dim dttReporte = (From OrdenProd In dttPlaneaProd Join Productos In dttProductos On OrdenProd("IDPRODU01") Equals Productos("CIDPRODU01")
                              Join UMEDIDA In DTTM26 On OrdenProd("UNIDAD") Equals UMEDIDA("CIDUNIDAD")
                              Where OrdenProd("ASIGNA_T") = 1 AndAlso OrdenProd("CODIGO") = Codigo1
                              Order By OrdenProd("SECCION")
                              Select Serie = SerieDocumento,
                                      Orden = OrdenPlan,
                                      MEDIDAE = OrdenProd("PROCESO"),
                                      Cantidad = CStr(CantidadP),
                                      Rango = txtSerie.Text)

            Dim Reporte As String

            ' Fields are positional, 23 in all, with Total always 0; adding or removing one, or a
            ' "|" inside any value, shifts every field after it.
            Reporte = Nombre _
                        & "|" _
                        & OrdenPlanBase _
                        & "|" _
                        & Trim(grdPartidas.CurrentRow.Cells("CCODIGOP01").Value) _
                        & "|" _
                        & Trim(grdPartidas.CurrentRow.Cells("CNOMBREP01").Value) _
                        & "|" _
                        & Razon _
                        & "|" _
                        & Direccion _
                        & "|" _
                        & FechaOp _
                        & "|" _
                        & txtCantidadP.Text _
                        & "|" _
                        & Total _
                        & "|" _
                        & horarioMaquinaI _
                        & "|" _
                        & horarioMaquinaF _
                        & "|" _
                        & grdPartidas.CurrentRow.Cells("PROCESO").Value _
                        & "|" _
                        & grdPartidas.CurrentRow.Cells("CTEXTOEX01").Value _
                        & "|" _
                        & grdPartidas.CurrentRow.Cells("CIMPORTE01").Value _
                        & "|" _
                        & PesoU _
                        & "|" _
                        & PesoT _
                        & "|" _
                        & RH _
                        & "|" _
                        & MaquinaRut _
                        & "|" _
                        & Codigo _
                        & "|" _
                        & Cavidades _
                        & "|" _
                        & CICLO _
                        & "|" _
                        & grdPartidas.CurrentRow.Cells("DURHORAS").Value _
                        & "|" _
                        & txtSerie.Text
            ' ToArray runs the query once so the grid binds to a fixed array.
            dgvRpt.DataSource = dttReporte.ToArray
            rptPorProducto(Reporte)
        Catch ex As Exception
            ' Database, conversion and selection errors all end here with only their message
            ' shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
