' Fills two start/end pickers on the form, one for production orders and one for products. Each
' method builds SQL for whichever system OdbConnection.sTipoSistema names and runs it through
' iclsDevuelveDts.DevuelveDTS. It passes the resulting table to ICLSConfiguraControl.BuscaF3, with
' the textbox text placed in OdbConnection.sTextoF3 beforehand. It then reads the choice back from
' FrmGen002_Busquedas.GCodigo and GDescripcion. The end queries filter on the start choice,
' iInicio for orders and txtProdIni.Text for products, so picking the start first narrows the end
' list.
Imports System.Data.SqlClient
Imports Conexion

Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    Private Sub catOrden(ByVal tipo As String)
        Try
            Dim mes As String
            ' Pads the month to two digits. SelectedIndex 2 gives 3, which becomes "03";
            ' SelectedIndex 10 gives "11" unchanged. The & operator binds looser than +, so the
            ' sum is formed before the "0" is prefixed.
            If cmbMes2.SelectedIndex + 1 < 10 Then
                mes = "0" & cmbMes2.SelectedIndex + 1
            Else
                mes = cmbMes2.SelectedIndex + 1
            End If
            Dim DTOrdenc As DataTable = Nothing
            Dim DTOrdenc1 As DataTable = Nothing

            ' The AdminPAQ branch writes dates as {^yyyy/mm/dd} literals and uses IIF. The range
            ' runs from day 1 to Date.DaysInMonth, so February 2024 gives {^2024/02/01} to
            ' {^2024/02/29}.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If tipo = "inicio" Then
                    ' Top-level plan rows (padre='0') are joined to documents of kind 2 when
                    ' tipodoc is 'P'. descripcion joins orden and folio, then "->", then tipodoc,
                    ' adding "_" and seriedoc only when seriedoc is not empty.
                    DTOrdenc = iclsDevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion PP inner join mgw10008 M08 on PP.orden=M08.CFOLIO and PP.tipodoc='P'", "where padre='0' and M08.CIDDOCUM02=2  and CFECHA between {^" & nudAnio2.Value & "/" & mes & "/01} and {^" & nudAnio2.Value & "/" & mes & "/" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "}").Tables(0)
                    ' Second source: plan rows with tipodoc 'OP' matched to transactions with
                    ' concept 'OP'. The transaction fecha is text, so ctod turns it into a date
                    ' before the month range applies.
                    DTOrdenc1 = iclsDevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion PP inner join transacciodocto TD  on PP.orden=TD.FOLIO and PP.tipodoc='OP'", "where padre='0' and TD.concep='OP' and  ctod(fecha) between {^" & nudAnio2.Value & "/" & mes & "/01} and {^" & nudAnio2.Value & "/" & mes & "/" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "}").Tables(0)
                Else
                    ' The end list repeats the start queries with orden >= iInicio, so it only
                    ' offers orders at or after the chosen start.
                    DTOrdenc = iclsDevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion PP inner join mgw10008 M08 on PP.orden=M08.CFOLIO and PP.tipodoc='P'", "where padre='0' and M08.CIDDOCUM02=2  and CFECHA between {^" & nudAnio2.Value & "/" & mes & "/01} and {^" & nudAnio2.Value & "/" & mes & "/" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "}  and orden >=" & iInicio).Tables(0)
                    DTOrdenc1 = iclsDevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion PP inner join transacciodocto TD  on PP.orden=TD.FOLIO and PP.tipodoc='OP'", "where padre='0' and TD.concep='OP' and  ctod(fecha) between {^" & nudAnio2.Value & "/" & mes & "/01} and {^" & nudAnio2.Value & "/" & mes & "/" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "} and orden >=" & iInicio).Tables(0)
                End If
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' The SQL Server branch compares dates as 'yyyymmdd' strings, for example
                ' '20240301' to '20240331'. The CASE treats a NULL seriedoc the same as an empty
                ' one.
                If tipo = "inicio" Then
                    DTOrdenc = iclsDevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion PP inner join admDocumentos M08  on PP.orden=M08.CFOLIO and PP.tipodoc='P'", "where padre='0' and M08.CIDDOCUMENTODE=2  and CFECHA between '" & nudAnio2.Value & "" & mes & "01' and '" & nudAnio2.Value & "" & mes & "" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "'").Tables(0)
                    ' CONVERT with style 103 reads TD.fecha as dd/mm/yyyy text.
                    DTOrdenc1 = iclsDevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion PP inner join transacciodocto TD  on PP.orden=TD.FOLIO and PP.tipodoc='OP'", "where padre='0' and TD.concep='OP' and  CONVERT(date,TD.fecha,103) between '" & nudAnio2.Value & "" & mes & "01' and '" & nudAnio2.Value & "" & mes & "" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "'").Tables(0)
                Else
                    DTOrdenc = iclsDevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion PP inner join admDocumentos M08  on PP.orden=M08.CFOLIO and PP.tipodoc='P'", "where padre='0' and M08.CIDDOCUMENTODE=2  and CFECHA between '" & nudAnio2.Value & "" & mes & "01' and '" & nudAnio2.Value & "" & mes & "" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "' and orden >=" & iInicio).Tables(0)
                    DTOrdenc1 = iclsDevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion PP inner join transacciodocto TD  on PP.orden=TD.FOLIO and PP.tipodoc='OP'", "where padre='0' and TD.concep='OP' and  CONVERT(date,TD.fecha,103) between '" & nudAnio2.Value & "" & mes & "01' and '" & nudAnio2.Value & "" & mes & "" & Date.DaysInMonth(Convert.ToInt32(nudAnio2.Value), cmbMes2.SelectedIndex + 1) & "' and orden >=" & iInicio).Tables(0)
                End If
            Else
                ' This branch only sets the shared G* fields. It limits orgProduct to products
                ' with ProductTypeID 2 whose DiscontinuedOn is NULL or not yet past.
                OdbConnection.GCampo1 = "ProductKey"
                OdbConnection.GCampo2 = "ProductName"
                OdbConnection.GCampo3 = "ProductID"
                OdbConnection.Gtabla = "orgProduct"
                OdbConnection.GCondicion = "Where (DiscontinuedOn IS NULL or DiscontinuedOn >= GETDATE()) and ProductTypeID = 2 and "
            End If

            ' Both result sets share the codigo, descripcion and identificador columns, so Merge
            ' appends document rows and OP transaction rows into one list. Sorting the DefaultView
            ' alone leaves the rows in place, so ToTable copies them out in codigo order before
            ' the lookup sees them. The third system type builds no table: its lookup reads the
            ' G* fields set above.
            If DTOrdenc IsNot Nothing Then
                DTOrdenc.Merge(DTOrdenc1)
                DTOrdenc.DefaultView.Sort = "codigo asc"
                DTOrdenc = DTOrdenc.DefaultView.ToTable
            End If
            ' sTextoF3 carries the typed text into the lookup. It is reset to "" right after
            ' BuscaF3 so later lookups do not inherit it.
            If tipo = "inicio" Then
                OdbConnection.sTextoF3 = txtOrdIni.Text
            Else
                OdbConnection.sTextoF3 = txtOrdFin.Text
            End If
            If tipo = "inicio" Then
                ICLSConfiguraControl.BuscaF3(txtOrdIni, Keys.F3, 3, DTOrdenc)
                OdbConnection.sTextoF3 = ""
                ' The textbox shows the description, while the bound keeps GCodigo, the orden
                ' value. An empty description leaves the previous iInicio in place.
                txtOrdIni.Text = FrmGen002_Busquedas.GDescripcion
                If txtOrdIni.Text <> "" Then
                    iInicio = FrmGen002_Busquedas.GCodigo
                End If
            Else
                ICLSConfiguraControl.BuscaF3(txtOrdFin, Keys.F3, 2, DTOrdenc)
                OdbConnection.sTextoF3 = ""
                txtOrdFin.Text = FrmGen002_Busquedas.GDescripcion
                ' Same rule for the end bound: iFinal changes only when a description came back.
                If txtOrdFin.Text <> "" Then
                    iFinal = FrmGen002_Busquedas.GCodigo
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a query error, is only shown to the user. Bounds not yet
            ' reassigned keep their old values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists top-level products (EP.padre='0') that appear in estruc_producto. IIf chooses the
    ''' AdminPAQ column and table names, and every other system type uses the admProductos names.
    ''' </summary>
    Private Sub catProd(ByVal sTipo As String)
        Try
            Dim DTProducto As DataTable

            If sTipo = "inicio" Then
                DTProducto = iclsDevuelveDts.DevuelveDTS(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01 codigo,cnombrep01 descripcion,cidprodu01 identificador", "CCODIGOPRODUCTO codigo,CNOMBREPRODUCTO descripcion,CIDPRODUCTO identificador"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005 M05 INNER JOIN estruc_producto EP on M05.cidprodu01=EP.idprodu01", "admProductos M05 inner join estruc_producto EP on M05.CIDPRODUCTO=EP.idprodu01"), "WHERE EP.padre='0' ORDER BY " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto")).Tables(0)

            Else
                ' An end lookup needs a start code, because its query filters on it.
                If txtProdIni.Text = "" Then
                    MsgBox("Debe de introducir el código de producto inicial")
                    Exit Sub
                End If
                ' Single quotes are doubled, so O'Neil becomes O''Neil inside the literal. The >=
                ' comparison is on text, so a start of "B10" also lists "B2" but not "B1".
                DTProducto = iclsDevuelveDts.DevuelveDTS(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01 codigo,cnombrep01 descripcion,cidprodu01 identificador", "CCODIGOPRODUCTO codigo,CNOMBREPRODUCTO descripcion,CIDPRODUCTO identificador"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005 M05 INNER JOIN estruc_producto EP on M05.cidprodu01=EP.idprodu01", "admProductos M05 inner join estruc_producto EP on M05.CIDPRODUCTO=EP.idprodu01"), "WHERE EP.padre='0' " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "and ccodigop01>='" & txtProdIni.Text.Replace("'", "''") & "' ORDER BY ccodigop01", "and ccodigoproducto>='" & txtProdIni.Text.Replace("'", "''") & "' ORDER BY ccodigoproducto")).Tables(0)
            End If

            If sTipo = "inicio" Then
                OdbConnection.sTextoF3 = txtProdIni.Text
            Else
                OdbConnection.sTextoF3 = txtProdFin.Text
            End If

            If sTipo = "inicio" Then
                ICLSConfiguraControl.BuscaF3(txtProdIni, Keys.F3, 2, DTProducto)
                OdbConnection.sTextoF3 = ""
                ' Unlike the order picker, the textbox receives the product code, not the
                ' description.
                txtProdIni.Text = FrmGen002_Busquedas.GCodigo
            Else
                ' The end lookup passes Keys.F9 and 3, where the start lookup passes Keys.F3 and
                ' 2.
                ICLSConfiguraControl.BuscaF3(txtProdFin, Keys.F9, 3, DTProducto)
                OdbConnection.sTextoF3 = ""
                txtProdFin.Text = FrmGen002_Busquedas.GCodigo
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
