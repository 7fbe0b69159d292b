' Lets an operator view and edit a user's access permissions as a checkbox tree. A user is picked
' through a lookup that briefly points the shared connection at the user table's location. The
' user's stored access keys are read from tblaccesostks and passed, with the main menu, to a
' helper that builds TreeView1. Node clicks keep parents, children and the fixed "Salir" and
' "Ayuda" nodes consistent. Saving collects the checked options, deletes the user's rows and
' inserts one row per option. The tree stays disabled except in edit mode, which Modificar turns
' on.
Imports Interfases.CLS
Imports Interfases.UpdateDB

Public Class FrmCng00
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Set to True only while the click handler changes a parent's Checked state; while it is True,
    ''' the click handler returns at once.
    ''' </summary>
    Private CheckingFromChildNode As Boolean = False
    Dim dttpermiso As New DataTable
    ''' <summary>
    ''' Numeric id of the selected user, used in every read, delete and insert on tblaccesostks; ids
    ''' 0, 1 and 2 get special handling below.
    ''' </summary>
    Dim IDuser As Integer
    Dim Id As String
    Private array() As String
    ''' <summary>
    ''' Names on the clicked node's path above the node itself, filled by the click handler.
    ''' </summary>
    Private nomb() As String
    Dim opciones As String
    ''' <summary>
    ''' rutactual is the company path where permissions are stored; rutatemp is where the user table
    ''' is searched.
    ''' </summary>
    Dim rutactual, rutatemp As String
    ''' <summary>
    ''' Receives the result of VerificaNodosHijos through its ByRef parameter.
    ''' </summary>
    Dim status As Boolean

    Private Sub FrmCng00_Load(sender As Object, e As EventArgs) Handles Me.Load
        rutactual = FrmPrincipal.PRutaEmpresa
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Cuts the path at its last backslash, so "C:\Empresas\Demo" gives LastIndexOf 11 and
            ' Mid(...,1,11) returns "C:\Empresas".
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        Else
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                rutatemp = "CompacWAdmin"
            Else
                rutatemp = OdbConnection.sBaseDatos
            End If
        End If

        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
        ICLSConfiguraControl.InicializaForm(Me, "Permisos de usuario")
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
    End Sub

    Private Sub cmdF3Clientes_Click(sender As Object, e As EventArgs) Handles cmdF3Clientes.Click
        ConsultaUsuario()
    End Sub

    Private Sub ConsultaUsuario()
        Try
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
            ' The lookup must run against rutatemp; the Finally block points the connection back
            ' at rutactual whether or not a user was chosen.
            OdbConnection.CreaConnection(rutatemp, OdbConnection.sTipoSistema)
            ' The lookup reads its columns, table and condition from these shared fields, so they
            ' must all be set before BuscaF3.
            OdbConnection.GCampo1 = "str(iduser)"
            ' The name expression depends on the engine: ALLTRIM for AdminPAQ, LTRIM/RTRIM with
            ' ISNULL otherwise.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo2 = "ALLTRIM(nombre) + ' ' + ALLTRIM(paterno) + ' ' + ALLTRIM(materno)"
            Else
                OdbConnection.GCampo2 = "RTRIM(LTRIM(ISNULL(nombre, ''))) + ' ' + RTRIM(LTRIM(ISNULL(paterno, ''))) + ' ' + RTRIM(LTRIM(ISNULL(materno, '')))"
            End If
            OdbConnection.GCampo3 = "str(iduser)"
            OdbConnection.Gtabla = " tbl00001tk "
            OdbConnection.GCondicion = "WHERE "
            ICLSConfiguraControl.BuscaF3(txtNCliente, 1, 0, Nothing)
            Id = FrmGen002_Busquedas.GCodigo
            ' An empty code means the search was cancelled; any non-empty code compares greater
            ' than "" and is converted to the user id.
            If Id > "" Then
                IDuser = CInt(Id)
                txtNCliente.Text = FrmGen002_Busquedas.GDescripcion
                ' Permissions live on the company connection, so it must be restored before the
                ' tree is reloaded.
                OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
                TreeView1.Nodes.Clear()
                CargarPermisosUsuario()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
        End Try
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        TreeView1.Nodes.Clear()
        txtNCliente.Text = ""
        Me.Close()
    End Sub


    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Try
            Dim cont As Integer
            Dim cad As String
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
            'Si la bandera esta en TRUE se va la setencia
            If CheckingFromChildNode Then Exit Sub
            ' Pushes the clicked node's state down to every descendant, then sets its immediate
            ' parent to checked only if at least one sibling is checked. For a top-level node cont
            ' stays 0.
            TreeView1.BeginUpdate()
            'VALIDA SI NODO TIENE HIJOS
            If e.Node.Nodes.Count > 0 Then
                ' and recursively check/uncheck them.
                MarcarDesmarcarSubNodos(e.Node.Nodes, e.Node.Checked)
            End If
            'Valida si el nodo tiene padre
            If e.Node.Parent IsNot Nothing Then
                'Si el padre tiene al menos un hijo marcado, marca el padre
                cont = CType(e.Node.Parent.Nodes.OfType(Of TreeNode).Count(Function(pre) pre.Checked), Integer)
                CheckingFromChildNode = True
                e.Node.Parent.Checked = cont > 0
                'Despues de validar, Desmarca la bandera 
                CheckingFromChildNode = False
            End If

            ' Unchecking "Opciones" cannot remove "Salir" or "Ayuda": both are re-checked under
            ' the first root node, and Ayuda's whole subtree is checked.
            If e.Node.Text = "Opciones" Then
                If e.Node.Checked = False Then
                    For Each pre In TreeView1.Nodes(0).Nodes
                        If pre.Text = "Salir" Then pre.Checked = True
                        If pre.Text = "Ayuda" Then
                            pre.Checked = True
                            pre.Collapse()
                            VerificaNodosHijos(pre.Nodes, True)
                            MarcarDesmarcarSubNodos(pre.Nodes, True)
                        End If
                    Next
                End If
            End If

            ' FullPath joins node texts with "\", so finding one means the node is not a root. The
            ' last segment is then dropped: "Opciones\Ventas\Facturas" gives nomb =
            ' {"Opciones","Ventas"}.
            cad = e.Node.FullPath
            Dim pos As Boolean = False
            For i = 0 To Len(cad) - 1
                If cad(i) = "\" Then
                    pos = True
                End If
            Next
            If pos Then
                cad = Mid(cad, 1, cad.LastIndexOf("\"))
                nomb = cad.Split("\")
                Dim a As Integer = nomb.Length - 1
                Dim j As Integer = 0
                For i = j To a Step 1
                    Dim subNodeNum = nomb(i)
                    For Each node2 As TreeNode In TreeView1.Nodes(0).Nodes
                        ' Index 0 is the root and is skipped. Later names are matched only against
                        ' the first-level nodes under the root. A matched ancestor is checked when
                        ' the clicked node's siblings include a checked node. Otherwise it stays
                        ' checked only if any of its own children are checked.
                        If i > 0 Then
                            If node2.Text = subNodeNum Then
                                If cont > 0 Then
                                    node2.Checked = True
                                Else
                                    node2.Checked = False
                                    VerificaNodosHijos(node2.Nodes, status)
                                    If status Then
                                        node2.Checked = True
                                    Else
                                        node2.Checked = False
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
            ' Clicking "Salir" or "Ayuda" cannot uncheck them; Ayuda is also collapsed and its
            ' subtree re-checked.
            If e.Node.Text = "Salir" Then e.Node.Checked = True
            If e.Node.Text = "Ayuda" Then
                e.Node.Checked = True
                e.Node.Collapse()
                MarcarDesmarcarSubNodos(e.Node.Nodes, True)
            End If

            TreeView1.EndUpdate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets state to True if any node in the collection is checked and to False otherwise; for an
    ''' empty collection state is left unchanged.
    ''' </summary>
    Private Sub VerificaNodosHijos(collection As TreeNodeCollection, ByRef state As Boolean)
        For Each n As TreeNode In collection
            If n.Checked Then
                state = True
                Exit For
            End If
            state = False
        Next n
    End Sub

    ''' <summary>
    ''' Applies state to every node in the collection and, recursively, to all of their descendants.
    ''' </summary>
    Public Sub MarcarDesmarcarSubNodos(collection As TreeNodeCollection, state As Boolean)
        For Each n As TreeNode In collection
            ' Change the value of the CheckBox to 
            ' match the Node.Checked value. 
            n.Checked = state
            If n.Nodes.Count > 0 Then
                ' If the current node has child nodes, 
                ' call the MarcarDesmarcarSubNodos method recursively.
                MarcarDesmarcarSubNodos(n.Nodes, state)
            End If
        Next n
    End Sub

    Private Sub tstGuardar_Click(sender As Object, e As EventArgs) Handles tstGuardar.Click
        Try
            Dim cad As Integer
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
            ' Saving requires a selected user name.
            If txtNCliente.Text > "" Then
                opciones = ""
                ' obtenerOpciones fills opciones with the chosen keys and sets cad. When cad
                ' equals cFND_ObtenerOpciones002EnteroTrue, the save is refused as having nothing
                ' selected.
                ICLSConfiguraControl.obtenerOpciones(TreeView1, opciones, cad)
                If cad = cFND_ObtenerOpciones002EnteroTrue Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Selecciona una de las opciones", 6)
                Else
                    GuardaPermisos(opciones, 0)
                    ' Locks the tree again, overriding the enable done inside GuardaPermisos.
                    HabilitaDeshabilitaNodos(0)
                End If
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Seleccione un usuario", 8)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the user's permissions with the comma-separated keys in opciones. Each key becomes
    ''' one row with operacion = opr and edoitem = 1.
    ''' </summary>
    Private Sub GuardaPermisos(opciones As String, opr As Integer)
        Try
            array = opciones.Split(",")
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 11)
            ICLSLlenaControl.BloqueaControl(Me, True)
            ICLSManttoTablas.operacion("DELETE FROM tblaccesostks WHERE iduser=" & IDuser)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' On AdminPAQ tables, PACK physically removes the rows just marked deleted before
                ' the new ones are inserted.
                ICLSManttoTablas.operacion("PACK tblaccesostks ")
            End If
            For i = 0 To array.Length - 1 Step 1
                ICLSManttoTablas.operacion("INSERT INTO tblaccesostks (iduser,idacceso,operacion,edoitem)" &
                                           "VALUES (" & IDuser & ",'" & array(i).Replace("'", "''") & "'," & opr & ",1)")
            Next
            ICLSLlenaControl.BloqueaControl(Me, False)
            ' Re-enables the tree after the controls were blocked; the caller may disable it
            ' again.
            HabilitaDeshabilitaNodos(2)
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 4)
        Catch ex As Exception
            ICLSLlenaControl.BloqueaControl(Me, False)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CargarPermisosUsuario()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 17)
        ICLSLlenaControl.BloqueaControl(Me, True)
        Dim dts As DataSet
        dts = ICLSDevuelveDts.DevuelveDTS(" idacceso ", " tblaccesostks ", " WHERE iduser=" & IDuser, 0)
        dttpermiso = dts.Tables(0)
        ' Sized to the row count; with zero rows the upper bound is -1, so an empty array is
        ' passed to Permisos.
        Dim permisos(dttpermiso.Rows.Count - 1) As String
        If (dttpermiso.Rows.Count > 0) = False Then
            ' With no stored rows, user 1 gets the tree built with nothing checked and left
            ' locked. Any other user gets "Ayuda", "Acerca de...", "Acerca de" and "Salir" checked
            ' by default, and the tree is left editable.
            If IDuser = 1 Then
                ICLSLlenaControl.BloqueaControl(Me, False)
                ICLSConfiguraControl.Permisos(FrmPrincipal.tsmPrincipal, TreeView1, permisos)
                HabilitaDeshabilitaNodos(0)
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El usuario no cuenta con permisos registrados actualmente", 14)
                ICLSLlenaControl.BloqueaControl(Me, False)
                ICLSConfiguraControl.Permisos(FrmPrincipal.tsmPrincipal, TreeView1, permisos)
                Dim MySecondArray = New String() {"Ayuda", "Acerca de...", "Acerca de", "Salir"}
                For Each node1 As TreeNode In TreeView1.Nodes(0).Nodes
                    Dim i As Integer = 0
                    ' Compares each first-level node against all four default names; a match also
                    ' checks the node's whole subtree.
                    Do
                        If node1.Text = MySecondArray(i) Then

                            node1.Checked = True
                            If node1.Nodes.Count > 0 Then
                                MarcarDesmarcarSubNodos(node1.Nodes, True)
                            End If
                        End If
                        i += 1
                    Loop Until i >= 4
                Next

                HabilitaDeshabilitaNodos(1)
            End If
        Else
            For i = 0 To dttpermiso.Rows.Count - 1 Step 1
                ' Keys are trimmed before matching, since padded values would not match the menu
                ' entries.
                permisos(i) = dttpermiso.Rows(i)(0).ToString.Trim
            Next
            ' Both branches load the tree the same way and differ only in the message code.
            If IDuser = 2 Then
                ICLSConfiguraControl.Permisos(FrmPrincipal.tsmPrincipal, TreeView1, permisos)
                ICLSLlenaControl.BloqueaControl(Me, False)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
                contraenodo()
                HabilitaDeshabilitaNodos(0)
            Else
                ICLSConfiguraControl.Permisos(FrmPrincipal.tsmPrincipal, TreeView1, permisos)
                ICLSLlenaControl.BloqueaControl(Me, False)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 12)
                contraenodo()
                HabilitaDeshabilitaNodos(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Collapses the "Ayuda" node under the first root so its forced subtree stays hidden.
    ''' </summary>
    Private Sub contraenodo()
        For Each node1 As TreeNode In TreeView1.Nodes(0).Nodes
            If node1.Text = "Ayuda" Then node1.Collapse()
        Next
    End Sub
    ''' <summary>
    ''' 0 disables the tree; any other value enables it.
    ''' </summary>
    Private Sub HabilitaDeshabilitaNodos(band As Integer)
        If band = 0 Then
            TreeView1.Enabled = False
        Else
            TreeView1.Enabled = True
        End If
    End Sub

    Private Sub tstModificar_Click(sender As Object, e As EventArgs) Handles tstModificar.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
        ' Does nothing until a user has been selected.
        If txtNCliente.Text > "" Or txtNCliente.Text <> Nothing Then
            If TreeView1.Enabled Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se encuentra en modo de edición", 4)
            Else
                HabilitaDeshabilitaNodos(1)
            End If
            ' Users 0 and 2 stay locked with a notice that administrator permissions are
            ' permanent; every other user gets an editable tree.
            If IDuser = 0 Or IDuser = 2 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Lo permisos de administrador son permanentes", 18)
                HabilitaDeshabilitaNodos(0)
            Else
                HabilitaDeshabilitaNodos(1)
            End If
        End If
    End Sub

End Class
