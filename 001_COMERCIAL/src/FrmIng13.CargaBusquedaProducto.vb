' Drives the "Simulador de lista de materiales" form's product selection: on load it fetches the
' product and unit catalogs on a background worker, then resolves a typed or searched product code
' to its name, its identifier and its bill-of-materials structure. The catalog query and its
' column aliases depend on sTipoSistema, so later code reads the same column names whatever the
' source system. Entering a code and pressing the accept key opens the shared search form, and the
' code box losing focus does a direct lookup. BbanderaF3 is the flag shared between these two
' paths.
Imports System.ComponentModel
Partial Public Class FrmIng13
    Inherits Form

    Private Sub FrmIng13_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its window handle is destroyed, unless disposal is already under
        ' way.
        If Not Disposing Then Call Dispose()
    End Sub

    Private Sub FrmIng13_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Simulador de lista de materiales")
        ' The toolbar button's visibility depends on whether the configuration value selected by
        ' this filter equals 2.
        If CDbl(ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident=42", "I")) = 2 Then
            tsbAct.Visible = ACT_ACCESS
        Else
            tsbAct.Visible = ACT_PO10
        End If

        ' Called with PLAN_FAB here and with Not PLAN_FAB when the background load completes, so
        ' the two calls bracket the catalog load.
        ICLSLlenaControl.BloqueaControl(Me, PLAN_FAB)
        ' Runs cargarDatos off the UI thread so the form shows while the catalogs are being read.
        BackgroundWorker1.RunWorkerAsync()
        txtCodigoP.Focus()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        cargarDatos()
    End Sub

    ''' <summary>
    ''' Each branch aliases its source columns to CIDPRODU01, Ccodigop01, Cnombrep01, Cimporte02,
    ''' CIDUNIDA01 and Cabrevia01, so dttProductos and dttMgw26 share one shape. The LEFT JOIN keeps
    ''' products with no UNIDAD_CONVERSION row, and their FactConv is then null.
    ''' </summary>
    Sub cargarDatos()
        Try
            If sTipoSistema = "AdminPAQ" Then
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODU01, M5.Ccodigop01, M5.Cnombrep01, M5.Cimporte02, M5.CIDUNIDA01, UC.FactConv",
                                                                  "MGW10005 M5 LEFT JOIN UNIDAD_CONVERSION UC ON M5.CIDPRODU01=UC.CIDPRODU01",
                                                                  " Where CTIPOPRO01=1 and CSTATUSP01=1", PROD_GEN).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD, Cabrevia01", "MGW10026", "", ADM_UNIT).Tables(0)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODUCTO as CIDPRODU01,M5.CCODIGOPRODUCTO as Ccodigop01,M5.CNOMBREPRODUCTO as Cnombrep01,M5.CIMPORTEEXTRA2 as Cimporte02,M5.CIDUNIDADBASE as CIDUNIDA01,UC.FactConv",
                                                                  "admProductos M5 LEFT JOIN UNIDAD_CONVERSION UC ON M5.CIDPRODUCTO=UC.CIDPRODU01",
                                                                  "Where CTIPOPRODUCTO=1 and CSTATUSPRODUCTO=1", PROD_GEN).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD,CABREVIATURA as Cabrevia01", "admUnidadesMedidaPeso", "", ADM_UNIT).Tables(0)
            Else
                ' This source has no counterpart for Cimporte02, so the column is filled with an
                ' empty string to keep the table's shape.
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.ProductID as CIDPRODU01,M5.ProductKey as Ccodigop01,M5.ProductName as Cnombrep01,'' as Cimporte02,M5.Unit as CIDUNIDA01,UC.FactConv",
                                                                  "orgProduct M5 LEFT JOIN UNIDAD_CONVERSION UC ON M5.ProductID=UC.CIDPRODU01",
                                                                  "Where ProductTypeID=2 AND (DiscontinuedOn is null or DiscontinuedOn > GETDATE())", 28).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("ComboID,ItemValue as Cabrevia01", "engRefCombo", "where CboGroupName = 'ProductUnits'", AT_MU).Tables(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Clears the status message once loading is done.
        Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 2)
        ICLSLlenaControl.BloqueaControl(Me, Not PLAN_FAB)
    End Sub

    Private Sub txtCodigoP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoP.KeyPress
        Call ICLSLlenaControl.Letras(e, txtCodigoP)
    End Sub

    Private Sub txtCodigoP_GotFocus(sender As Object, e As EventArgs) Handles txtCodigoP.GotFocus
        ' Each time the code box takes focus, the grid is emptied, so stale materials never sit
        ' beside a new code.
        limpiar_grid()
    End Sub

    ''' <summary>
    ''' Does the direct lookup only when BbanderaF3 matches the flags checked below. If the box is
    ''' blank, the name is cleared and no query runs.
    ''' </summary>
    Private Sub txtCodigoP_LostFocus(sender As Object, e As EventArgs) Handles txtCodigoP.LostFocus
        Try
            If BbanderaF3 = FALSE_ Then
                If Trim(txtCodigoP.Text) <> "" Then
                    If BbanderaF3 = CLIENT Then
                        Call DevuelveIdProducto()
                        ' DevuelveIdProducto leaves the name empty when nothing matches, so both
                        ' an empty name and the text "NULL" are reported as not found.
                        If txtNombreP.Text = "NULL" Or txtNombreP.Text = "" Then
                            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Registro no encontrado", 2)
                            txtNombreP.Text = ""
                        Else
                            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
                        End If
                    End If
                Else
                    txtNombreP.Text = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The accept key sets the shared flag to CLIENT and opens the search. Any other key resets the
    ''' flag to 0, which changes what the LostFocus handler does.
    ''' </summary>
    Private Sub txtCodigoP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoP.KeyDown
        If e.KeyCode = ACCEPT Then
            BbanderaF3 = CLIENT
            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
            Call ConProducto()
        Else
            BbanderaF3 = 0
        End If
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Limits input to numbers, with as many decimals as the unit setting allows.
        ICLSLlenaControl.numeros(e, txtCantidad, 1, OdbConnection.iDecimalesUnidades)
    End Sub

    Private Sub cmdF3P_Click(sender As System.Object, e As System.EventArgs) Handles cmdF3P.Click
        Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
        Call ConProducto()
    End Sub

    ''' <summary>
    ''' Looks up an active product of type 1 by its exact code. Single quotes are doubled so a code
    ''' containing one stays inside the SQL literal. Every source other than AdminPAQ goes to
    ''' admProductos.
    ''' </summary>
    Private Sub DevuelveIdProducto()
        Dim dts As DataSet
        Dim dtt As DataTable
        Dim dtr As DataRow
        If sTipoSistema = "AdminPAQ" Then
            dts = ICLSDevuelveDts.DevuelveDTS("Cnombrep01, Cidprodu01", "MGW10005", "WHERE Ccodigop01 ='" & Replace(txtCodigoP.Text, "'", "''") & "' and CSTATUSP01=1 AND CTIPOPRO01=1", ACT_PO10)
        Else
            dts = ICLSDevuelveDts.DevuelveDTS("CNOMBREPRODUCTO,CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO ='" & Replace(txtCodigoP.Text, "'", "''") & "' and CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1", TRUE_)
        End If

        dtt = dts.Tables(0)
        ' With fewer than five matching rows, the boxes are cleared and then filled from each row
        ' in turn, so the last row's values remain. With zero rows they stay empty. With five or
        ' more, only the name is cleared.
        If dtt.Rows.Count < 5 Then
            txtNombreP.Text = ""
            txtIdProd.Text = ""
            For Each dtr In dtt.Rows
                If sTipoSistema = "AdminPAQ" Then
                    txtNombreP.Text = dtr.Item("Cnombrep01")
                    txtIdProd.Text = dtr.Item("Cidprodu01")
                Else
                    txtNombreP.Text = dtr.Item("CNOMBREPRODUCTO")
                    txtIdProd.Text = dtr.Item("CIDPRODUCTO")
                End If
            Next
        Else
            txtNombreP.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Sets the global field, table and condition values that BuscaF3 uses for its search.
    ''' GCondicion ends in "and " so the search can append its own criterion, and padre='0' limits
    ''' results to root structure rows.
    ''' </summary>
    Private Sub ConProducto()
        Try
            limpiar_grid()
            tgvListaMat.Nodes.Clear()
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "Ccodigop01"
                GCampo2 = "Cnombrep01"
                GCampo3 = "Cidprodu01"
                Gtabla = "estruc_producto inner join Mgw10005 on estruc_producto.idprodu01=Mgw10005.Cidprodu01"
                GCondicion = "Where CSTATUSP01=1 AND CTIPOPRO01=1 and padre='0' and "
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                GCampo1 = "CCODIGOPRODUCTO"
                GCampo2 = "CNOMBREPRODUCTO"
                GCampo3 = "CIDPRODUCTO"
                Gtabla = "estruc_producto inner join admProductos on estruc_producto.idprodu01=admProductos.CIDPRODUCTO"
                GCondicion = "Where CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1 and padre='0' and "
            Else
                GCampo1 = "ProductKey"
                GCampo2 = "ProductName"
                GCampo3 = "ProductID"
                Gtabla = "estruc_producto inner join orgProduct on estruc_producto.idprodu01=orgProduct.ProductID"
                GCondicion = "Where padre='0' and ProductTypeID=2 AND (DiscontinuedOn is null or DiscontinuedOn > GETDATE()) and "
            End If
            Call ICLSConfiguraControl.BuscaF3(txtCodigoP, 0, BRING_PROD, Nothing)
            ' An empty GCodigo means nothing was picked in the search form, so the boxes are left
            ' unchanged.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigoP.Text = Trim(FrmGen002_Busquedas.GCodigo)
                txtNombreP.Text = Trim(FrmGen002_Busquedas.GDescripcion)
                txtIdProd.Text = Trim(FrmGen002_Busquedas.Gidentificador)

                If sTipoSistema = "AdminPAQ" Then
                    ' Counts the root structures for the chosen code. With more than one, for
                    ' example 3, the structure panel opens so the user can pick one. With one or
                    ' none, iIdMolde is read straight from the row marked N_optimo=1.
                    If CDbl(ICLSDevuelveDts.DevuelveValor("count(idprodu01)", "estruc_producto EP inner join mgw10005 M5 on EP.idprodu01=M5.CIDPRODU01", "where CCODIGOP01='" & Replace(txtCodigoP.Text, "'", "''") & "' and padre='0'", "I")) > 1 Then
                        ' In this branch the panel is placed at x 180, with the search panel and
                        ' tree left enabled. The other branch places it at x 26 and disables both.
                        ' The menu is disabled in both.
                        pnlEstructura.Location = New Point(180, 117)
                        pnlEstructura.Visible = True
                        pnlBuscaProd.Enabled = TRUE_
                        pnlMenu.Enabled = FALSE_
                        tgvListaMat.Enabled = TRUE_
                        llenaGridEstructura()
                    Else
                        ' CLng throws if txtIdProd is empty or not numeric, and the Catch below
                        ' shows that error.
                        iIdMolde = CInt(ICLSDevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & CLng(Trim(txtIdProd.Text)).ToString() & " and N_optimo=1 AND padre='0'", "I"))
                    End If
                Else
                    If CDbl(ICLSDevuelveDts.DevuelveValor("count(idprodu01)", "estruc_producto EP inner join admProductos M5 on EP.idprodu01=M5.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & Replace(txtCodigoP.Text, "'", "''") & "' and padre='0'", "I")) > 1 Then
                        pnlEstructura.Location = New Point(26, 117)
                        pnlEstructura.Visible = True
                        pnlBuscaProd.Enabled = False
                        pnlMenu.Enabled = False
                        tgvListaMat.Enabled = FALSE_
                        llenaGridEstructura()
                    Else
                        iIdMolde = CInt(ICLSDevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & CLng(Trim(txtIdProd.Text)).ToString() & " and N_optimo=1 AND padre='0'", "I"))
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
