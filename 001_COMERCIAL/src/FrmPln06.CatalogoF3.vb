' Adds lookup popups to the DgvPedidos order grid for the product-code and warehouse columns, and
' filters keystrokes in the quantity column. Valid handles key presses: in the quantity column it
' limits digits and decimals, and in the code or warehouse column it puts the pressed key in
' OdbConnection.sTextoF3 and calls desplegarVentana. desplegarVentana picks table and column names
' from OdbConnection.sTipoSistema and passes them to catalogoF3, which fills shared OdbConnection
' fields, places a form near the rectangle r, shows it modally and returns the chosen value.
' ubicarCelda runs when a cell is entered: it calls ponerboton, which stores r and shows btnGrid,
' or for a flagged product's quantity it opens Frmvts09 through catalogoF3, so r must already be
' set for the popup to land by the cell.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

#Region "Ventanas"
    ''' <summary>
    ''' Branches on the columna field, not on the current cell, with 0 handled as the product-code
    ''' column. Each of the three system types ("AdminPAQ", "LORLEREL I COMERCIAL", anything else)
    ''' has its own table and column names. Every condition string is passed ending in a trailing
    ''' "AND " or "WHERE ".
    ''' </summary>
    Public Sub desplegarVentana(ByRef sCodProd As String)
        Try
            If columna = 0 Then
                Dim sValor As String = Nothing
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Only rows of estruc_producto with padre='0' that join to an active product
                    ' are offered.
                    sValor = catalogoF3("Ccodigop01", "Cnombrep01", "Cidprodu01", "estruc_producto INNER JOIN mgw10005 ON estruc_producto.idprodu01=mgw10005.cidprodu01", "WHERE padre='0' AND CSTATUSP01 = 1 AND Ccodigop01 <> '(Ninguno)' AND ", My.Forms.FrmGen002_Busquedas)
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        sValor = catalogoF3("CCODIGOPRODUCTO", "CNOMBREPRODUCTO", "CIDPRODUCTO", "estruc_producto INNER JOIN admProductos ON estruc_producto.idprodu01=admProductos.cidproducto", "WHERE padre='0' AND CSTATUSPRODUCTO = 1 AND CCODIGOPRODUCTO <> '(Ninguno)' AND ", My.Forms.FrmGen002_Busquedas)
                    Else
                        sValor = catalogoF3("ProductKey", "ProductName", "ProductID", "estruc_producto INNER JOIN orgProduct ON estruc_producto.idprodu01=orgProduct.ProductID", "WHERE padre='0' AND ProductTypeID<>4 AND (DiscontinuedOn is null or DiscontinuedOn > GETDATE()) AND ", My.Forms.FrmGen002_Busquedas)
                    End If
                End If
                ' This is a string comparison, and Nothing compares as "" in VB, so an empty or
                ' absent selection skips all updates below.
                If sValor > "" Then
                    sCodProd = sValor
                    DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = sValor
                    ' The code is written into the cell first, because obtenerPrd and the
                    ' structure checks below read it back from the grid.
                    obtenerPrd()
                    Dim id As String = Nothing
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Appending "" turns a Nothing cell into an empty string, and doubling
                        ' single quotes keeps a code containing ' inside the SQL literal.
                        id = iClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto INNER JOIN mgw10005 ON estruc_producto.idprodu01 = mgw10005.cidprodu01", "WHERE mgw10005.ccodigop01 = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND Ctipopro01=1")
                    Else
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            id = iClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto INNER JOIN admProductos ON estruc_producto.idprodu01 = admProductos.CIDPRODUCTO", "WHERE admProductos.CCODIGOPRODUCTO = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND CTIPOPRODUCTO=1")
                        Else
                            id = iClsDevuelveDts.DevuelveBand("idprodu01", "estruc_producto INNER JOIN orgProduct ON estruc_producto.idprodu01=orgProduct.ProductID", "WHERE ProductKey = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND padre='0' AND ProductTypeID<>4")
                        End If
                    End If
                    ' The string id is compared numerically, so this branch runs when the
                    ' structure query yields 0.
                    If id = 0 Then
                        Dim valor As String = Nothing
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            valor = iClsDevuelveDts.DevuelveValor("ccodigop01", "mgw10005", "WHERE mgw10005.ccodigop01 = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND Ctipopro01=1", "S")
                        Else
                            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                valor = iClsDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE admProductos.CCODIGOPRODUCTO = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND CTIPOPRODUCTO=1", "S")
                            Else
                                valor = iClsDevuelveDts.DevuelveValor("ProductKey", "orgProduct", "WHERE ProductKey = '" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "' AND ProductTypeID<>4", "S")
                            End If
                        End If
                        ' The warning appears only when the product exists as the right type but
                        ' has no structure row. A lookup that returns the text "NULL" stays
                        ' silent.
                        If valor <> "NULL" Then
                            MsgBox("El producto no cuenta con estructura... favor de avisar a ingeniería", MsgBoxStyle.Information)
                        End If
                    End If

                End If
                ' Runs whether or not anything was chosen: focus moves to the name column when it
                ' is visible, and then desplegarFormula is called.
                If Cnombre.Visible = True Then
                    DgvPedidos.CurrentCell = DgvPedidos.Item(Cnombre.Index, DgvPedidos.CurrentRow.Index)
                End If
                DgvPedidos.Focus()
                desplegarFormula()
            ElseIf columna = Calmacen.Index Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("Ccodigoa01", "Cnombrea01", "Cidalmacen", "Mgw10003", "WHERE ", My.Forms.FrmGen002_Busquedas)
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("Ccodigoalmacen", "Cnombrealmacen", "Cidalmacen", "admAlmacenes", "WHERE ", My.Forms.FrmGen002_Busquedas)
                    Else
                        ' Only this system type filters warehouses, limiting them to those owned
                        ' by OdbConnection.iIdEmpresa.
                        DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = catalogoF3("DepotID", "DepotName", "DepotID", "orgDepot", "WHERE OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and ", My.Forms.FrmGen002_Busquedas)
                    End If
                End If
                ' The warehouse code also goes back through sCodProd, which Valid writes into the
                ' warehouse cell again.
                sCodProd = DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value
                DgvPedidos.Focus()
            ElseIf columna = Ccantidad.Index Then


            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown, so the caller gets sCodProd unchanged or partly
            ' set.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' textGrid is a running copy of the quantity text. It is kept in step by appending each
    ''' accepted character and dropping the last one on backspace, so it does not follow pasted text
    ''' or the caret position.
    ''' </summary>
    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim carac As Char
        Dim dec As Integer
        Dim longint As Integer
        Dim longMax As Integer

        Try
            carac = e.KeyChar
            ' longint is the allowance for digits before the decimal point, and dec adds the
            ' decimal places.
            longint = 18

            If Ccantidad.Index = columna Then
                ' dec is set only for the quantity column, the only branch that reads it.
                dec = decCantidad
            End If

            If columna = Ccantidad.Index Then
                'solo aceptar numeros
                If Char.IsDigit(carac) Or carac = ChrW(Keys.Back) Or carac = "." Then
                    ' lentgh < max-1 indica que el '.' cuenta como caracter y permitañ escribir
                    If carac <> ChrW(Keys.Back) Then

                        If textGrid.Contains(".") Then

                            ' longMax counts the digits after the dot. With dec = 2, "12.5" gives
                            ' 1, so one more digit is accepted, and "12.55" gives 2, so further
                            ' keys are blocked.
                            longMax = CInt(textGrid.Split(".")(1).ToString.Length)
                            ' Once a dot is present, a key is accepted only while the part after
                            ' the dot is shorter than dec and the text has at most longint + dec -
                            ' 1 characters, which is 19 when dec = 2.
                            If longMax < dec And CInt(textGrid.Length) <= longint + dec - 1 Then
                                textGrid = textGrid + carac
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        Else
                            ' Without a dot, text of up to longint + dec - 2 characters may grow.
                            ' With dec = 2 that is 18 characters before the key and 19 after.
                            If CInt(textGrid.Length) <= longint + dec - 2 Then
                                textGrid = textGrid + carac
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If

                        End If

                    Else
                        ' Backspace is left unhandled so the control deletes the character, and
                        ' textGrid is trimmed to match. The guard avoids Substring on empty text.
                        If textGrid.Length > 0 Then
                            textGrid = textGrid.Substring(0, textGrid.Length - 1)
                        End If
                    End If
                Else
                    ' Setting Handled swallows any other key, such as letters or a minus sign.
                    e.Handled = True
                End If
            Else
                ' In other columns the pressed key becomes the initial search text. sTextoF3 is
                ' cleared afterward so later searches start empty.
                If DgvPedidos.CurrentCell.ColumnIndex = Ccodigo.Index Then
                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim sValor As String = Nothing
                    desplegarVentana(sValor)
                    DgvPedidos.EndEdit()
                    ' The chosen code is written to column 0, the column desplegarVentana treats
                    ' as the product code.
                    DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value = sValor
                    OdbConnection.sTextoF3 = ""
                ElseIf DgvPedidos.CurrentCell.ColumnIndex = Calmacen.Index Then
                    OdbConnection.sTextoF3 = CStr(e.KeyChar)
                    Dim sValor As String = Nothing
                    desplegarVentana(sValor)
                    DgvPedidos.EndEdit()
                    DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = sValor
                    OdbConnection.sTextoF3 = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Although all parameters are ByRef, the function only reads them. The popup is positioned
    ''' from r, the cell rectangle stored by ponerboton, converted to screen coordinates.
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        Dim p As String
        Dim p2 As Point
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")

        p2.X = r.X
        p2.Y = r.Y

        p2 = DgvPedidos.PointToScreen(p2)

        p = ""
        ' Visualiza la forma de manera modal
        f.StartPosition = FormStartPosition.Manual
        ' The search form receives its query parts through the OdbConnection globals. Any other
        ' form, such as Frmvts09, receives only the current product code in GCampo1.
        If f.Name = "FrmGen002_Busquedas" Then
            ' Envia los parametros
            OdbConnection.GCampo1 = cmp1
            OdbConnection.GCampo2 = cmp2
            OdbConnection.GCampo3 = cmp3
            OdbConnection.Gtabla = tbl
            OdbConnection.GCondicion = cond
            My.Forms.FrmGen002_Busquedas.cargaMiDT = cFND_noCargaMiDT

            f.Left = p2.X

            ' For cells low on the screen the form opens 188 pixels above, so Y = 500 gives Top
            ' 312. Otherwise it opens 20 pixels below, so Y = 300 gives Top 320.
            If p2.Y > 420 Then
                f.Top = p2.Y + 110 - 298
            Else
                f.Top = p2.Y + 20
            End If
        Else
            f.Left = p2.X + 30
            f.Top = p2.Y + 10
            OdbConnection.GCampo1 = DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value.ToString.Trim
        End If
        ' ShowDialog blocks until the form closes, so the values below are read only after the
        ' user chooses.
        f.ShowDialog()
        btnGrid.Visible = True
        ' The value read back depends on columna: codes for the product, warehouse and quantity columns, and the
        ' description for column 4. Any other column returns "".
        If columna = 0 Or columna = Calmacen.Index Then
            p = My.Forms.FrmGen002_Busquedas.GCodigo
        ElseIf columna = 4 Then
            p = My.Forms.FrmGen002_Busquedas.GDescripcion
        ElseIf columna = Ccantidad.Index Then
            p = My.Forms.FrmGen002_Busquedas.GCodigo
        End If
        Return p
    End Function

    ''' <summary>
    ''' Decides per entered column whether the popup button appears. For the quantity column it
    ''' instead may open Frmvts09 straight away.
    ''' </summary>
    Private Sub ubicarCelda(ByVal col1 As Integer, ByVal ren1 As Integer)
        If col1 = Ccodigo.Index Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
            If Ccodigo.ReadOnly = False Then
                ponerboton()
            End If
        ElseIf col1 = Calmacen.Index Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
            If Calmacen.ReadOnly = False Then
                ponerboton()
            End If
        ElseIf col1 = Ccantidad.Index Then
            Dim banderaCorte As String = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' banderaCorte comes from the product's characteristics flag. The third system
                ' type assigns 0, which becomes "0", so Frmvts09 never opens there.
                banderaCorte = iClsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "'", "S")
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    banderaCorte = iClsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & CStr(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "").Replace("'", "''") & "'", "S")
                Else
                    banderaCorte = 0
                End If
            End If


            If banderaCorte = "1" Then
                If Ccantidad.ReadOnly = False Then
                    Frmvts09.renglonGrid = DgvPedidos.CurrentRow.Index
                    ' Frmvts09.banderaG is 1 when the current row is not the grid's last row and 2
                    ' when it is.
                    If DgvPedidos.CurrentRow.Index < DgvPedidos.RowCount - 1 Then
                        Frmvts09.banderaG = 1
                    Else
                        Frmvts09.banderaG = 2
                    End If
                    Frmvts09.Label1.Text = DgvPedidos.Item(5, DgvPedidos.CurrentRow.Index).Value
                    Frmvts09.lblElimina.Visible = True
                    ' Empty query strings are passed because the Frmvts09 path of catalogoF3 uses
                    ' only the form. With columna on the quantity column, the result comes from
                    ' FrmGen002_Busquedas.GCodigo and is converted to Double.
                    Dim p As Double = catalogoF3("", "", "", "", "", Frmvts09)
                    If p > 0 Then
                        ' A positive result is formatted with iDecimalesUnidades decimals, so 3.5
                        ' with 2 decimals gives "3.50".
                        DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(p, OdbConnection.iDecimalesUnidades)
                    End If
                End If
            Else
                ' A product without the flag gets no button on its quantity cell.
                btnGrid.Visible = False
            End If
        ElseIf col1 = Cobserv.Index Then
            If Cobserv.ReadOnly = False Then
                ponerboton()
            End If
        Else
            btnGrid.Visible = False
        End If
    End Sub

    Private Sub ponerboton()
        ' r keeps the visible part of the current cell and is later read by catalogoF3 to place
        ' its popup.
        r = DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)
        DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, False)

        Dim w As Integer = r.X + r.Width - btnGrid.Width

        ' Right-aligns the button in the cell. A cell at X 100 and width 80 with a 20-pixel button
        ' gives left 167 and top r.Y + 3.
        btnGrid.Location = New Point(w + 7, r.Y + 3)
        btnGrid.Visible = True
    End Sub

End Class
