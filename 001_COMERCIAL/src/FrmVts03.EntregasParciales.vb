' Manages the partial deliveries of an order line. It checks the partial quantity typed by the
' user, then adds a row to the in-memory table dttDatosEntregasP. Old and new values in that row
' come from the selected rows of dgvDetallesP and dgvPedidos. Rows are deleted from the bound grid
' dgvEntregasP, and the floating date picker dtpFechaCam is placed over date cells when they are
' clicked. Saving locks the form and starts BackgroundWorker5. The handlers share datCargados,
' visibleDTPFecha and fechaOriginal, and datCargados decides whether CellEnter and CellLeave act
' at all.
Imports Newtonsoft.Json
Imports System.Web
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.IdentityModel.Tokens.Jwt
Imports System.Security.Claims

Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

#Region "    DECLARACIONES"

#End Region

#Region "    EVENTOS"
    ''' <summary>
    ''' The new row's ident and embarque come from a configuration flag and from the line's
    ''' CIMPORTE01. With the flag off, the row gets CONST_actualizaC. With the flag on and
    ''' CIMPORTE01 zero, it gets CONST_nuevo. With the flag on and a nonzero value, it gets
    ''' CONST_actualizaG, and only if the quantity is an exact multiple of that value.
    ''' </summary>
    Private Sub tstCrearEP_Click(sender As Object, e As EventArgs) Handles tstCrearEP.Click

        Dim valor As Decimal = 0
        ' An empty box or a lone "." would fail the conversion, so valor stays 0 and the zero
        ' message is shown. Any other non-numeric text throws at CType.
        If Not txtDCantPar.Text = "" And Not txtDCantPar.Text = "." Then : valor = CType(txtDCantPar.Text, Decimal) : End If
        If valor = 0 Then
            txtDCantPar.Text = ""
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad parcial no puede ser cero", CONST_error)
            txtDCantPar.Focus()
        Else
            Dim valorpen As Decimal
            valorpen = CType(Me.txtDCantSur.Text, Decimal)
            ' Equal is allowed. With 10 pending, a partial of 10 passes and 10.5 is rejected.
            If (valor > valorpen) Then
                txtDCantPar.SelectAll()
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad parcial no puede ser mayor a la cantidad pendiente por surtir", CONST_preven)
                txtDCantPar.Focus()
            Else
                Dim dgvF As Integer
                ' Both grids need a current row here; with no selection, CurrentRow is Nothing and
                ' reading Index throws.
                dgvF = CType(dgvDetallesP.CurrentRow.Index, Short)
                Dim dgvF2 As Integer
                dgvF2 = CType(dgvPedidos.CurrentRow.Index, Short)

                Dim cd As String
                cd = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDDOCUM01").Index, dgvF).Value)
                Dim cm As String
                cm = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIDMOVIM01").Index, dgvF).Value)
                Dim fp As String
                fp = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("folioD").Index, dgvF).Value)
                Dim cliente As String
                ' Customer data comes from the selected order row (dgvF2), while every other value
                ' comes from the selected detail row (dgvF).
                cliente = Trim(dgvPedidos.Item(dgvPedidos.Columns("CCODIGOC01").Index, dgvF2).Value)
                Dim nomcliente As String
                nomcliente = Trim(dgvPedidos.Item(dgvPedidos.Columns("nombreP").Index, dgvF2).Value)
                Dim fechaA As Date
                fechaA = CType(Trim(dgvDetallesP.Item(dgvDetallesP.Columns("fechaD").Index, dgvF).Value), Date)
                Dim fechaN As Date
                fechaN = CType(dtpDFechaEP.Text, Date)
                Dim cantidad As Double
                cantidad = CType(Trim(txtDCantPar.Text), Double)
                Dim fechaserver As Date
                fechaserver = ICLSLlenaControl.FechaServer
                Dim precioA As String
                precioA = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("PRECIO").Index, dgvF).Value)
                Dim precioN As String
                ' Old and new price are read from the same PRECIO cell, so every new row starts
                ' with the two prices equal.
                precioN = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("PRECIO").Index, dgvF).Value)

                Dim valor01 As Double
                ' The line's CIMPORTE01 is the multiple that the quantity must fit when the flag
                ' read below is on.
                valor01 = Trim(dgvDetallesP.Item(dgvDetallesP.Columns("CIMPORTE01").Index, dgvF).Value)
                Dim bit01 As Boolean

                ' The flag comes from tblconfiguraciontk, entry ident 15 for document type 101. It
                ' decides whether the multiple rule is applied.
                bit01 = CType(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident = 15 AND ctipodoc = 101", "S"), Boolean)

                If bit01 = True Then
                    ' With a zero multiple the Mod test below would divide by zero. Such lines
                    ' skip the check, get CONST_nuevo and embarque 0.
                    If valor01 = 0 Then
                        Dim fila As DataRow
                        fila = dttDatosEntregasP.NewRow
                        fila.Item("ident") = CONST_nuevo
                        fila.Item("IDDOC") = cd
                        fila.Item("IDMOV") = cm
                        fila.Item("FPEDIDO") = fp
                        fila.Item("CODIGOC") = cliente
                        fila.Item("NOMBREC") = nomcliente
                        fila.Item("FECHAANT") = fechaA
                        fila.Item("FECHANUE") = fechaN
                        fila.Item("CANTIDAD") = cantidad
                        fila.Item("LOGACT") = fechaserver
                        fila.Item("PRECIOANT") = precioA
                        fila.Item("PRECIONVO") = precioN
                        fila.Item("embarque") = 0
                        fila.Item("OBSERVA") = txtDObserva.Text
                        fila.Item("FECHAR") = fechaN
                        ' CANTIDADR holds a formatted string rounded to CONST_Redondeoc decimals,
                        ' while CANTIDAD holds the raw Double.
                        fila.Item("CANTIDADR") = FormatNumber(cantidad, CONST_Redondeoc, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        dttDatosEntregasP.Rows.Add(fila)
                        ' The box is reset to "0", so clicking again without new input lands in
                        ' the zero-quantity message.
                        txtDCantPar.Text = "0"
                    Else
                        ' Both values go through strings to Decimal, so the remainder is exact
                        ' decimal arithmetic. For example, 24 Mod 6 = 0 is accepted and 25 Mod 6 =
                        ' 1 is rejected.
                        If Decimal.Parse(CType(cantidad, String)) Mod Decimal.Parse(CType(valor01, String)) = 0 Then
                            Dim fila As DataRow
                            fila = dttDatosEntregasP.NewRow
                            fila.Item("ident") = CONST_actualizaG
                            fila.Item("IDDOC") = cd
                            fila.Item("IDMOV") = cm
                            fila.Item("FPEDIDO") = fp
                            fila.Item("CODIGOC") = cliente
                            fila.Item("NOMBREC") = nomcliente
                            fila.Item("FECHAANT") = fechaA
                            fila.Item("FECHANUE") = fechaN
                            fila.Item("CANTIDAD") = cantidad
                            fila.Item("LOGACT") = fechaserver
                            fila.Item("PRECIOANT") = precioA
                            fila.Item("PRECIONVO") = precioN
                            fila.Item("embarque") = 1
                            fila.Item("OBSERVA") = txtDObserva.Text
                            fila.Item("FECHAR") = fechaN
                            fila.Item("CANTIDADR") = FormatNumber(cantidad, CONST_Redondeoc, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                            dttDatosEntregasP.Rows.Add(fila)
                            txtDCantPar.Text = "0"
                        Else
                            txtDCantPar.SelectAll()
                            txtDCantPar.Focus()
                            ' The suggestion rounds up to the next multiple. For 25 with a
                            ' multiple of 6: Fix(4.16) = 4, plus 1 is 5, times 6 gives 30.
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad no cuadra a cajas, cantidad sugerida: " & ((Fix(cantidad / valor01) + 1) * valor01), CONST_preven)
                        End If
                    End If
                Else
                    Dim fila As DataRow
                    fila = dttDatosEntregasP.NewRow
                    fila.Item("ident") = CONST_actualizaC
                    fila.Item("IDDOC") = cd
                    fila.Item("IDMOV") = cm
                    fila.Item("FPEDIDO") = fp
                    fila.Item("CODIGOC") = cliente
                    fila.Item("NOMBREC") = nomcliente
                    fila.Item("FECHAANT") = fechaA
                    fila.Item("FECHANUE") = fechaN
                    fila.Item("CANTIDAD") = cantidad
                    fila.Item("LOGACT") = fechaserver
                    fila.Item("PRECIOANT") = precioA
                    fila.Item("PRECIONVO") = precioN
                    fila.Item("embarque") = 1
                    fila.Item("OBSERVA") = txtDObserva.Text
                    fila.Item("FECHAR") = fechaN
                    fila.Item("CANTIDADR") = FormatNumber(cantidad, CONST_Redondeoc, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    dttDatosEntregasP.Rows.Add(fila)
                    txtDCantPar.Text = "0"
                End If

            End If
        End If

        'VERIFICA SI FECHA DE ENTREGA ESTA EN BLANCO
        If txtDFechaEnt.Text = "" Then
            ' This check runs after every branch above, including after a row was added. So an
            ' empty delivery date clears the quantity and shows this prompt in every case.
            txtDCantPar.Text = ""
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de seleccionar alguno de los detalles del pedido del cual desea crear entregas parciales", CONST_preven)
        End If
    End Sub

    ''' <summary>
    ''' Setting datCargados to 0 makes CellEnter and CellLeave do nothing while the save runs, and
    ''' the form is locked (1 = 1 is True) before the worker starts.
    ''' </summary>
    Private Sub tstGuardarCambiosEP_Click(sender As Object, e As EventArgs) Handles tstGuardarCambiosEP.Click

        ' Only the table's existence is checked. An existing but empty table still starts the
        ' save.
        If Not dttDatosEntregasP Is Nothing Then
            datCargados = 0
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", CONST_normal)
            ICLSLlenaControl.BloqueaControl(Me, 1 = 1)
            ' RunWorkerAsync throws if the worker is still busy, so a new start must wait until
            ' the previous one finishes.
            BackgroundWorker5.RunWorkerAsync()
        Else
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No existen datos de entrega para guardar", CONST_error)
        End If

    End Sub

    'ELIMINAR EN GRID
    Private Sub tstEliminarEP_Click(sender As Object, e As EventArgs) Handles tstEliminarEP.Click

        ' Only rows with embarque 1 whose date is later than tomorrow are deleted. With server
        ' date the 10th, a row for the 12th is deleted and one for the 11th is refused. Rows with
        ' embarque 0 are ignored without a message.
        If dgvEntregasP.Rows.Count > 0 Then
            If Trim(dgvEntregasP.Item("embarque", dgvEntregasP.CurrentCell.RowIndex).Value) = 1 Then
                Dim fecha As String
                fecha = dgvEntregasP.Item("fechanue", dgvEntregasP.CurrentCell.RowIndex).Value
                If CType(fecha, Date) > DateAdd("d", 1, ICLSLlenaControl.FechaServer.Date) Then
                    ' Deleting through the DataRowView marks the bound DataRow as deleted; a row
                    ' that was added and never accepted is removed outright.
                    CType(dgvEntregasP.CurrentRow.DataBoundItem, DataRowView).Delete()
                Else
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede eliminar por que la fecha de entrega parcial es menor a la actual.", CONST_preven)
                End If
            End If
        Else
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Actualmente no tiene entregas parciales activas", CONST_error)
        End If

    End Sub

    Private Sub dgvEntregasP_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEntregasP.CellClick

        ' The cursor is converted to coordinates relative to the form by subtracting the form
        ' position and fixed offsets of 3 and 25. The Y value then selects where the picker goes.
        Dim posX As Integer = Cursor.Position.X - Me.Location.X - 3
        Dim posY As Integer = Cursor.Position.Y - Me.Location.Y - 25
        ' Only the row whose index equals gintActualizar reacts, and only in column 5 or 6.
        If e.RowIndex = gintActualizar Then
            If e.ColumnIndex = 5 Then
                If Trim(dgvEntregasP.Item("embarque", e.RowIndex).Value) = 1 Then
                    ' The Y bands overlap (for example 21–43 matches this test and the next one).
                    ' When several tests match, the later assignment decides the picker position.
                    If posY - dgvEntregasP.Location.Y > 5 And posY - dgvEntregasP.Location.Y < 44 Then
                        dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 5, dgvEntregasP.Location.Y - 20)
                    End If
                    If posY - dgvEntregasP.Location.Y > 20 And posY - dgvEntregasP.Location.Y < 81 Then
                        dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 81, dgvEntregasP.Location.Y + 1)
                    End If
                    If posY - dgvEntregasP.Location.Y > 146 And posY - dgvEntregasP.Location.Y < 185 Then
                        dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 427, dgvEntregasP.Location.Y + 40)
                    End If
                    If posY - dgvEntregasP.Location.Y > 345 And posY - dgvEntregasP.Location.Y < 384 Then
                        dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 235, dgvEntregasP.Location.Y + 192)
                    End If
                    visibleDTPFecha = 2
                    fechaOriginal = dgvEntregasP.Item(e.ColumnIndex, e.RowIndex).Value
                    ' The picker only opens when the original date is later than tomorrow.
                    ' visibleDTPFecha ends at 1 when it opens and at 2 when it stays hidden.
                    If CType(fechaOriginal, Date) > DateAdd("d", 1, ICLSLlenaControl.FechaServer.Date) Then
                        dtpFechaCam.Visible = True
                        ' MinDate is first dropped to the picker's lowest value so that assigning
                        ' Text cannot fall below an old MinDate and throw. It is then raised to
                        ' the original date, so the date can only be moved later.
                        dtpFechaCam.MinDate = CType("01/01/1753", Date)
                        dtpFechaCam.Text = fechaOriginal
                        dtpFechaCam.MinDate = CType(fechaOriginal, Date)
                        visibleDTPFecha = 1
                        dtpFechaCam.Select()
                    Else
                        dtpFechaCam.Visible = False
                    End If
                End If
            End If

            ' Column 6 opens the picker only for rows dated later than tomorrow whose CANTIDADR is
            ' zero. The embarque value is not checked here.
            If e.ColumnIndex = 6 Then
                Dim fecha_2 As String
                fecha_2 = dgvEntregasP.Item("fechanue", e.RowIndex).Value
                If CType(fecha_2, Date) > DateAdd("d", 1, ICLSLlenaControl.FechaServer.Date) Then
                    If CType(Trim(dgvEntregasP.Item("cantidadr", e.RowIndex).Value), Double) = 0 Then

                        If posY - dgvEntregasP.Location.Y > 14 And posY - dgvEntregasP.Location.Y < 155 Then
                            dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 283, dgvEntregasP.Location.Y + 12)
                        End If
                        If posY - dgvEntregasP.Location.Y > 174 And posY - dgvEntregasP.Location.Y < 305 Then
                            dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 402, dgvEntregasP.Location.Y + 32)
                        End If
                        If posY - dgvEntregasP.Location.Y > 306 And posY - dgvEntregasP.Location.Y < 390 Then
                            dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 369, dgvEntregasP.Location.Y + 73)
                        End If
                        If posY - dgvEntregasP.Location.Y > 134 And posY - dgvEntregasP.Location.Y < 213 Then
                            dtpFechaCam.Location = New System.Drawing.Point(dgvEntregasP.Location.X + 30, dgvEntregasP.Location.Y + 102)
                        End If
                        visibleDTPFecha = 3
                        fechaOriginal = dgvEntregasP.Item(e.ColumnIndex, e.RowIndex).Value
                        ' The picker never allows dates before the server date. If the stored date
                        ' is not in the future, the picker starts at the server date instead.
                        If CType(fechaOriginal, Date) > ICLSLlenaControl.FechaServer.Date Then
                            dtpFechaCam.MinDate = CType("01/01/1753", Date)
                            dtpFechaCam.Text = fechaOriginal
                            dtpFechaCam.MinDate = ICLSLlenaControl.FechaServer.Date
                        Else
                            dtpFechaCam.MinDate = CType("01/01/1753", Date)
                            dtpFechaCam.Text = ICLSLlenaControl.FechaServer.Date
                            dtpFechaCam.MinDate = ICLSLlenaControl.FechaServer.Date
                        End If
                        dtpFechaCam.Visible = True
                        ' visibleDTPFecha is set to 3 and then overwritten with 0 before the
                        ' picker takes focus.
                        visibleDTPFecha = 0
                        dtpFechaCam.Select()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub dgvEntregasP_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEntregasP.CellEnter
        ' This logic runs only when datCargados is 1; the save sets it to 0, which turns it off.
        If datCargados = 1 Then
            If e.ColumnIndex = CONST_FechaX Or e.ColumnIndex = CONST_FechaX2 Then
                ' The embarque value is read from the current cell's row, while the date is read
                ' from e.RowIndex. In the date columns, rows with embarque 1 dated later than
                ' tomorrow become read-only, nearer ones stay editable, and all other rows are
                ' read-only.
                If Trim(dgvEntregasP.Item("embarque", dgvEntregasP.CurrentCell.RowIndex).Value) = 1 Then
                    Dim fecha_2 As String
                    fecha_2 = dgvEntregasP.Item("fechanue", e.RowIndex).Value
                    If CType(fecha_2, Date) > DateAdd("d", 1, ICLSLlenaControl.FechaServer.Date) Then
                        dgvEntregasP.ReadOnly = True
                    Else
                        dgvEntregasP.ReadOnly = False
                    End If
                Else
                    dgvEntregasP.ReadOnly = True
                End If
            Else
                ' Every column other than the two date columns leaves the grid editable.
                dgvEntregasP.ReadOnly = False
            End If
        End If
    End Sub

    Private Sub dgvEntregasP_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEntregasP.CellLeave
        If datCargados = 2 Then
            ' With datCargados at 2, leaving a cell clears the message area by passing empty text
            ' with code 99.
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 99)
        End If
    End Sub

#End Region

End Class
