' Deletes catalog rows from the form's grids and holds a set of small UI handlers for the same
' form. EliminarRegistrosSeleccionados picks a grid by index and removes rows that have no
' identifier from the grid only. It refuses protected identifiers and rows referenced elsewhere in
' the database, and otherwise calls ProcesoEliminar, which locks the form and starts
' BackgroundWorker4. The txtCS customer search writes field, table and filter settings into shared
' OdbConnection members before calling the generic F3 search, then reads the chosen record back
' from FrmGen002_Busquedas. The expander picture boxes open and close their group boxes using the
' form's expanded and grSize lists, indexed by the number in the picture box name.
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"

    'Menu

#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' The id selects the grid: 0 dgvCatVCierreP, 1 dgvCatVentas, 2 dgvCatPlaneacion, 3
    ''' dgvCatIMoldes, 4 dgvCatTesoreria, 5 dgvCatGDNLaborales, and any other id does nothing. Each
    ''' branch keeps the same order. A row with no identifier is removed from the grid with no
    ''' database work. A fixed identifier is refused, then a dependency lookup refuses referenced
    ''' rows, and only after both checks is ProcesoEliminar called.
    ''' </summary>
    Private Sub EliminarRegistrosSeleccionados(id As Integer)
        ' Counts dates of the selected non-working-day entry that fall inside a flagged production
        ' plan; only case 5 uses it.
        Dim iContador As Integer = 0
        Select Case id

            Case 0
                ' The null test reads row Tupla, whereas the later checks in this branch read the
                ' grid's CurrentRow.
                If IsDBNull(Me.dgvCatVCierreP.Item("VCPident", Tupla).Value) = True Then
                    Me.dgvCatVCierreP.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 5)
                Else
                    ' Identifier 43 is protected here; Exit Select leaves the whole Select Case,
                    ' so neither the dependency check nor the deletion runs.
                    If Me.dgvCatVCierreP.CurrentRow.Cells("VCPident").Value = 43 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 6)
                        Exit Select
                    End If

                    ' Any seguimientolog row whose observacio equals this identifier and whose
                    ' depto equals the trimmed department blocks the deletion; single quotes are
                    ' doubled so a department such as D'A becomes D''A inside the SQL literal.
                    If ICLSDevuelveDts.DevuelveBand("estado", "seguimientolog", "WHERE observacio = " & CInt(Me.dgvCatVCierreP.CurrentRow.Cells("VCPident").Value) & " AND depto = '" & Trim(Me.dgvCatVCierreP.CurrentRow.Cells("VCPdepto").Value).Replace("'", "''") & "'") = True Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                               " relacionado con movimientos existentes", 6)
                    Else
                        ' eliminarVentasGrid is assigned before ProcesoEliminar starts the worker:
                        ' case 0 stores 4 and case 1 stores 0, while cases 2 to 5 leave the value
                        ' it already holds.
                        eliminarVentasGrid = 4
                        ProcesoEliminar()
                    End If
                End If

            Case 1
                If IsDBNull(Me.dgvCatVentas.Item("Vident", Tupla).Value) = True Then
                    Me.dgvCatVentas.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
                Else
                    ' Identifier 48 is the protected entry for this grid, refused in the same way
                    ' as in case 0.
                    If Me.dgvCatVentas.CurrentRow.Cells("Vident").Value = 48 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 6)
                        Exit Select
                    End If

                    If ICLSDevuelveDts.DevuelveBand("estado", "seguimientolog", "WHERE observacio = " & CInt(Me.dgvCatVentas.CurrentRow.Cells("Vident").Value) & " AND depto = '" & Trim(Me.dgvCatVentas.CurrentRow.Cells("Vdepto").Value).Replace("'", "''") & "'") = True Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                               " relacionado con movimientos existentes", 6)
                    Else
                        eliminarVentasGrid = 0
                        ProcesoEliminar()
                    End If

                End If
            Case 2
                If IsDBNull(Me.dgvCatPlaneacion.Item("Pident", Tupla).Value) = True Then
                    Me.dgvCatPlaneacion.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
                Else
                    If Me.dgvCatPlaneacion.CurrentRow.Cells("Pident").Value = 52 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 6)
                        Exit Select
                    End If

                    ' Planning entries are checked against log_reprograma by motivo alone, with no
                    ' department filter.
                    If ICLSDevuelveDts.DevuelveBand("id_log", "log_reprograma", "WHERE motivo = " & CInt(Me.dgvCatPlaneacion.CurrentRow.Cells("Pident").Value)) = True Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                               " relacionado con movimientos existentes", 6)
                    Else
                        ProcesoEliminar()
                    End If

                End If
            Case 3
                If IsDBNull(Me.dgvCatIMoldes.Item("IMident", Tupla).Value) = True Then
                    Me.dgvCatIMoldes.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
                Else
                    If Me.dgvCatIMoldes.CurrentRow.Cells("IMident").Value = 3 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 1)
                        Exit Select
                    End If

                    ' A mold-property entry counts as in use when any moldes row has it as
                    ' propiedad; this refusal uses message code 5 rather than 6.
                    If ICLSDevuelveDts.DevuelveBand("id_molde", "moldes", "WHERE propiedad = " & CInt(Me.dgvCatIMoldes.CurrentRow.Cells("IMident").Value)) = True Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                               " relacionado con movimientos existentes", 5)
                    Else
                        ProcesoEliminar()
                    End If
                End If

            Case 4
                If IsDBNull(Me.dgvCatTesoreria.Item("Tident", Tupla).Value) = True Then
                    Me.dgvCatTesoreria.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
                Else
                    If Me.dgvCatTesoreria.CurrentRow.Cells("Tident").Value = 2 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 6)
                        Exit Select
                    End If

                    ' Same seguimientolog check as cases 0 and 1, keyed on Tident and Tdepto.
                    If ICLSDevuelveDts.DevuelveBand("estado", "seguimientolog", "WHERE observacio = " & CInt(Me.dgvCatTesoreria.CurrentRow.Cells("Tident").Value) & " AND depto = '" & Trim(Me.dgvCatTesoreria.CurrentRow.Cells("Tdepto").Value).Replace("'", "''") & "'") = True Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                              " relacionado con movimientos existentes", 4)
                    Else
                        ProcesoEliminar()
                    End If
                End If
            Case 5
                If IsDBNull(Me.dgvCatGDNLaborales.Item("DNident", Tupla).Value) = True Then
                    Me.dgvCatGDNLaborales.Rows.RemoveAt(Tupla)
                    ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 21)
                Else
                    If Me.dgvCatGDNLaborales.CurrentRow.Cells("DNident").Value = 1 Then
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar", 17)
                        Exit Select
                    End If

                    ' Unlike the other checks, this identifier is read from row Tupla rather than
                    ' CurrentRow.
                    Dim IdNoLaboral As Integer = CInt(Me.dgvCatGDNLaborales.Item("DNident", Tupla).Value)
                    ' Loads every date registered under this entry; when there are none, nothing
                    ' can conflict and the deletion starts at once.
                    Dim DtsEventosCalendario As DataTable = ICLSDevuelveDts.DevuelveDTS(" fecha ", " dias_no_laborales ", " WHERE idtblconce=" & IdNoLaboral, 46).Tables(0)
                    If DtsEventosCalendario.Rows.Count > 0 Then
                        For i = 0 To DtsEventosCalendario.Rows.Count - 1
                            Dim sFechaRegistroEliminar As String

                            ' The date text follows the backend: yyyyMMdd with no separators for
                            ' non-AdminPAQ systems, slash-separated yyyy/MM/dd for AdminPAQ,
                            ' matching the literal form each query below expects.
                            If sTipoSistema <> "AdminPAQ" Then
                                sFechaRegistroEliminar = Format(Date.Parse(DtsEventosCalendario.Rows(i).Item("fecha")), "yyyyMMdd")
                            Else
                                sFechaRegistroEliminar = Format(Date.Parse(DtsEventosCalendario.Rows(i).Item("fecha")), "yyyy/MM/dd")

                            End If

                            Dim bEsDiaLaboral As String
                            If sTipoSistema <> "AdminPAQ" Then
                                ' Looks for a production plan whose finicial to ffinal range
                                ' contains the date and whose bnolaboral flag is set; the AdminPAQ
                                ' variant writes the date as a {^...} literal and the flag as .T.
                                bEsDiaLaboral = ICLSDevuelveDts.DevuelveBand(" * ", "planea_produccion", "WHERE BETWEEN('" & sFechaRegistroEliminar & "',finicial,ffinal) AND bnolaboral=1")
                            Else
                                bEsDiaLaboral = ICLSDevuelveDts.DevuelveBand(" * ", "planea_produccion", "WHERE BETWEEN({^" & sFechaRegistroEliminar & "},finicial,ffinal) AND bnolaboral=.T.")
                            End If


                            ' bEsDiaLaboral is a String, so it is converted for the comparison
                            ' with 1; each covered date adds one to iContador.
                            If bEsDiaLaboral = 1 Then
                                iContador += 1
                            End If

                        Next

                        ' A single covered date is enough to refuse the deletion.
                        If iContador > 0 Then
                            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este registro no se puede eliminar, se encuentra" & vbCr &
                                                                 " relacionado con movimientos existentes", 9)
                        Else
                            ProcesoEliminar()
                        End If
                    Else
                        ProcesoEliminar()
                    End If

                End If


        End Select

    End Sub

    ''' <summary>
    ''' Shows a wait message and locks the form through ICLSLlenaControl.BloqueaControl before
    ''' starting BackgroundWorker4. RunWorkerAsync throws InvalidOperationException if the worker is
    ''' still busy.
    ''' </summary>
    Private Sub ProcesoEliminar()
        'Eliminar Grid
        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", 3)
        ICLSLlenaControl.BloqueaControl(Me, True)
        BackgroundWorker4.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The button and F3 in txtCS both lead to BuscaF3, and any exception is shown in a message
    ''' box.
    ''' </summary>
    Private Sub btnF3CS_Click(sender As Object, e As EventArgs) Handles btnF3CS.Click
        Try
            BuscaF3()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCS_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCS.KeyDown
        Try
            ' Every key other than F3 is ignored here.
            If e.KeyCode <> Keys.F3 Then Exit Sub
            BuscaF3()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BuscaF3()
        Try
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)

            ' The shared OdbConnection search settings are overwritten on every call, so they are
            ' filled just before the search for the active backend. Each condition ends in a
            ' trailing AND, so any query built from it needs one more clause after it to be valid
            ' SQL.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "ccodigoc01"
                OdbConnection.GCampo2 = "crazonso01"
                OdbConnection.GCampo3 = "cidclien01"
                OdbConnection.Gtabla = "MGW10002"
                OdbConnection.GCondicion = "WHERE ctipocli01=1 AND cestatus=1 AND "
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCampo1 = "CCODIGOCLIENTE"
                OdbConnection.GCampo2 = "CRAZONSOCIAL"
                OdbConnection.GCampo3 = "CIDCLIENTEPROVEEDOR"
                OdbConnection.Gtabla = "admClientes"
                OdbConnection.GCondicion = "WHERE CTIPOCLIENTE=1 AND CESTATUS=1 AND "
            Else
                OdbConnection.GCampo1 = "be.BusinessEntityKey"
                OdbConnection.GCampo2 = "be.OfficialName"
                OdbConnection.GCampo3 = "c.CustomerID"
                OdbConnection.Gtabla = "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID"
                ' This backend joins customers to their business entity and identification key and
                ' restricts them to the current company through iIdEmpresa. It excludes owned
                ' entities and BlackListStatusID 3, treating a null status as 0.
                OdbConnection.GCondicion = "WHERE c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and be.IsOwned = 0 and isnull(c.BlackListStatusID, 0) <> 3 and "
            End If

            ICLSConfiguraControl.BuscaF3(Me.txtCS, 2, 0, Nothing)
            ' Results are copied only when the search left a non-empty identifier; otherwise the
            ' text boxes, IDClienteStock and ValorTxtCS keep their earlier values.
            If FrmGen002_Busquedas.Gidentificador > "" Then
                Me.txtCS.Text = FrmGen002_Busquedas.GCodigo
                Me.txtNCS.Text = FrmGen002_Busquedas.GDescripcion
                IDClienteStock = FrmGen002_Busquedas.Gidentificador
                ValorTxtCS = Me.txtCS.Text
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keystrokes in the line fields go through ICLSLlenaControl.Enteros; the tolerance field uses
    ''' ICLSLlenaControl.numeros instead.
    ''' </summary>
    Private Sub txtIniLinea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIniLinea.KeyPress
        ICLSLlenaControl.Enteros(e, Me.txtIniLinea, 13)
    End Sub

    Private Sub txtFinLinea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFinLinea.KeyPress
        ICLSLlenaControl.Enteros(e, Me.txtFinLinea, 13)
    End Sub

    Private Sub txtTiempoTolerancia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTiempoTolerancia.KeyPress
        ICLSLlenaControl.numeros(e, Me.txtTiempoTolerancia, 13, 10)
    End Sub

    Private Sub txtIdEmpresa_TextChanged(sender As Object, e As EventArgs) Handles txtIdEmpresa.TextChanged

    End Sub

#End Region

    ''' <summary>
    ''' Returns a new List(Of T) holding the arguments in the order given; called with no arguments
    ''' it returns an empty list.
    ''' </summary>
    Private Function crearLista(Of T)(ParamArray valores() As T) As List(Of T)
        Dim lista As New List(Of T)
        lista.AddRange(valores)
        Return lista
    End Function


    ''' <summary>
    ''' One handler serves all twelve expander picture boxes. Each box must sit in a Panel inside a
    ''' GroupBox; if it does not, the click is ignored.
    ''' </summary>
    Private Sub pic1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
               ptbOpc1.Click, ptbOpc2.Click, ptbOpc3.Click, ptbOpc4.Click, ptbOpc5.Click, ptbOpc6.Click, _
               ptbOpc7.Click, ptbOpc8.Click, ptbOpc9.Click, ptbOpc10.Click, ptbOpc11.Click, ptbOpc12.Click
        Dim sName As String
        Dim nI As Integer
        Dim bx As Boolean
        Dim szNew As Size

        ' Obtiene el control picturebox
        pic = TryCast(sender, PictureBox)
        If pic Is Nothing Then Exit Sub                    ' Este no debería de entrar 

        ' El panel que lo contiene es siempre el container
        expanderPanel = TryCast(pic.Parent, Panel)
        If expanderPanel Is Nothing Then Exit Sub

        ' El groupbox es el expander
        expanderGroup = TryCast(expanderPanel.Parent, GroupBox)
        If expanderGroup Is Nothing Then Exit Sub

        ' Los checa para obtener su Estado actual
        sName = pic.Name
        ' ptbOpc is six characters long, so Substring(6) leaves only the number: ptbOpc12 gives 12
        ' and index 11.
        sName = sName.Substring(6)                          ' Coloca el índice correcto que pertenece a 
        nI = CInt(sName) - 1                              ' su grupo. "ptbOpc2" -> 2 - 1
        ' expanded and grSize must each hold an entry for every index up to 11, or Item throws
        ' ArgumentOutOfRangeException.
        bx = expanded.Item(nI)                             ' Boolean que indica si ese grupo está 
        szNew = grSize.Item(nI)                            ' expanded, size a poner

        ' Expande o contrae según el caso.
        bx = bx = False
        ' The line above toggles bx by assigning the result of comparing it with False; True now
        ' means expanded.
        If (bx) Then
            pic.Image = My.Resources.ExpanderUp
            expanderGroup.Size = szNew
        Else
            pic.Image = My.Resources.ExpanderDown
            ' Collapsing shrinks the group box to the size of the panel that holds the picture
            ' box.
            expanderGroup.Size = expanderPanel.Size
        End If

        ' Guarda el estado
        expanded.Item(nI) = bx

    End Sub

    ''' <summary>
    ''' Lets digits and Backspace through; setting Handled to True discards every other character,
    ''' and an exception is shown in a message box.
    ''' </summary>
    Private Sub Valida_numeros(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Dim caracter As Char = e.KeyChar
            If Char.IsDigit(caracter) Or caracter = ControlChars.Back Then
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdbConPlaneacion_CheckedChanged(sender As Object, e As EventArgs) Handles rdbConPlaneacion.CheckedChanged


    End Sub

    Private Sub Panel33_Paint(sender As Object, e As PaintEventArgs) Handles Panel33.Paint

    End Sub

    Private Sub tstMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tstMenu.ItemClicked

    End Sub
End Class
