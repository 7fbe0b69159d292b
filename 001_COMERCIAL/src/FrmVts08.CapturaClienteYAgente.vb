' Handles entry on the order form's header and grid cells. It validates the customer and
' sales-agent codes, fills their name and RFC boxes, proposes line delivery dates and places
' helper controls over the active grid cell. Every lookup branches on OdbConnection.sTipoSistema
' and queries one of three back ends (Mgw tables, adm tables, or the org customer and employee
' tables) through IClsDevuelveDts.DevuelveValor; the code treats a returned text of "NULL" as not
' found. Enter is turned into Tab so that focus leaves a code box and its LostFocus validation
' runs, while F2 opens the Catalogo search. ubicarCelda decides per column whether ponerboton
' overlays btnGrid, ponerdtpicker overlays dtpFechaProd, or btnGrid is hidden.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proposes a delivery date for the last grid row and copies the date of the row above it into
    ''' dtpFechaProd, so the grid needs at least two rows. For stock type gvntlcktr, the offset is
    ''' the day count stored under ident 14 in tblconfiguraciontk, and it applies only while that
    ''' row's CidMov is empty. Otherwise the offset is a fixed two days and applies only to an
    ''' unsaved order (idPedido = 0). Example: an order date of 10 March with a setting of 3 gives
    ''' 13 March, written as a short date.
    ''' </summary>
    Private Sub fechaProd()
        If varClienteStock = enuStock.gvntlcktr Then
            If DgvPedidos.Item(CidMov.Index, DgvPedidos.RowCount - 1).Value = "" Then
                Dim dias As Integer = Me.IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident = 14", "S")
                DgvPedidos.Item(Cfechaext.Index, DgvPedidos.RowCount - 1).Value = FormatDateTime(DateAdd(DateInterval.Day, dias, dtpFechaPed.Value), 2)
                dtpFechaProd.Value = DgvPedidos.Item(Cfechaext.Index, DgvPedidos.RowCount - 2).Value
            End If
        Else
            If idPedido = 0 Then
                ' Format 0 is the general date format, not the short date used in the branch
                ' above, so a non-midnight time in dtpFechaPed stays in the cell text.
                DgvPedidos.Item(Cfechaext.Index, DgvPedidos.RowCount - 1).Value = FormatDateTime(DateAdd(DateInterval.Day, 2, dtpFechaPed.Value), 0)
                dtpFechaProd.Value = DgvPedidos.Item(Cfechaext.Index, DgvPedidos.RowCount - 2).Value
            End If
        End If


    End Sub

    ''' <summary>
    ''' This handler serves both code boxes, so the agent box shows the same customer prompt.
    ''' </summary>
    Private Sub TxtCodigo_GotFocus(sender As Object, e As EventArgs) Handles TxtCodigo.GotFocus, txtCodAgente.GotFocus
        Me.ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Ingrese el código del cliente y presione F2 para buscar", 2)

    End Sub

    Private Sub TxtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCodigo.KeyPress, txtCodAgente.KeyPress

        ' Turning Enter into Tab moves focus onward, and that fires the LostFocus validation
        ' below.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub TxtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCodigo.KeyUp
        ' codigoAnterior is kept so that, on an order that already has lines, choosing the same
        ' customer again in the search skips the reload below.
        If e.KeyCode = Keys.F2 Then
            Dim codigoAnterior As String = TxtCodigo.Text

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Each filter fragment ends in AND, so the clause is completed inside Catalogo;
                ' only rows with CTIPOCLI01 = 1 are offered.
                Me.Catalogo("Ccodigoc01", "Crazonso01", "CRFC", "Mgw10002", "WHERE CTIPOCLI01 = 1 AND ", TxtCodigo, 0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                Me.Catalogo("CCODIGOCLIENTE", "CRAZONSOCIAL", "CRFC", "admClientes", "WHERE CTIPOCLIENTE = 1 AND ", TxtCodigo, 0)
            Else
                ' The org back end lists only customers owned by the current company (iIdEmpresa)
                ' and leaves out BlackListStatusID 3; the left join to orgIdentificationKey keeps
                ' customers that have no identification value.
                Catalogo("be.BusinessEntityKey", "be.OfficialName", "ik.IdentificationValue",
                "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID",
                "WHERE c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and isnull(c.BlackListStatusID, 0) <> 3 and ", TxtCodigo, 0)
            End If

            ' With lines already entered, this runs after F2 only when a different customer was
            ' picked; a new order without lines always loads the customer here.
            If TxtCodigo.Text <> codigoAnterior OrElse DgvPedidos.RowCount = 1 Then
                vaciarCliente()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates the typed customer code in two queries, first existence and then status, and only
    ''' after that fills TxtNombre and TxtRfc. Quotes are doubled in every literal so that a code
    ''' such as O'Neil stays inside the SQL string. An empty box does nothing, and any exception is
    ''' shown in a message box.
    ''' </summary>
    Private Sub TxtCodigo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigo.LostFocus
        Try
            If TxtCodigo.Text <> "" Then
                Dim existe As String
                Dim estado As String

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    existe = Me.IClsDevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    existe = Me.IClsDevuelveDts.DevuelveValor("CESTATUS", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                Else
                    ' Existence and status both come from the same computed column, which is 0 for
                    ' BlackListStatusID 3 and 1 otherwise.
                    existe = Me.IClsDevuelveDts.DevuelveValor("case when isnull(c.BlackListStatusID, 0) = 3 then 0 else 1 end as Cestatus",
                "orgCustomer c inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID",
                "where be.BusinessEntityKey = '" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                End If

                If existe <> "NULL" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        estado = Me.IClsDevuelveDts.DevuelveValor("Cestatus", "Mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim()
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        estado = Me.IClsDevuelveDts.DevuelveValor("Cestatus", "admClientes", "WHERE ccodigocliente='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim()
                    Else
                        estado = Me.IClsDevuelveDts.DevuelveValor("case when isnull(c.BlackListStatusID, 0) = 3 then 0 else 1 end as Cestatus",
                "orgCustomer c inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID",
                "where be.BusinessEntityKey = '" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                    End If
                    ' estado is text compared with 1, so "1" passes and any other status,
                    ' including the 0 computed for the org back end, is reported as inactive.
                    If estado = 1 Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            TxtNombre.Text = Me.IClsDevuelveDts.DevuelveValor("Crazonso01", "Mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                            TxtRfc.Text = Me.IClsDevuelveDts.DevuelveValor("Crfc", "Mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            TxtNombre.Text = Me.IClsDevuelveDts.DevuelveValor("CRAZONSOCIAL", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                            TxtRfc.Text = Me.IClsDevuelveDts.DevuelveValor("Crfc", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")

                            ' The adm branch turns an RFC returned as the text NULL into an empty
                            ' box; the other branches show whatever comes back.
                            If TxtRfc.Text = "NULL" Then
                                TxtRfc.Text = ""
                            End If
                        Else
                            TxtNombre.Text = Me.IClsDevuelveDts.DevuelveValor("be.OfficialName",
                                "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID",
                                "WHERE be.BusinessEntityKey='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                            TxtRfc.Text = Me.IClsDevuelveDts.DevuelveValor("ik.IdentificationValue",
                                "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID",
                                "WHERE be.BusinessEntityKey='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                        End If
                        ' vaciarCliente runs here only when the grid holds more than one row; for
                        ' a new order without lines, the F2 path calls it instead.
                        If DgvPedidos.RowCount > 1 Then
                            vaciarCliente()
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "El cliente está dado de baja", 4)
                    End If
                Else
                    ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "¡El código del producto no existe!", 5)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub TxtCodAgente_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodAgente.KeyUp
        ' F2 opens the agent search, and the description picked in FrmGen002_Busquedas is then
        ' copied, trimmed, into txtAgente.
        If e.KeyCode = Keys.F2 Then

            ' For the org back end, only active employees (StatusID 1) in a sales position whose
            ' business entity key equals the text in TxtCodigo are offered, so the customer code
            ' must be entered first.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Me.Catalogo("Ccodigoa01", "Cnombrea01", "cidagente", "Mgw10001", "WHERE ", txtCodAgente, 0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                Me.Catalogo("CCODIGOAGENTE", "CNOMBREAGENTE", "CIDAGENTE", "admAgentes", "WHERE ", txtCodAgente, 0)
            Else
                'Solo se puede seleccionar información del encargado de ventas de la empresa 
                Me.Catalogo("c.ContactID", "c.FirstName + ' ' + c.LastNameFather", "e.EmployeeNumber",
                            " orgEmployee e left join orgContact c on e.ContactID = c.ContactID left join orgArea a on e.AreaID = a.AreaID left join orgDepartment d on a.AreaID = d.AreaID left join orgEmployeePosition ep on d.DepartmentID = ep.DepartmentID left join orgBusinessEntity be on e.BusinessEntityID = be.BusinessEntityID",
                            " where e.StatusID = 1 and ep.SalesPosition = 1 and be.BusinessEntityKey = '" & TxtCodigo.Text.Replace("'", "''") & "' and ", txtCodAgente, 0)
            End If
            txtAgente.Text = FrmGen002_Busquedas.GDescripcion.Trim
        End If
    End Sub

    ''' <summary>
    ''' Looks up the agent code and copies the trimmed name into txtAgente; an unknown code shows a
    ''' message and moves focus to pnlMsg instead.
    ''' </summary>
    Private Sub TxtCodAgente_LostFocus(sender As Object, e As EventArgs) Handles txtCodAgente.LostFocus
        Try
            If txtCodAgente.Text <> "" Then
                Dim existe As String

                ' AdminPAQ reads Mgw10001, the commercial back end checks admAgentes, and the
                ' third back end reads its employee tables.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    existe = Me.IClsDevuelveDts.DevuelveValor("Cnombrea01", "Mgw10001", "WHERE Ccodigoa01='" & txtCodAgente.Text.Replace("'", "''") & "'", "S")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    existe = Me.IClsDevuelveDts.DevuelveValor("CNOMBREAGENTE", "admAgentes", "WHERE CCODIGOAGENTE='" & txtCodAgente.Text.Replace("'", "''") & "'", "S")
                Else
                    ' ContactID is cast to varchar so it can be compared with the typed text.
                    existe = Me.IClsDevuelveDts.DevuelveValor("c.FirstName + ' ' + c.LastNameFather", "orgEmployee e inner join orgContact c on e.ContactID = c.ContactID", "WHERE cast(c.ContactID as varchar(20))='" & txtCodAgente.Text.Replace("'", "''") & "'", "S")
                End If
                If existe <> "NULL" Then
                    txtAgente.Text = existe.Trim()
                Else
                    ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "¡El código de agente no existe!", 5)
                    Me.pnlMsg.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the helper for the current cell's column. btnGrid is shown for editable code,
    ''' warehouse and observation cells, for price only when listaPre is the text True, and for
    ''' quantity only when the product's characteristics flag is 1. dtpFechaProd is shown for the
    ''' date column, and btnGrid is hidden for every other column.
    ''' </summary>
    Private Sub ubicarCelda(col1 As Integer, ren1 As Integer)
        If col1 = Ccodigo.Index Then
            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 9)
            If Ccodigo.ReadOnly = False Then
                ponerboton()
            End If


        ElseIf col1 = Calmacen.Index Then
            ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 9)
            If Calmacen.ReadOnly = False Then
                ponerboton()
            End If

        ElseIf col1 = Cprecio.Index Then

            DgvPedidos.Item(Cprecio.Index, Me.DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            If Me.listaPre = "True" Then
                If Cprecio.ReadOnly = False Then
                    ponerboton()
                End If
            Else
                btnGrid.Visible = False
            End If

        ElseIf col1 = Ccantidad.Index Then
            Dim res As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The product code is read from the current row; Convert.ToString turns an empty
                ' cell into an empty string before the quotes are doubled.
                res = Me.IClsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(Me.DgvPedidos.Item(Ccodigo.Index, Me.DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                res = Me.IClsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(Me.DgvPedidos.Item(Ccodigo.Index, Me.DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
            Else
                ' The org back end gets 0, which becomes the text "0", so its quantity cells never
                ' show the button.
                res = 0
            End If
            If res = "1" Then
                If Ccantidad.ReadOnly = False Then
                    ponerboton()
                End If
            Else
                btnGrid.Visible = False
            End If

        ElseIf col1 = Cfechaext.Index Then
            ' The picker is shown only while the date column is read-only, so dates are changed
            ' through dtpFechaProd rather than typed.
            If Cfechaext.ReadOnly = True Then
                ponerdtpicker()
            End If


        ElseIf col1 = Cobserv.Index Then
            If Cobserv.ReadOnly = False Then
                ponerboton()
            End If
        Else
            btnGrid.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Stores the cell rectangle in r and places btnGrid inside the cell's right edge, 3 pixels
    ''' below its top. The +3 and -3 cancel, so for a cell at X 100 with width 80 and a 20-pixel
    ''' button, the button lands at X 160.
    ''' </summary>
    Private Sub ponerboton()
        r = Me.DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)
        Me.DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)
        Dim newX As Integer = r.X + 3 + r.Width - btnGrid.Width
        btnGrid.Location = New Point(newX - 3, r.Y + 3)
        btnGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Covers the current cell with dtpFechaProd. Its width is set to the cell width first, so newX
    ''' equals r.X and the picker spans the cell exactly. It then loads the cell value through CDate
    ''' and takes focus.
    ''' </summary>
    Private Sub ponerdtpicker()

        r = Me.DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)
        Me.DgvPedidos.GetCellDisplayRectangle(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)
        dtpFechaProd.Width = r.Width
        Dim newX As Integer = r.X + 3 + r.Width - dtpFechaProd.Width
        dtpFechaProd.Location = New Point(newX - 3, r.Y + 3)
        dtpFechaProd.Visible = True
        dtpFechaProd.Value = CDate(DgvPedidos.Item(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex).Value)
        dtpFechaProd.Focus()

    End Sub
    Private Sub btnGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        Try
            ' col1 is passed as Nothing, and any exception raised while desplegarVentana runs is
            ' shown in a message box.
            Dim col1 As String = Nothing
            desplegarVentana(col1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

End Class
