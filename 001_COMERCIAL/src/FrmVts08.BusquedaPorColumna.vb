' Drives the F3 lookup for whichever column of the DgvPedidos order grid is active, using
' Me.columna to choose between product, warehouse, price, quantity and remarks handling. Each
' lookup builds table, column and filter names from OdbConnection.sTipoSistema and passes them to
' catalogoF3 along with the search form to open. The chosen value is written into the current row
' and also returned through the ByRef parameter. For the quantity column, llenarLista loads
' product characteristics into the shared list OdbConnection.lstCaracteristicas, and buscarLista
' checks that list first so a product's entries are not loaded again.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outcome goes back through sCodProd and into the current grid cell. If an exception is
    ''' caught, sCodProd keeps whatever value it had reached.
    ''' </summary>
    Sub desplegarVentana(ByRef sCodProd As String)
        Try
            Dim sCod As String
            ' Column 0 is the product code column, so it is checked by number rather than through
            ' a column object.
            If Me.columna = 0 Then
                Dim sCatalogos As String
                ' All three branches pass code, name and id columns plus a join that limits
                ' results to products that have an estruc_producto row with padre='0'. Each filter
                ' ends with an open AND, and the warehouse and price calls below also pass filters
                ' that end open.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sCatalogos = "Ccodigop01"
                    Dim sCatalogos2 As String = "Cnombrep01"
                    Dim sCatalogos3 As String = "Cidprodu01"
                    Dim sConcat As String = "estruc_producto INNER JOIN mgw10005 ON estruc_producto.idprodu01=mgw10005.cidprodu01"
                    Dim sCodWhere As String = "WHERE padre='0' AND CSTATUSP01 = 1 AND Ccodigop01 <> '(Ninguno)' AND "
                    sCod = catalogoF3(sCatalogos, sCatalogos2, sCatalogos3, sConcat, sCodWhere, FrmGen002_Busquedas)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    sCatalogos = "CCODIGOPRODUCTO"
                    Dim sCatalogos2 As String = "CNOMBREPRODUCTO"
                    Dim sCatalogos3 As String = "CIDPRODUCTO"
                    Dim sConcat As String = "estruc_producto INNER JOIN admProductos ON estruc_producto.idprodu01=admProductos.cidproducto"
                    Dim sCodWhere As String = "WHERE padre='0' AND CSTATUSPRODUCTO = 1 AND CCODIGOPRODUCTO <> '(Ninguno)' AND "
                    sCod = catalogoF3(sCatalogos, sCatalogos2, sCatalogos3, sConcat, sCodWhere, FrmGen002_Busquedas)
                Else
                    sCatalogos = "ProductKey"
                    Dim sCatalogos2 As String = "ProductName"
                    Dim sCatalogos3 As String = "ProductID"
                    Dim sConcat As String = "estruc_producto INNER JOIN orgProduct ON estruc_producto.idprodu01=orgProduct.ProductID"
                    Dim sCodWhere As String = "WHERE padre='0' AND (DiscontinuedOn IS NULL OR DiscontinuedOn > GETDATE()) AND ProductKey <> '' AND "
                    sCod = catalogoF3(sCatalogos, sCatalogos2, sCatalogos3, sConcat, sCodWhere, FrmGen002_Busquedas)
                End If

                ' An empty result means the search was cancelled, so the row is left unchanged.
                ' Focus handling and desplegarFormula below still run in that case.
                If Not sCod = "" Then
                    sCodProd = sCod
                    DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = sCod
                    ' The code is written to the cell before obtenerPrd runs, and the lookups
                    ' below read it back from that cell.
                    obtenerPrd()
                    Dim sIdProdu01 As String
                    ' Looks for an optimal structure (N_optimo=1) of this product's type. Single
                    ' quotes are doubled so a code containing an apostrophe stays inside the SQL
                    ' literal.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sIdProdu01 = IClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto INNER JOIN mgw10005 ON estruc_producto.idprodu01 = mgw10005.cidprodu01", "WHERE mgw10005.ccodigop01 = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND N_optimo=1 AND Ctipopro01=1")
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        sIdProdu01 = IClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto INNER JOIN admProductos ON estruc_producto.idprodu01 = admProductos.CIDPRODUCTO", "WHERE admProductos.CCODIGOPRODUCTO = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND N_optimo=1 AND CTIPOPRODUCTO=1")
                    Else
                        sIdProdu01 = IClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto INNER JOIN orgProduct ON estruc_producto.idprodu01 = orgProduct.ProductID", "WHERE orgProduct.ProductKey = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND N_optimo=1 AND ProductTypeID=2")
                    End If
                    ' A result of zero means no optimal structure row was found for the code.
                    If sIdProdu01 = 0 Then
                        Dim sCodPadPrd As String
                        ' Checks whether the code exists as a product of that type at all. The
                        ' text NULL is treated as no match, so the warning only appears for a real
                        ' product that has no structure.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sCodPadPrd = IClsDevuelveDts.DevuelveValor("ccodigop01", "mgw10005", "WHERE mgw10005.ccodigop01 = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND Ctipopro01=1", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            sCodPadPrd = IClsDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND CTIPOPRODUCTO=1", "S")
                        Else
                            sCodPadPrd = IClsDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductKey = '" & Replace(Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "' AND ProductTypeID=2", "S")
                        End If
                        If Not sCodPadPrd = "NULL" Then
                            MsgBox("El producto no cuenta con estructura... favor de avisar a ingeniería")
                        End If
                    End If
                End If
                ' Moves the cursor to the name column only when it is shown, since a hidden column
                ' cannot hold the current cell.
                If Cnombre.Visible Then DgvPedidos.CurrentCell = DgvPedidos(Cnombre.Index, DgvPedidos.CurrentRow.Index)
                DgvPedidos.Focus()
                desplegarFormula()
            ElseIf Me.columna = Calmacen.Index Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The catalogoF3 result goes straight into the cell, so a cancelled search can
                    ' leave the warehouse cell empty.
                    DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("Ccodigoa01", "Cnombrea01", "Cidalmacen", "Mgw10003", "WHERE ", FrmGen002_Busquedas)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("CCODIGOALMACEN", "CNOMBREALMACEN", "CIDALMACEN", "admAlmacenes", "WHERE ", FrmGen002_Busquedas)
                Else
                    ' Warehouses in this branch are limited to the company in
                    ' OdbConnection.iIdEmpresa.
                    DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("DepotID", "DepotName", "DepotID", "orgDepot", "WHERE OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and ", FrmGen002_Busquedas)
                End If
                sCodProd = DgvPedidos(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value
                DgvPedidos.Focus()
            ElseIf Me.columna = Cprecio.Index Then
                ' llenarPre runs before the listaprecio search is opened.
                llenarPre()
                DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("Nombre", "Precio", "id", "listaprecio", "WHERE ", FrmGen002_Busquedas)
                ' This is true when the selection is empty, and the price then becomes 0.0 so
                ' calculo has a number to work with.
                If Not DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value <> "" Then
                    DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value = 0.0
                Else
                    DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                sCodProd = DgvPedidos(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value
                ' Recalculates only the current row after the price changes.
                calculo(DgvPedidos.CurrentRow.Index)
                DgvPedidos.Focus()
            ElseIf Me.columna = Ccantidad.Index Then
                Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index
                ' banderaG tells Frmvts09 whether the row is an existing one or the last grid row.
                ' With RowCount 5, row 3 gives 1 and row 4 gives 0.
                If DgvPedidos.CurrentRow.Index < DgvPedidos.RowCount - 1 Then
                    Frmvts09.banderaG = 1
                Else
                    Frmvts09.banderaG = 0
                End If
                Frmvts09.Label1.Text = DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value
                Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index
                ' buscarLista returns False when no entry is found, and False compares equal to 0.
                ' Characteristics are loaded only once per product code, which keeps duplicate
                ' entries out of the shared list.
                If buscarLista(DgvPedidos(2, DgvPedidos.CurrentRow.Index).Value) = 0 Then
                    ' The product id is looked up from the code in column 20, and column 1 is
                    ' passed as the parent code.
                    llenarLista(
                    IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"),
                    IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"),
                    IIf(OdbConnection.sTipoSistema = "AdminPAQ",
                        "where ccodigop01='" & Replace(Convert.ToString(DgvPedidos(20, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "'",
                        "where ccodigoproducto='" & Replace(Convert.ToString(DgvPedidos(20, DgvPedidos.CurrentRow.Index).Value), "'", "''") & "'"), "I"), DgvPedidos(1, DgvPedidos.CurrentRow.Index).Value)
                End If
                ' Empty table and column names are passed because Frmvts09 supplies its own
                ' content. Its result becomes the quantity in column 0.
                DgvPedidos(0, DgvPedidos.CurrentRow.Index).Value = catalogoF3("", "", "", "", "", Frmvts09)
                totalProd()
                ' The form is disposed after each use, so nothing set on it above carries over to
                ' the next quantity lookup.
                Frmvts09.Dispose()
                DgvPedidos.Focus()
            ElseIf Me.columna = Cobserv.Index Then
                ' Stores the cell's on-screen rectangle in the form field r, which is used next to
                ' place the remarks panel.
                r = DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, 0)
                txtObservDet.Text = DgvPedidos(Cobserv.Index, DgvPedidos.CurrentRow.Index).Value
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 11)
                Dim puntoDespliegue As New System.Drawing.Point
                puntoDespliegue.X = Me.r.X
                puntoDespliegue.Y = Me.r.Y
                ' Cells near the top get the panel below them, and lower cells get it above. A
                ' cell at (400, 300) puts the panel at (295, 370), and a cell at (400, 750) puts
                ' it at (100, 560).
                If puntoDespliegue.Y < 700 Then
                    pnlObserv.Location = New Point(puntoDespliegue.X - 105, puntoDespliegue.Y + 70)
                Else
                    pnlObserv.Location = New Point(puntoDespliegue.X - 300, puntoDespliegue.Y - 190)
                End If
                pnlObserv.Visible = True
                txtObservDet.Focus()
            End If
        Catch ex As Exception
            ' Any failure in a lookup is only shown to the user and goes no further, so the grid
            ' may be partly updated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '- Descripcion: se llenan las caracteristricas del producto.
    '- Observaciones: expresion =>  iIdProdu - id del producto a llenar.
    '                               sCodPad   - codigo del producto padre.
    Private Sub llenarLista(ByVal iIdProdu As String, sCodPad As String)
        ' Each result row is one combination of up to three characteristic values plus a quantity.
        ' The values are resolved by correlated subqueries, with the value tables chosen by system
        ' type.
        Try
            Dim dtLista As DataTable = IClsDevuelveDts.DevuelveDTS("(select CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") &
                                                                   " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") &
                                                                   " CA1 where ECP.idcaract01=CA1." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & ")," &
                                                                   "(select CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") &
                                                                   " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") &
                                                                   " CA2 where ECP.idcaract02=CA2." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & ")," &
                                                                   "(select CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA") &
                                                                   " from " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10022", "admCaracteristicasValores") &
                                                                   " CA3 where ECP.idcaract03=CA3." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDVALOR01", "CIDVALORCARACTERISTICA") & "),ECP.cantidad",
                                                                   "tblEstrucCaracteristicas ECP",
                                                                   "where ECP.idprodu01=" & iIdProdu & " and idcodpad='" & Replace(sCodPad, "'", "''") & "' and tipo='P'").Tables(0)
            ' The product's own code is stored as the first item of every entry, and buscarLista
            ' matches on that item.
            Dim sCodProd As String = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"),
                                                                   IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"),
                                                                   IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=" & iIdProdu, "where cidproducto=" & iIdProdu), "S")
            For i = 0 To dtLista.Rows.Count - 1
                Dim sLista As String = sCodProd & ","
                ' Stops at Columns.Count - 2 so the last column, cantidad, is left out of the
                ' entry.
                For j = 0 To dtLista.Columns.Count - 2
                    ' Placeholder values are skipped. Code P1 with values Rojo, (Ninguno) and
                    ' Grande gives "P1,Rojo,Grande,".
                    If Not dtLista(i).Item(j).ToString.Trim = "(Ninguno)" Then
                        sLista &= dtLista(i).Item(j) & ","
                    End If
                Next
                ' Removes the trailing comma. If no rows come back, nothing is added to the list.
                sLista = sLista.Substring(0, sLista.Length - 1)
                ' Entries build up in the shared list and are never removed in this code.
                OdbConnection.lstCaracteristicas.Add(sLista)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    '- Descripcion: se busca un elemento en la lista de caracteristicas.
    '- Observaciones: expresion =>  sCodProd - elemento que se esta buscando.
    Function buscarLista(ByVal sCodProd As String) As Boolean
        ' Compares only the first comma-separated item of each entry, so entries with extra items
        ' still match. The search stops at the first hit and returns False when the list is empty.
        Dim band As Boolean = False
        For i = 0 To OdbConnection.lstCaracteristicas.Count - 1
            Dim arrString As String() = OdbConnection.lstCaracteristicas(i).Split(","c)
            If arrString(0) = sCodProd Then
                band = True
                Exit For
            End If
        Next
        Return band
    End Function

End Class
