' Loads concept catalogs and configuration values from tblconceptostk and tblconfiguraciontk into
' the form's DataTables and controls, one loader per settings area. Several loaders branch on
' OdbConnection.sTipoSistema because each system type stores customers and document concepts in
' different tables and columns. Most loaders catch their own exceptions and show the message, so a
' failed query leaves that loader's later fields and controls unchanged. cargarJornada and
' cargarPermisos have no handler, so their errors go to the caller.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

#Region "CARGAR CATALOGOS"
    Private Sub CargarCatPlaneacion()
        Try
            Dim ds As New DataSet
            ' Keeps only descrip and ident of concepts with clave PNOP in ctipodoc 70; the new
            ' DataSet is replaced by the returned one.
            ds = ICLSDevuelveDts.DevuelveDTS("descrip, ident", "tblconceptostk", " WHERE clave='PNOP' AND ctipodoc=70")
            dtCatPlaneacion = ds.Tables(0)

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The join only returns the customer ID when configuration row 25 points at an
                ' existing customer, whereas the last branch reads the stored value as is.
                IDCStock = ICLSDevuelveDts.DevuelveValor("cidclien01 ", "tblconfiguraciontk CONFIG INNER JOIN MGW10002 M2 ON (M2.cidclien01=CONFIG.valor AND ident=25)")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                IDCStock = ICLSDevuelveDts.DevuelveValor("CIDCLIENTEPROVEEDOR ", "tblconfiguraciontk CONFIG INNER JOIN admClientes M2 ON (M2.CIDCLIENTEPROVEEDOR=CONFIG.valor AND ident=25)")
            Else
                IDCStock = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "Where ident=25", "S")
            End If

            ' "0" and the text "NULL" both mean no customer is configured; then dtCStock and
            ' ACStock are left untouched.
            If IDCStock <> "0" And IDCStock <> "NULL" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtCStock = ICLSDevuelveDts.DevuelveDTS(" ccodigoc01, crazonso01, cidclien01 ", " MGW10002 ", " WHERE cidclien01=" & IDCStock).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtCStock = ICLSDevuelveDts.DevuelveDTS("CCODIGOCLIENTE,CRAZONSOCIAL,CIDCLIENTEPROVEEDOR", "admClientes", " WHERE CIDCLIENTEPROVEEDOR=" & IDCStock).Tables(0)
                Else
                    ' Besides the ID, this schema also requires the customer to belong to
                    ' OdbConnection.iIdEmpresa, to be a non-owned entity, and to have a
                    ' BlackListStatusID other than 3, with null counted as 0.
                    dtCStock = ICLSDevuelveDts.DevuelveDTS("be.BusinessEntityKey, be.OfficialName, c.CustomerID",
                                                           "orgCustomer c inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID",
                                                           "WHERE c.CustomerID = " & IDCStock & " and c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and be.IsOwned = 0 and isnull(c.BlackListStatusID, 0) <> 3").Tables(0)
                End If
                ' ACStock becomes 1 only after a customer lookup ran, even if that lookup returned
                ' no rows.
                ACStock = 1
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarCatIngenieria()
        Try
            Dim ds As New DataSet
            dtCatIngenieria = ICLSDevuelveDts.DevuelveDTS("clave, descrip, ident", "tblconceptostk", "WHERE ctipodoc = 90").Tables(0)
            ds = ICLSDevuelveDts.DevuelveDTS("clave, descrip, ident", "tblconceptostk", "WHERE ctipodoc = 91")
            dtCatIMoldes = ds.Tables(0)
            valorD = ICLSDevuelveDts.DevuelveValor(" valor ", " tblconfiguraciontk ", "WHERE ident=26 AND ctipodoc=120", "S")
            ' When the validar flag of configuration 26 is true, the spinner is locked to the
            ' system's unit decimals; otherwise the stored valor supplies an editable decimal
            ' count.
            If ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident= 26 and ctipodoc=120", "S") = True Then
                nuddecimales.Value = OdbConnection.iDecimalesUnidades
                nuddecimales.Enabled = False
                chkDecimalProd.Checked = False
                lblTexto.Text = "Nota: Los cálculos de costos e inventario se tomarán en base a los decimales del Sistema Administrativo"
            Else
                ' The same configuration row is read again, this time its valor column.
                Dim iDecimales As String = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident= 26 and ctipodoc=120", "S").Trim
                ' A missing value falls back to 1 so CInt does not fail; a stored "3" gives 3
                ' decimals, but non-numeric text throws and skips the checkbox loads below.
                If iDecimales = "NULL" Then
                    iDecimales = "1"
                End If
                nuddecimales.Value = CInt(iDecimales)
                nuddecimales.Enabled = True
                chkDecimalProd.Checked = True
                lblTexto.Text = "Nota: El uso de esta opción solo aplica para ingeniería. Esta opción podría causar diferencias en sus costos e inventarios"
            End If

            ' The trimmed text is assigned directly to a Boolean, relying on VB's implicit string
            ' conversion, so only text such as "True", "False" or a number converts.
            chkAlmAdmon.Checked = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=66 and ctipodoc=102", "S").Trim
            chkLoteProd.Checked = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=67 and ctipodoc=102", "S").Trim

            chkNombreEstruc.Checked = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=75 and ctipodoc=102", "S"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarCatAlmacenes()
        Try
            datCargados = 0 'para controlar cuando realmente todos los datosgriDS estan listos
            Dim ds As New DataSet
            ' Ident 3 is excluded here and read separately by CargarCatGenerales into idEmpresa.
            ds = ICLSDevuelveDts.DevuelveDTS("clave, descrip, ident", "tblconceptostk", "WHERE ctipodoc = 1000 And ident Not In (3,2,6,7,8,9,10,15)")
            dtCatAlmacenes = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarCatTesoreria()
        Try
            Dim ds As New DataSet
            ds = ICLSDevuelveDts.DevuelveDTS("descrip, ident, depto", "tblconceptostk", "WHERE clave = 'T' AND ctipodoc = 40")
            dtCatTesoreria = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarCatGenerales()
        Try
            Dim ds As New DataSet
            ds = ICLSDevuelveDts.DevuelveDTS("clave, descrip, ident", "tblconceptostk", "WHERE ctipodoc = 10")
            dtCatGenerales = ds.Tables(0)

            Dim ds1 As New DataSet
            ds1 = ICLSDevuelveDts.DevuelveDTS("clave, descrip, ident", "tblconceptostk", "WHERE ctipodoc = 80")
            dtCatDNLaborales = ds1.Tables(0)

            ' idEmpresa comes from the clave of warehouse-group concept 3, trimmed.
            idEmpresa = Trim(ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident = 3 AND ctipodoc = 1000", "S"))

            chkCompras.Checked = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=74 and ctipodoc=106", "B")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarCatConfiguraciones()
        Try
            Dim ds As New DataSet
            ' All three configuration groups land in one table, so code reading
            ' dtCatConfiguraciones must filter by ident.
            ds = ICLSDevuelveDts.DevuelveDTS("ident, valor, descrip, validar", "tblconfiguraciontk", "WHERE ctipodoc = 101 OR ctipodoc = 92 OR ctipodoc=102")
            dtCatConfiguraciones = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cargarJornada()
        ' Runs once per index 0 to 6, so sSemana, txtJornadaSem and txtComidaSem must each have
        ' seven entries; each day name has its quotes doubled before it goes into the descrip
        ' filter.
        For i As Integer = 0 To 6
            'colocamos los valores de jornada
            Dim strValor As String = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=663 and descrip='" + sSemana(i).Replace("'", "''") + "'", "S").Trim
            Dim strValor2 As String = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=661 and descrip='" + sSemana(i).Replace("'", "''") + "'", "S").Trim
            ' A missing workday defaults to 4 and a missing meal break to 0, both formatted with
            ' the system unit decimals, so with 2 decimals they show as 4.00 and 0.00.
            If strValor = "NULL" Then
                txtJornadaSem(i).Text = FormatNumber(4, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
            Else
                txtJornadaSem(i).Text = FormatNumber(strValor, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
            End If

            If strValor2 = "NULL" Then
                txtComidaSem(i).Text = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
            Else
                txtComidaSem(i).Text = FormatNumber(strValor2, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
            End If
        Next

        ' These two values are shown as returned, so a missing row appears as the text "NULL".
        txtDiaExpira.Text = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=69", "S").Trim
        txtPorcentaje.Text = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "S").Trim
    End Sub

    Private Sub cargarPermisos()
        ' Concept 11's clave holds a comma-led list of concept codes used below to pick the
        ' delivery and return concepts.
        Dim CvalorS As String = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=11 and ctipodoc=1000", "S").Trim
        Dim dtPermiso As DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Concepts of document type 2 always fill dgvPedidos; each row gets code, name, the
            ' nada image, the concept ID and "0".
            dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOC01,CNOMBREC01,CIDCONCE01", "mgw10006", "where ciddocum01=2").Tables(0)
        Else
            dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO,CNOMBRECONCEPTO,CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDDOCUMENTODE=2").Tables(0)
        End If

        dgvPedidos.Rows.Clear()
        For index = 0 To dtPermiso.Rows.Count - 1
            dgvPedidos.Rows.Add(dtPermiso(index)(0).ToString.Trim, dtPermiso(index)(1).ToString.Trim, My.Resources.nada, dtPermiso(index)(2), "0")
        Next

        If CvalorS <> "" Then 'tiene un valor 
            CvalorS = CvalorS.Substring(1, CvalorS.Length - 1) 'QUECTAMOS LA PRIMERA COMA
            ' Quotes are doubled before commas become "','", so codes containing apostrophes stay
            ' literal; for example ",A,B" becomes "A,B", then "A','B", giving IN ('A','B').
            CvalorS = CvalorS.Replace("'", "''").Replace(",", "','")
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOC01,CNOMBREC01,CIDCONCE01", "mgw10006", "where ciddocum01=32 and CCODIGOC01 in ('" & CvalorS & "')").Tables(0)
            Else
                dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO,CNOMBRECONCEPTO,CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDDOCUMENTODE=32 and CCODIGOCONCEPTO in ('" & CvalorS & "')").Tables(0)
            End If

            ' Deliveries and returns are filled from the same document-type-32 result. When the
            ' list is empty these grids are not cleared and keep any earlier rows.
            dgvEntregas.Rows.Clear()
            dgvDevoluciones.Rows.Clear()
            For index = 0 To dtPermiso.Rows.Count - 1
                dgvEntregas.Rows.Add(dtPermiso(index)(0).ToString.Trim, dtPermiso(index)(1).ToString.Trim, My.Resources.nada, dtPermiso(index)(2), "0")
                dgvDevoluciones.Rows.Add(dtPermiso(index)(0).ToString.Trim, dtPermiso(index)(1).ToString.Trim, My.Resources.nada, dtPermiso(index)(2), "0")
            Next
            'traemos las que tenga 

        End If

        ' Concept 14 works the same way, listing document-type-33 codes for dgvConsumos.
        CvalorS = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=14 and ctipodoc=1000", "S").Trim
        If CvalorS <> "" Then 'tiene un valor 
            ' Substring drops the first character whatever it is, so the stored list must start
            ' with a comma or its first code loses a letter.
            CvalorS = CvalorS.Substring(1, CvalorS.Length - 1) 'QUECTAMOS LA PRIMERA COMA
            CvalorS = CvalorS.Replace("'", "''").Replace(",", "','")
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOC01,CNOMBREC01,CIDCONCE01", "mgw10006", "where ciddocum01=33 and CCODIGOC01 in ('" & CvalorS & "')").Tables(0)
            Else
                dtPermiso = ICLSDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO,CNOMBRECONCEPTO,CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDDOCUMENTODE=33 and CCODIGOCONCEPTO in ('" & CvalorS & "')").Tables(0)
            End If
            dgvConsumos.Rows.Clear()
            For index = 0 To dtPermiso.Rows.Count - 1
                dgvConsumos.Rows.Add(dtPermiso(index)(0).ToString.Trim, dtPermiso(index)(1).ToString.Trim, My.Resources.nada, dtPermiso(index)(2), "0")
            Next
        End If

        ' CBool throws on text it cannot convert, and with no handler here the error reaches the
        ' caller.
        Dim valid = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "S").Trim)
        ' The flag sets FlowLayoutPanel1 and btnUsuario to opposite enabled states and mirrors
        ' itself in chkActPermisos.
        If valid Then
            FlowLayoutPanel1.Enabled = False
            btnUsuario.Enabled = True
            chkActPermisos.Checked = True
        Else
            FlowLayoutPanel1.Enabled = True
            btnUsuario.Enabled = False
            chkActPermisos.Checked = False
        End If

    End Sub

#End Region
End Class
