' Lets the user pick a finished product through the shared F3 search and shows how many whole
' units of it can be built from its material list. On load, the form's warehouse ids are turned
' into an "in" filter. The F3 button sets the shared search fields for the active system and runs
' the search. If the chosen product has more than one top-level structure, the structure panel
' opens; otherwise the list is loaded directly. llenarGrid then reads the loaded grid and writes
' the buildable count to lblUnidades.
Imports COMERCIAL.ICLSDevuelveDts
Imports System.Runtime.InteropServices
Imports COMERCIAL.GlobalProcedimientos
Imports COMERCIAL.CLSTraslado_traspaso_detalle
Imports Microsoft.Reporting.WinForms


Partial Public Class FrmIng24
    Inherits System.Windows.Forms.Form

    Private Sub FrmIng24_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Implosión lista de materiales")
        Dim DtsAlmacen As DataTable
        ' Only warehouses with an id above zero are read, from the table that matches the active
        ' system.
        DtsAlmacen = ICLSDevuelveDts.DevuelveDTS("cidalmacen", IIf(sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes"), "where CIDALMACEN>0").Tables(0)
        For i = 0 To DtsAlmacen.Rows.Count - 1
            sFiltroExist = sFiltroExist & DtsAlmacen.Rows(i).Item(0) & ","
        Next
        ' The loop leaves a trailing comma that Substring drops, so ids 1 and 3 give "cidalmacen
        ' in(1,3)".
        sFiltroExist = "cidalmacen in(" & sFiltroExist.Substring(0, sFiltroExist.Length - 1) & ")"
    End Sub

    Private Sub cmdF3P_Click(sender As Object, e As EventArgs) Handles cmdF3P.Click
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "")
        ConProducto()
    End Sub
    ''' <summary>
    ''' Results reach the screen through the text boxes and the grid, and any exception is shown in
    ''' a message box instead of leaving the method.
    ''' </summary>
    Private Sub ConProducto()
        Try
            tgvListaMat.Nodes.Clear()
            ' Each system names the product code, name and id columns differently, and padre='0'
            ' limits every variant to top-level structure rows.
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

            ICLSConfiguraControl.BuscaF3(txtCodigoP, , , Nothing)
            ' An empty GCodigo means the search returned no product, so nothing more is loaded
            ' after the grid was cleared.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigoP.Text = Trim(FrmGen002_Busquedas.GCodigo)
                txtNombreP.Text = Trim(FrmGen002_Busquedas.GDescripcion)
                txtIdProd.Text = Trim(FrmGen002_Busquedas.Gidentificador)
                ''Valida si el producto Encontrado, Tiene Mas de Una Estructura
                If ICLSDevuelveDts.DevuelveValor("count(idprodu01)", "estruc_producto EP inner join " & IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos") & " M5 on EP.idprodu01=M5." &
                                  IIf(sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO"),
                                  "where " & IIf(sTipoSistema = "AdminPAQ", "CCODIGOP01='", "CCODIGOPRODUCTO='") & Replace(txtCodigoP.Text, "'", "''") & "' and padre='0'", "I") > 1 Then
                    ' With more than one structure, the search panel, the menu and the grid are
                    ' disabled while pnlEstructura is shown and filled.
                    pnlEstructura.Location = New Point(447, 266)
                    pnlEstructura.Visible = True
                    pnlBuscaProd.Enabled = False
                    pnlMenu.Enabled = False
                    tgvListaMat.Enabled = False

                    llenaGridEstructura()
                Else
                    ''Encuentra el Molde a Ocupar.
                    iIdMolde = ICLSDevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & CLng(txtIdProd.Text) & " and N_optimo=1 AND padre='0'", "I")
                    ' With a single structure, iIdMolde holds the mold of the row marked
                    ' N_optimo=1 before the list is loaded.
                    llenarGrid()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Takes the smallest count in column 6 over the rows that have one, and lowers it further by a
    ''' column 11 ratio when later rows feed this row's process.
    ''' </summary>
    Private Sub llenarGrid()
        If txtCodigoP.Text <> "" Then
            cargarExplosion()
        End If

        ' -1 marks that no row has been read yet, so the first count found is taken as it stands.
        Dim unidades As Double = -1
        Dim tprov As Double
        ' Row 0 is not checked; a "0" in column 4 of any other row ends the method with a label of
        ' 0.00.
        For i = 1 To tgvListaMat.Rows.Count - 1
            If tgvListaMat.Item(4, i).Value = "0" Then
                lblUnidades.Text = "0.00"
                Exit Sub
            End If
        Next
        ' Only the component rows (those with a count under Unidades, existence / required) limit the
        ' result, and unidades keeps the smallest count found among them.
        For i = 0 To tgvListaMat.Rows.Count - 1
            If Convert.ToString(tgvListaMat.Item(6, i).Value) <> "" Then
                If i < tgvListaMat.Rows.Count - 1 Then
                    tprov = 0
                    For II = i + 1 To tgvListaMat.Rows.Count - 1
                        ' Adds column 5 of every later row whose column 0 equals this row's column
                        ' 2 value (its process).
                        If tgvListaMat.Item(2, i).Value = tgvListaMat.Item(0, II).Value Then
                            tprov += tgvListaMat.Item(5, II).Value
                        End If
                    Next II
                    If tprov > 0 Then
                        ' The row's own column 3 value is added only when at least one later row
                        ' matched.
                        tprov += tgvListaMat.Item(3, i).Value
                    End If
                End If
                If unidades > tgvListaMat.Item(6, i).Value Then
                    unidades = tgvListaMat.Item(6, i).Value
                ElseIf unidades = -1 Then
                    unidades = tgvListaMat.Item(6, i).Value
                End If
                If tprov > 0 Then
                    ' Example: later rows with 2 and 3 in column 5 and 1 in column 3 give 6, and
                    ' 20 in column 11 gives 3.33, which replaces a count of 5 and is shown as 3.
                    tprov = tgvListaMat.Item(11, i).Value / tprov
                    If tprov < unidades Then
                        unidades = tprov
                    End If
                End If
            End If
        Next
        ' Only whole units can be built, so the fraction is dropped and 2.4 shows as 2; no component
        ' row, or a stock below zero, gives 0.
        lblUnidades.Text = Math.Truncate(Math.Max(unidades, 0))
    End Sub
End Class
