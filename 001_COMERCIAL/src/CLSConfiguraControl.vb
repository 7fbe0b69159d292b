' Sets up the application's WinForms controls: it places and opens the search form below a text
' box, centres and styles forms, and turns a user's access list into menu and tree-view state.
' Permisos and recursiveHijo copy a MenuStrip into a TreeView, checking each node whose Name is in
' the access array. obtenerOpciones and arbolRecursivo then read the checked node names back as a
' comma-joined string. configuraMenu loads the user's access codes from tblaccesostks, and
' recusivemenu enables or disables every menu level by them. All permission tests match
' ToolStripItem.Name, not Text, against the access codes through buscaOpcion.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class CLSConfiguraControl
    ''' <summary>
    ''' Shared by configuraMenu and recusivemenu for every database read; it is created once per
    ''' instance in the constructor.
    ''' </summary>
    Private ICLSDevuelveDts As CLSdevuelveDts

    Public Sub New()
        ICLSDevuelveDts = New CLSdevuelveDts
    End Sub
#Region "TEXTBOX"
    Public Sub BuscaF3(txtbusca As TextBox, Optional ByVal pos As Byte = 0, Optional ByVal cargaMiDT As Byte = 0, Optional ByVal miDT As DataTable = Nothing)
        Dim p As Point
        ' p is the default Point (0,0), so p1 is the text box's top-left corner in screen
        ' coordinates.
        Dim p1 As Point = txtbusca.PointToScreen(p)
        Dim p2 As Point = FrmGen002_Busquedas.PointToClient(p1)

        If pos = cFND_grdEncima Then ' MUESTRA ABAJO
            With FrmGen002_Busquedas
                ' Each branch calls SetBounds twice; only the second call's bounds remain. If pos
                ' matches none of the three constants, the search form keeps its previous bounds.
                .SetBounds(p1.X, p1.Y, anchoActual, altoBusqueda0)
                .SetBounds(p1.X, p1.Y + txtbusca.Height, anchoActual, cFND_DefaultHeightPnlHijo)
                .BringToFront()
            End With
        ElseIf pos = cFND_grdCentro Then ' CENTRO
            With FrmGen002_Busquedas
                .SetBounds(p1.X, p1.Y, cFND_DefaultWidthPnlHijo, cFND_DefaultHeightPnlHijo)
                ' Centres the search form horizontally on the text box. The left edge moves left
                ' by half the difference between the default width and anchoActual. The width
                ' expression reduces to anchoActual.
                .SetBounds(p1.X - ((cFND_DefaultWidthPnlHijo - anchoActual) \ 2), p1.Y + txtbusca.Height + ((altoBusqueda0 - cFND_DefaultHeightPnlHijo) \ 2), (cFND_DefaultWidthPnlHijo - (cFND_DefaultWidthPnlHijo - anchoActual)), cFND_DefaultHeightPnlHijocentro)
                .BringToFront()
            End With
        ElseIf pos = cFND_grdMas Then
            With FrmGen002_Busquedas
                .SetBounds(p1.X, p1.Y, cFND_DefaultWidthPnlHijo, altoBusqueda0)
                .SetBounds(p1.X, p1.Y + txtbusca.Height - cFND_DefaultHeightPnlHijocma, cFND_DefaultHeightPnlHijo, cFND_DefaultHeightPnlHijomas)
                .BringToFront()
            End With
        End If

        ' A non-Nothing miDT is enough to load it, whatever cargaMiDT says. The form's dt is set
        ' only in this branch, so a table set by an earlier call stays in place otherwise.
        If cargaMiDT = cFND_muestraMiDT OrElse miDT IsNot Nothing Then 'si se carga datatable
            FrmGen002_Busquedas.cargaMiDT = cFND_cargaMiDT
            FrmGen002_Busquedas.dt = miDT
        Else
            FrmGen002_Busquedas.cargaMiDT = cFND_noCargaMiDT
        End If

        ' Shown modally, so BuscaF3 returns only after the search form closes.
        FrmGen002_Busquedas.ShowDialog()
    End Sub
#End Region 'listo
#Region "FORMS"
    Public Sub InicializaForm(formulario As Form, formNombre As String) ' inicializa propiedades de un form
        formulario.Visible = False
        formulario.BackColor = SystemColors.ControlLight
        formulario.ForeColor = SystemColors.WindowText
        formulario.FormBorderStyle = cFrm_form001FrmBorderStyle
        formulario.MaximizeBox = cFrm_form001maximizebox
        formulario.MinimizeBox = cFrm_form001minimizebox
        formulario.Text = FrmPrincipal.PNomEmpresa & " -->:: " & formNombre
        formulario.Icon = My.Resources.produccionico
        ' Declared without a type, so both variables are Object and the arithmetic below is
        ' late-bound under Option Strict Off.
        Dim center1, center2
        center1 = Screen.PrimaryScreen.WorkingArea.Width
        center2 = Screen.PrimaryScreen.WorkingArea.Height
        ' The / division yields a Double, which is converted to Integer when passed to Point.
        formulario.Location = New System.Drawing.Point((center1 - formulario.Width) / cFrm_form002Entero, (center2 - formulario.Height) / cFRm_form002EnteroDos)
        formulario.Visible = cFrm_form003BooleanTrue

    End Sub
#End Region 'listo
#Region "PERMISOS"
    ''' <summary>
    ''' Adds a root node "Opciones" to trvOpciones and, under it, one node per menu item. A node is
    ''' checked when its Name appears in arreglo. Each time it is called, the tree gains another
    ''' root.
    ''' </summary>
    Public Sub Permisos(ByRef menuOpciones As MenuStrip, ByRef trvOpciones As TreeView, ByRef arreglo() As String) ' permisos
        ' recibo menu-trvopciones-arreglo de las opciones a las que tiene acceso el usuario 
        Dim ArbolOpciones As New TreeNode
        Dim menustrip As New ToolStripMenuItem
        Dim miSubMenu As New ToolStripMenuItem
        Dim nodopadre As New TreeNode


        nodopadre.Text = "Opciones"
        trvOpciones.Nodes.Add(nodopadre)

        For I = 0 To (menuOpciones.Items.Count - cFND_ObtenerDato001Entero)
            ArbolOpciones = nodopadre.Nodes.Add(menuOpciones.Items(I).Text)
            ArbolOpciones.Name = menuOpciones.Items(I).Name
            If buscaOpcion(arreglo, ArbolOpciones.Name) > CByte(cFND_ObtenerDato002Entero) Then
                ArbolOpciones.Checked = cFND_ObtenerDato003EnteroTrue
            End If
            ' The cast requires every top-level item to be a ToolStripMenuItem; any other item
            ' type throws here.
            miSubMenu = CType(menuOpciones.Items(I), ToolStripMenuItem)
            If miSubMenu.DropDownItems.Count > cFND_EstablecerPermisosCero Then
                recursiveHijo(miSubMenu, ArbolOpciones, arreglo)

            End If
        Next
        trvOpciones.ExpandAll()

    End Sub

    Private Sub recursiveHijo(ByRef HijoToolStripMenuItem As ToolStripMenuItem, ByRef NodoPadre As TreeNode, ByRef arreglo() As String)
        Dim ArbolHijo As TreeNode
        Dim mimiSubMenu As ToolStripMenuItem
        Dim miseparador As New ToolStripSeparator
        Dim HIJOS As Integer = (HijoToolStripMenuItem.DropDownItems.Count - cFND_ObtenerDato004Entero)
        For subi = cFND_EstablecerPermisosCero To HIJOS
            ' The Text test runs before the cast, so items with empty Text are skipped together
            ' with their children and never reach the cast.
            If HijoToolStripMenuItem.DropDownItems(subi).Text <> "" Then
                ArbolHijo = NodoPadre.Nodes.Add(HijoToolStripMenuItem.DropDownItems(subi).Text)
                ArbolHijo.Name = HijoToolStripMenuItem.DropDownItems(subi).Name

                If buscaOpcion(arreglo, ArbolHijo.Name) > CByte(cFND_ObtenerDato005Entero) Then
                    ArbolHijo.Checked = cFND_ObtenerDato006EnteroTrue
                End If



                mimiSubMenu = CType(HijoToolStripMenuItem.DropDownItems(subi), ToolStripMenuItem)
                If mimiSubMenu.DropDownItems.Count > cFND_EstablecerPermisosCero Then
                    recursiveHijo(mimiSubMenu, ArbolHijo, arreglo)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the comma list by appending to the caller's opciones, so any text already in it is
    ''' kept. When the result has length cFND_ObtenerOpciones001Entero, band is set and an empty
    ''' string is returned. Otherwise the string is cut with Mid using cFND_ObtenerOpciones003Entero
    ''' and cFND_ObtenerOpciones004Entero.
    ''' </summary>
    Public Function obtenerOpciones(ByRef arbolMenu As TreeView, ByRef opciones As String, ByRef band As Integer) As String
        'RECORRE EL TREEVIEW(arbolMenu)
        'PARA ALMACENAR EN VARIABLE OPCIONES(ByRef) AQUELLAS OPCIONES SELECCIONADAS
        For Each nodopadre As TreeNode In arbolMenu.Nodes
            arbolRecursivo(nodopadre, opciones)
        Next
        If Len(opciones) = cFND_ObtenerOpciones001Entero Then ' no hay opciones seleccionadas
            band = cFND_ObtenerOpciones002EnteroTrue
            opciones = ""
        Else
            opciones = Mid(opciones, cFND_ObtenerOpciones003Entero, Len(opciones) - cFND_ObtenerOpciones004Entero)
            '---TERMINA RECORRIDO
        End If
        obtenerOpciones = opciones
    End Function

    ''' <summary>
    ''' Depth-first walk that adds "Name," for each checked node; the root is excluded by its Text
    ''' "Opciones". With checked nodes M1 and M2 the result is "M1,M2,". The result travels through
    ''' the ByRef parameter; the return value is not used by the caller.
    ''' </summary>
    Private Function arbolRecursivo(n As TreeNode, ByRef opciones As String) As String
        If n.Checked Then 'si está seleccionado
            If n.Text <> "Opciones" Then ' primer padre
                opciones = opciones & n.Name & ","   ' se agrega el nombre separado por coma ","
            End If
        End If
        For Each subn As TreeNode In n.Nodes
            arbolRecursivo(subn, opciones)
        Next
        Return opciones
    End Function
    Public Sub configuraMenu(ByRef menu As MenuStrip, ByRef idUser As Integer)
        'OBTIENE EL MENU MADRE (menu) → para buscaraccesos en los siguientes subniveles
        Dim menustrip As New ToolStripMenuItem
        ' OBTIENE OPCIONES DE ACCESO AL USUARIO idUser
        Dim DT As DataTable = ICLSDevuelveDts.DevuelveDTS(" idacceso ", " tblaccesostks ", " WHERE iduser=" & idUser, cCnf_001CommandTimeout).Tables(nCnf_001Tabla)
        ' VB array bounds are upper bounds, so this array has DT.Rows.Count + 1 slots. Slots the
        ' loop does not fill stay Nothing, and Nothing never equals a non-empty item Name.
        Dim opcMenu(DT.Rows.Count) As String ' declara vector con tamaño del num de opciones
        For i = cCnf_VectorInicio To (DT.Rows.Count - cCnf_VectorCantidadOpciones) ' recorre opciones y guarda en VEctor de opciones(opcMenu)
            opcMenu(i) = DT.Rows(i).Item(cCnf_EncabeDT).ToString.Trim
        Next

        '' RECORRIDO DE ARREGLO
        For i = 0 To (menu.Items.Count - cCnf_CantMenuezDeU)
            ' Relies on buscaOpcion returning a value above 0 for a match; it returns
            ' cCnf_BColor001Exito for a match and cCnf_BColor002FSinAcceso otherwise.
            If buscaOpcion(opcMenu, menu.Items(i).Name) > 0 Then
                menu.Items(i).Enabled = cBoolTrue
            Else
                menu.Items(i).Enabled = cBoolFalse
            End If
            menustrip = CType(menu.Items(i), ToolStripMenuItem)
            If menustrip.DropDownItems.Count > cCnf_vecesParaRecurrensia Then
                recusivemenu(menustrip, opcMenu)
            End If
        Next

    End Sub

    Private Sub recusivemenu(ByRef toolStripSubmenu As ToolStripMenuItem, ByRef opcMenu() As String)
        Try
            ' Reads the "validar" flag from tblconfiguraciontk for this ctipodoc/ident pair as a
            ' Boolean. Because this read sits inside the recursive method, it is repeated for
            ' every submenu visited.
            Dim MenuAval As Boolean = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=110 and ident=24", "B")


            Dim nimitoolstripmenuitem As ToolStripMenuItem
            For j = 0 To (toolStripSubmenu.DropDownItems.Count - cCnf_ConstanteHijo1)

                If toolStripSubmenu.DropDownItems(j).Text <> "" Then

                    ' When the flag is False, item M41003 is enabled without checking the user's
                    ' access list. When the flag is True, it follows the normal permission test
                    ' below.
                    If toolStripSubmenu.DropDownItems(j).Name = "M41003" And MenuAval = cBoolFalse Then
                        toolStripSubmenu.DropDownItems(j).Enabled = cBoolTrue
                    Else
                        If buscaOpcion(opcMenu, toolStripSubmenu.DropDownItems(j).Name) > cFND_ArchivoTexto Then
                            toolStripSubmenu.DropDownItems(j).Enabled = cBoolTrue
                        Else
                            toolStripSubmenu.DropDownItems(j).Enabled = cBoolFalse
                        End If
                    End If

                    nimitoolstripmenuitem = CType(toolStripSubmenu.DropDownItems(j), ToolStripMenuItem)
                    If nimitoolstripmenuitem.DropDownItems.Count > cCnf_sinSegundoJReur Then
                        recusivemenu(nimitoolstripmenuitem, opcMenu)
                    End If
                End If
            Next
        Catch ex As Exception
            ' The Try covers the whole loop, so an exception reports its message and leaves the
            ' remaining items of this submenu unchanged. An exception inside a nested call is
            ' caught by that call, and its parent continues.
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub
    ''' <summary>
    ''' Linear search that returns on the first exact match of valor. An empty array, or no match,
    ''' gives cCnf_BColor002FSinAcceso.
    ''' </summary>
    Private Function buscaOpcion(ByRef opcionArray() As String, ByRef valor As String) As Byte
        For i = 0 To opcionArray.Length - cCnf_BuscaOpcionesi
            If valor = opcionArray(i) Then
                Return cCnf_BColor001Exito
            End If
        Next
        ' de lo contrario
        Return cCnf_BColor002FSinAcceso
    End Function
    ''' <summary>
    ''' Uses the same search as buscaOpcion but returns cCnf_BColor003Hijos2 on a match and
    ''' cCnf_BColor004set otherwise.
    ''' </summary>
    Private Function buscaCheck(ByRef opcionArray() As String, ByRef valor As String) As Byte
        For i = 0 To opcionArray.Length - cCnf_BuscaOpcionesi
            If valor = opcionArray(i) Then
                Return cCnf_BColor003Hijos2
            End If
        Next
        ' de lo contrario
        Return cCnf_BColor004set

    End Function
#End Region

End Class
