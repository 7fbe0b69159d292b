' Manages a user's shortcut menu. Menu rows from tksmenu are split into an available grid and a
' used grid, the user moves entries between them (at most eight used), and the order and chosen
' state are written back. A second path reads the chosen rows again to fill eight toolbar buttons
' with icon, caption and form name, then shows, enables or opens forms from them. The valores
' array is the shared state: llenaListBox fills it, the move methods update it, and the save and
' icon lookups read it, so LlenaCatalogo must run before any move or save. The bot array and the
' caller's bole array tie each button slot to a menu row.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class ClsAEM
    Dim consulta As New CLSdevuelveDts
    Dim llena As New CLSLlenaControl
    Dim ai As New ClsAsignaIconos
    ''' <summary>
    ''' Bound to dgv_aux through llena.llenarGrid, then pointed at the first table of the
    ''' LlenaCatalogo query.
    ''' </summary>
    Private WithEvents bdsDatos As New BindingSource
    Dim iClsManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Result of the menu query in LlenaCatalogo; only its first table is used.
    ''' </summary>
    Private dtsEnlaza As DataSet
    Dim dgv_menu As New DataGridView
    ''' <summary>
    ''' Created by CreaConnection in LlenaCatalogo and AgregaIconosBotones. ConsultaEdo uses it on
    ''' the OLE DB branch, and it is closed in that method's Finally block and by cierraconex.
    ''' </summary>
    Dim ODBConnection As OleDbConnection
    ''' <summary>
    ''' One row per menu entry, with columns 0 = idmenu, 1 = nombrem, 2 = edom ("1" when chosen, "0"
    ''' when not), 3 = image. The move, save and icon lookups scan every row.
    ''' </summary>
    Dim valores(8, 6) As String
    ''' <summary>
    ''' One row per toolbar slot (0 to 7): column 0 holds idmenu, 1 holds nombrem, 2 holds the image
    ''' name. AgregaIconosBotones fills it in idc order, so row i belongs to button i+1.
    ''' </summary>
    Dim bot(7, 2) As String
    ''' <summary>
    ''' Ids parsed from column 2 of each used or available grid row while GuardarAccesos walks the
    ''' grids.
    ''' </summary>
    Dim idu, idd As Integer
    ''' <summary>
    ''' Message label and picture captured by LlenaCatalogo; every later llena.Mensaje call in this
    ''' class targets them.
    ''' </summary>
    Dim l1 As Label
    Dim p1 As PictureBox
    ''' <summary>
    ''' Icon handed to ai.AsignarIconos before each grid insert or button assignment; the move
    ''' methods take their own image parameter, which hides this field inside them.
    ''' </summary>
    Dim image As Image
    Dim dt As DataTable
    Dim dts As DataSet
    Dim nombre As String

    ''' <summary>
    ''' Data path passed to CreaConnection; it is reachable both as this public field and through
    ''' PStrRutaDatos.
    ''' </summary>
    Public StrRutaDatos As String
    Public Property PStrRutaDatos As String
        Get
            Return StrRutaDatos
        End Get
        Set(ByVal value As String)
            StrRutaDatos = value
        End Set
    End Property
    ''' <summary>
    ''' Copies each auxiliary grid row into valores and then sorts rows by edom: "0" goes to the
    ''' available grid, "1" to the used grid, and any other value to neither. For example, aux rows
    ''' with edom 1,0,1,0 put rows 1 and 3 into used in that order, and rows 4 then 2 into
    ''' available. bol comes back False when any entry is used and True when none is.
    ''' </summary>
    Public Sub llenaListBox(ByVal dgv_aux As DataGridView, ByVal dgv_dispo As DataGridView, ByVal dgv_usados As DataGridView, ByRef bol As Boolean)
        Dim rowl As Integer = dgv_aux.RowCount
        ' ReDim without Preserve discards the previous contents and gives indexes 0 to rowl, so
        ' the last row stays Nothing; scans that run to GetUpperBound also visit that empty row.
        ReDim valores(rowl, 6)
        Dim k As Integer = 0
        For i = 0 To rowl - 1
            valores(i, 0) = dgv_aux.Item(0, i).Value.ToString()
            valores(i, 1) = dgv_aux.Item(1, i).Value.ToString()
            valores(i, 2) = dgv_aux.Item(2, i).Value.ToString()
            valores(i, 3) = dgv_aux.Item(3, i).Value.ToString()
            Dim Mname As String
            Mname = valores(i, 3).Trim
            ai.AsignarIconos(Mname, image)
            If valores(i, 2) = "0" Then
                ' Inserting at index 0 reverses the source order in the available grid.
                dgv_dispo.Rows.Insert(0, image, valores(i, 1), valores(i, 0))
            ElseIf valores(i, 2) = "1" Then
                ' The running index k keeps the used grid in query order, which is the saved idc
                ' order on the SQL branch.
                dgv_usados.Rows.Insert(k, image, valores(i, 1), valores(i, 0))
                k += 1
            End If
        Next

        If dgv_usados.RowCount > 0 Then
            Dim sum As Integer = dgv_usados.RowCount
            llena.Mensaje(l1, p1, "Solo cuenta con " & sum & " accesos directos ", 3)
            ' Integer 0 converts to False and 1 to True in the ByRef Boolean, so True tells the
            ' caller that nothing is chosen.
            bol = 0
        Else
            llena.Mensaje(l1, p1, "No cuenta accesos directos disponibles ", 2)
            bol = 1
        End If
        ' The aux grid is only a staging area; once valores holds its data, the grid is unbound.
        dgv_aux.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Returns the name (column 1) and id (column 2) of the available grid's current row. The ByRef
    ''' outputs keep their old values when the grid is empty or has no selected row.
    ''' </summary>
    Public Sub ItemSeleccD(ByVal dgv_dispo As DataGridView, ByRef nombrea As String, ByRef idtema As String)
        If dgv_dispo.RowCount > 0 Then
            If dgv_dispo.SelectedRows.Count > 0 Then
                nombrea = dgv_dispo.Item(1, dgv_dispo.CurrentRow.Index).Value.ToString()
                idtema = dgv_dispo.Item(2, dgv_dispo.CurrentRow.Index).Value.ToString()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as ItemSeleccD but on the used grid; its outputs feed PasaDatoIzquierda.
    ''' </summary>
    Public Sub ItemSeleccU(ByVal dgv_usados As DataGridView, ByRef nombreq As String, ByRef idtemq As String)
        If dgv_usados.RowCount > 0 Then
            If dgv_usados.SelectedRows.Count > 0 Then
                nombreq = dgv_usados.Item(1, dgv_usados.CurrentRow.Index).Value.ToString()
                idtemq = dgv_usados.Item(2, dgv_usados.CurrentRow.Index).Value.ToString()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches between edit and view mode: True enables both grids, the move pictures and Save,
    ''' and Modify always takes the opposite state.
    ''' </summary>
    Public Sub bandera(ByVal pbagr As PictureBox, ByVal pbelim As PictureBox, ByVal dgv_dispo As DataGridView, ByVal dgv_usados As DataGridView, ByVal tstGuardar As ToolStripButton, ByVal tstModificar As ToolStripButton, ByVal bandera As Boolean)
        pbagr.Enabled = bandera
        pbelim.Enabled = bandera
        dgv_dispo.Enabled = bandera
        dgv_usados.Enabled = bandera
        tstGuardar.Enabled = bandera
        tstModificar.Enabled = (bandera = False)

    End Sub
    ''' <summary>
    ''' Moves the available grid's current row to the top of the used grid and marks its valores
    ''' entry as chosen. The icon is looked up again from valores column 3 by id rather than taken
    ''' from the image argument. Insert runs before Remove so the row's data is already copied when
    ''' CurrentRow is dropped.
    ''' </summary>
    Public Sub PasaDatoDerecha(ByVal dgv_dispo As DataGridView, ByVal dgv_usados As DataGridView, ByVal image As Image, ByVal nombrea As String, ByVal idtema As String)
        llena.Mensaje(l1, p1, "", 1)
        ' Eight is the used limit because AgregaIconosBotones and the bot array have exactly eight
        ' button slots.
        If dgv_usados.RowCount < 8 Then
            ' If no valores row matches idtema, nombre keeps the image name from the previous
            ' lookup.
            OptenerNombreImagen(idtema, nombre)
            ai.AsignarIconos(nombre, image)
            dgv_usados.Rows.Insert(0, image, nombrea, idtema)
            dgv_dispo.Rows.Remove(dgv_dispo.CurrentRow)
            ' Every valores row with this id is flagged "1"; GuardarAccesos later writes this flag
            ' to edom.
            For i = 0 To valores.GetUpperBound(0)
                If valores(i, 0) = idtema Then
                    valores(i, 2) = "1"
                End If
            Next i
        Else
            llena.Mensaje(l1, p1, "Solo debe seleccionar 8 accesos directos", 2)
        End If
    End Sub
    ''' <summary>
    ''' Reverse of PasaDatoDerecha: moves the used grid's current row to the top of the available
    ''' grid and sets its valores flag to "0". The available grid has no size limit.
    ''' </summary>
    Public Sub PasaDatoIzquierda(ByVal dgv_dispo As DataGridView, ByVal dgv_usados As DataGridView, ByVal image As Image, ByVal nombreq As String, ByVal idtemq As String)
        llena.Mensaje(l1, p1, "", 3)
        If dgv_usados.RowCount > 0 Then
            OptenerNombreImagen(idtemq, nombre)
            ai.AsignarIconos(nombre, image)
            dgv_dispo.Rows.Insert(0, image, nombreq, idtemq)
            dgv_usados.Rows.Remove(dgv_usados.CurrentRow)
            For i = 0 To valores.GetUpperBound(0)
                If valores(i, 0) = idtemq Then
                    valores(i, 2) = "0"
                End If
            Next i
        Else
            llena.Mensaje(l1, p1, "No cuenta accesos directos disponibles ", 6)
        End If
    End Sub
    ''' <summary>
    ''' Entry point for the editing screen: stores the message controls, opens the data connection,
    ''' queries active menu rows, binds them to the staging grid, trims them and splits them into
    ''' the two grids. It is declared without a return type, so bol comes back as Object as well as
    ''' through the ByRef argument.
    ''' </summary>
    Public Function LlenaCatalogo(ByVal lblMensajes As Label, ByVal picMensajes As PictureBox, ByVal dgv_aux As DataGridView, ByVal dgv_dispo As DataGridView, ByVal dgv_usados As DataGridView, ByRef bol As Boolean)
        l1 = lblMensajes
        p1 = picMensajes
        llena.Mensaje(l1, p1, "", 1)
        Me.ODBConnection = CreaConnection(StrRutaDatos, sTipoSistema)
        ' The OLE DB system type filters with a .T. literal and applies no order, while the SQL
        ' branch filters on 1 and orders by idc, the slot number that GuardarAccesos stores.
        Me.dtsEnlaza = consulta.DevuelveDTS(" idmenu, nombrem, edom, image ", "tksmenu ", IIf(sTipoSistema = "AdminPAQ", "where estado=.T.", "where estado=1 order by idc"), 0)
        llena.llenarGrid(dgv_aux, Me.bdsDatos)
        bdsDatos.DataSource = Me.dtsEnlaza.Tables(0)
        ' The grid is unbound and bound again after bdsDatos gets its DataSource, so it shows the
        ' new table's columns.
        dgv_aux.DataSource = Nothing : llena.llenarGrid(dgv_aux, Me.bdsDatos)
        llena.TrimDataGridView(dgv_aux)
        llenaListBox(dgv_aux, dgv_dispo, dgv_usados, bol)
        Return bol
    End Function
    ''' <summary>
    ''' Saves the layout in two passes. Used rows get idc equal to their grid position plus one and
    ''' their edom from valores, and available rows get only edom, so they keep idc 0. For example,
    ''' used ids 7 then 3 give idc 1 to menu 7 and idc 2 to menu 3. Any exception is shown in a
    ''' message box and leaves bol unchanged; success sets bol to False.
    ''' </summary>
    Public Sub GuardarAccesos(ByVal dgv_usados As DataGridView, ByVal dgv_dispo As DataGridView, ByRef bol As Boolean)
        Try
            Dim ru As Integer = dgv_usados.RowCount
            Dim rd As Integer = dgv_dispo.RowCount
            ' Clearing every idc first keeps a row that was moved out of the used grid from
            ' holding its old slot number.
            iClsManttoTablas.operacion("UPDATE tksmenu SET idc= 0")
            For i = 0 To (ru - 1)
                idu = CInt(dgv_usados.Item(2, i).Value().ToString())
                For j = 0 To valores.GetUpperBound(0)
                    If valores(j, 0) = idu Then
                        iClsManttoTablas.operacion("UPDATE tksmenu SET idc=" & i + 1 & "where idmenu=" & idu)
                        ActualizaDatos(" tksmenu ", " edom ", valores(j, 2), "idmenu=" & idu)
                    End If
                Next
            Next
            For k = 0 To rd - 1
                idd = CInt(dgv_dispo.Item(2, k).Value().ToString())
                For l = 0 To valores.GetUpperBound(0)
                    If valores(l, 0) = idd Then
                        ActualizaDatos(" tksmenu ", " edom ", valores(l, 2), "idmenu=" & idd)
                    End If
                Next
            Next
            bol = 0
            llena.Mensaje(l1, p1, " Operación satisfactoria ", 1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Converts valor with CInt, which throws on non-numeric text, and joins the pieces into one
    ''' UPDATE statement. The callers supply the spaces around the table and field names. No value
    ''' is returned, so the Function yields Nothing.
    ''' </summary>
    Public Function ActualizaDatos(tabla As String, campo As String, valor As String, condicion As String)
        Dim cantidad As Integer = CInt(valor)
        iClsManttoTablas.operacion("UPDATE " & tabla & " SET " & campo & " = " & cantidad & " WHERE " & condicion)
    End Function
    ''' <summary>
    ''' Runs a SELECT assembled from the three fragments; condition must carry its own WHERE and
    ''' ORDER BY keywords. The OLE DB type uses ODBConnection, and every other type uses the shared
    ''' connection from getConnectionSQL.
    ''' </summary>
    Public Function ConsultaEdo(ByVal campos As String, ByVal tabla As String, ByVal condicion As String) As DataTable
        Try
            Dim sSql As String = "SELECT " & campos & " From " & tabla & " " & condicion
            Dim dt As New DataTable
            If sTipoSistema = "AdminPAQ" Then
                ' A State above 0 means any state other than Closed, so only a closed connection
                ' is opened.
                If (ODBConnection.State > 0) = False Then
                    ODBConnection.Open()
                End If
                Dim da As New OleDbDataAdapter(sSql, ODBConnection)
                da.Fill(dt)
            Else
                SQLConnection = getConnectionSQL
                If SQLConnection.State = ConnectionState.Closed Then
                    SQLConnection.Open()
                End If
                Dim da As New SqlDataAdapter()
                da.SelectCommand = New SqlCommand(sSql, SQLConnection)
                da.Fill(dt)
            End If
            Return dt
        Finally
            ' Only the OLE DB connection is closed here (FoxPro path). The SQL connection stays open
            ' after the fill.
            If ODBConnection IsNot Nothing Then ODBConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills up to eight toolbar buttons from the chosen, active menu rows in idc order. Row i
    ''' becomes button i+1 with its icon, tooltip and caption, and its form name goes to bole(i,1).
    ''' Each filled button is hidden and its bole(i,0) is set to "True"; BIconos later makes it
    ''' visible. bole must have at least eight rows.
    ''' </summary>
    Public Sub AgregaIconosBotones(ByVal tst1 As ToolStripButton, ByVal tst2 As ToolStripButton, ByVal tst3 As ToolStripButton, ByVal tst4 As ToolStripButton, ByVal tst5 As ToolStripButton, ByVal tst6 As ToolStripButton, ByVal tst7 As ToolStripButton, ByVal tst8 As ToolStripButton, ByRef bole As String(,))
        Dim v As Integer
        Dim count As Integer = 0

        ODBConnection = CreaConnection(StrRutaDatos, sTipoSistema)
        dt = ConsultaEdo(" idmenu, nombrem, nameform, image ", "tksmenu ", " where edom=1 and estado=1 order by idc")
        v = dt.Rows.Count
        If v > 0 Then
            ' Slots are cleared first, so buttons left over from a longer earlier list end with
            ' "False" and no form name.
            For i = 0 To 7
                bot(i, 0) = ""
                bot(i, 1) = ""
                bole(i, 0) = "False"
                bole(i, 1) = ""
            Next
            For i = 0 To v - 1
                bot(i, 0) = Convert.ToString(dt.Rows(i)("idmenu"))
                bot(i, 1) = Convert.ToString(dt.Rows(i)("nombrem"))
                bot(i, 2) = Convert.ToString(dt.Rows(i)("image"))
                bole(i, 1) = Convert.ToString(dt.Rows(i)("nameform"))
            Next
            ' count always equals k+1, so the Select fills button count from row k.
            For k = 0 To v - 1
                ai.AsignarIconos(bot(k, 2), image)
                count += 1
                Select Case count
                    Case 1
                        tst1.Image = image
                        tst1.ToolTipText = bot(k, 1).TrimEnd
                        tst1.Visible = False
                        ' CBool(1 = 1) is True, and storing it in the String array gives "True",
                        ' the text that BIconos compares against.
                        bole(k, 0) = CBool(1 = 1)
                        tst1.Text = bot(k, 1).TrimEnd
                    Case 2
                        tst2.Image = image
                        tst2.ToolTipText = bot(k, 1).TrimEnd
                        tst2.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst2.Text = bot(k, 1).TrimEnd
                    Case 3
                        tst3.Image = image
                        tst3.ToolTipText = bot(k, 1).TrimEnd
                        tst3.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst3.Text = bot(k, 1).TrimEnd
                    Case 4
                        tst4.Image = image
                        tst4.ToolTipText = bot(k, 1).TrimEnd
                        tst4.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst4.Text = bot(k, 1).TrimEnd
                    Case 5
                        tst5.Image = image
                        tst5.ToolTipText = bot(k, 1).TrimEnd
                        tst5.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst5.Text = bot(k, 1).TrimEnd
                    Case 6
                        tst6.Image = image
                        tst6.ToolTipText = bot(k, 1).TrimEnd
                        tst6.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst6.Text = bot(k, 1).TrimEnd
                    Case 7
                        tst7.Image = image
                        tst7.ToolTipText = bot(k, 1).TrimEnd
                        tst7.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst7.Text = bot(k, 1).TrimEnd
                    Case 8
                        tst8.Image = image
                        tst8.ToolTipText = bot(k, 1).TrimEnd
                        tst8.Visible = False
                        bole(k, 0) = CBool(1 = 1)
                        tst8.Text = bot(k, 1).TrimEnd
                End Select
            Next
        Else
            ' With no chosen rows, all eight slots are marked off and the buttons are not touched.
            For j = 0 To 7
                bole(j, 0) = "False"
                bole(j, 1) = ""
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows button i+1 when bole(i,0) is "True" and hides it otherwise; the integers 1 and 0
    ''' convert to True and False.
    ''' </summary>
    Public Sub BIconos(ByVal bole As String(,), ByVal tst1 As ToolStripButton, ByVal tst2 As ToolStripButton, ByVal tst3 As ToolStripButton, ByVal tst4 As ToolStripButton, ByVal tst5 As ToolStripButton, ByVal tst6 As ToolStripButton, ByVal tst7 As ToolStripButton, ByVal tst8 As ToolStripButton)
        For i = 0 To 7
            Select Case i
                Case 0
                    If bole(i, 0) = "True" Then
                        tst1.Visible = 1
                    Else
                        tst1.Visible = 0
                    End If
                Case 1
                    If bole(i, 0) = "True" Then
                        tst2.Visible = 1
                    Else
                        tst2.Visible = 0
                    End If
                Case 2
                    If bole(i, 0) = "True" Then
                        tst3.Visible = 1
                    Else
                        tst3.Visible = 0
                    End If
                Case 3
                    If bole(i, 0) = "True" Then
                        tst4.Visible = 1
                    Else
                        tst4.Visible = 0
                    End If
                Case 4
                    If bole(i, 0) = "True" Then
                        tst5.Visible = 1
                    Else
                        tst5.Visible = 0
                    End If
                Case 5
                    If bole(i, 0) = "True" Then
                        tst6.Visible = 1
                    Else
                        tst6.Visible = 0
                    End If
                Case 6
                    If bole(i, 0) = "True" Then
                        tst7.Visible = 1
                    Else
                        tst7.Visible = 0
                    End If
                Case 7
                    If bole(i, 0) = "True" Then
                        tst8.Visible = 1
                    Else
                        tst8.Visible = 0
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Opens a form modally by matching the sender's string form against fixed captions, which come
    ''' from nombrem through AgregaIconosBotones. The first match opens its form and leaves the
    ''' loop. Several captions share a form, for example three open FrmIng13. When no caption
    ''' matches, the loop just runs its eight passes and opens nothing.
    ''' </summary>
    Public Sub ClicButtons(ByVal sender As Object, ByVal bole As String(,))
        Dim lb As String = sender.ToString
        Dim tab, scho As String
        Dim frm As New Form
        Dim l As Integer = 0
        For l = 0 To 7
            tab = bot(l, 0).TrimEnd
            scho = bole(l, 1).TrimEnd
            If lb = "Pedido" Then
                FrmVts08.ShowDialog()
                Exit For
            ElseIf lb = "Tesoreria" Then
                FrmTes01.ShowDialog()
                Exit For
            ElseIf lb = "Lista de Materiales" Then
                FrmIng13.ShowDialog()
                Exit For
            ElseIf lb = "Asignación de Recursos" Then
                FrmPln02.ShowDialog()
                Exit For
            ElseIf lb = "Hoja de Embarques" Then
                FrmEmb01.ShowDialog()
                Exit For
            ElseIf lb = "Unidades de Embarques" Then
                FrmEmb03.ShowDialog()
                Exit For
            ElseIf lb = "Salidas" Then
                ' The global movement type and return flag are set before the dialog opens so the
                ' form can read them on load.
                tipoMovimiento = "Salida"
                bDevolucion = 0
                FrmAmp01.ShowDialog()
                Exit For
            ElseIf lb = "Sustitución de M.P" Then
                FrmAmp02.ShowDialog()
                Exit For
            ElseIf lb = "Entradas" Then
                bDevolucion = 1
                tipoMovimiento = "Entrada"
                FrmApt01.ShowDialog()
                Exit For
            ElseIf lb = "Autorizar Excedentes M.P/P.T" Then
                FrmAmp04.ShowDialog()
                Exit For
            ElseIf lb = "Cargar Inventario Por lote" Then
                FrmGen01.ShowDialog()
                Exit For
            ElseIf lb = "Existencias de producton" Then
                FrmGen03.ShowDialog()
                Exit For
            ElseIf lb = "Pizarron Electrónico" Then
                FrmPln03.ShowDialog()
                Exit For
            ElseIf lb = "Consulta de lotes de producción" Then
                FrmGen03.ShowDialog()
                Exit For
            ElseIf lb = "Estructuras de Productos" Then
                FrmIng13.ShowDialog()
                Exit For
            ElseIf lb = "Procesos" Then
                FrmIng11.ShowDialog()
                Exit For
            ElseIf lb = "Operaciones" Then
                FrmIng03.ShowDialog()
                Exit For
            ElseIf lb = "Centros de trabajo" Then
                FrmIng02.ShowDialog()
                Exit For
            ElseIf lb = "Jornadas productivas" Then
                frmGen08.ShowDialog()
                Exit For
            ElseIf lb = "Grupos" Then
                FrmIng04.ShowDialog()
                Exit For
            ElseIf lb = "Ciclos de producción" Then
                FrmIng05.ShowDialog()
                Exit For
            ElseIf lb = "Materia prima sustituta" Then
                FrmAmp05.ShowDialog()
                Exit For
            ElseIf lb = "Factor de conversión" Then
                FrmIng08.ShowDialog()
                Exit For
            ElseIf lb = "Materia prima por estructura" Then
                FrmIng15.ShowDialog()
                Exit For
            ElseIf lb = "Simulación de Lista de Materiales" Then
                FrmIng13.ShowDialog()
                Exit For
            ElseIf lb = "Configuraciones especiales" Then
                FrmCng01.ShowDialog()
                Exit For
            ElseIf lb = "Usuarios" Then
                FrmGen07.ShowDialog()
                Exit For
            ElseIf lb = "Configuración General" Then
                frmGen08.ShowDialog()
                Exit For
            ElseIf lb = "Pedidos Pendientes por Entregar" Then
                FrmGen10.ShowDialog()
                Exit For
            ElseIf lb = "Dias no laborales" Then
                FrmRh01.ShowDialog()
                Exit For
            ElseIf lb = "Permisos" Then
                FrmCng00.ShowDialog()
                Exit For
            ElseIf lb = "Accesos Directos" Then
                MenuPrinovio.ShowDialog()
                Exit For
            ElseIf lb = "Estado de Pedidos" Then
                FrmGen05.ShowDialog()
                Exit For
            ElseIf lb = "Bitacora de Producción" Then
                FrmGen09.ShowDialog()
                Exit For
            End If
        Next
    End Sub
    Public Sub cierraconex()
        ' The connection is closed only when it exists (FoxPro path) and is not already Closed.
        If ODBConnection IsNot Nothing AndAlso ODBConnection.State > 0 Then
            ODBConnection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns column 3 of the last valores row whose trimmed id equals id numerically; for
    ''' example, id "12" matches a stored " 12". CInt throws when id is not numeric. nombreimagen is
    ''' left unchanged when nothing matches.
    ''' </summary>
    Private Sub OptenerNombreImagen(ByVal id As String, ByRef nombreimagen As String)
        Dim Priv As Integer = CInt(id)
        For i = 0 To valores.GetUpperBound(0)
            Dim sClav = valores(i, 0)
            If sClav <> Nothing Or sClav <> "" Then
                Dim centroSIDs As String = valores(i, 0).Trim
                If Priv = centroSIDs Then
                    nombreimagen = valores(i, 3)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the enabled state of each slot from the user's access rows. Menu rows are read in the
    ''' same filter and idc order as AgregaIconosBotones, so menu row i maps to button i+1. An
    ''' access row whose idacceso equals that row's nomm sets bole(i,2) to "False" when edoitem is 0
    ''' and "True" otherwise. A blank nomm gives "True". Slots with no matching access row keep
    ''' their earlier value. Nothing changes when either query returns no rows.
    ''' </summary>
    Public Sub HabilitaBoton(ByVal tst1 As ToolStripButton, ByVal tst2 As ToolStripButton, ByVal tst3 As ToolStripButton, ByVal tst4 As ToolStripButton, ByVal tst5 As ToolStripButton, ByVal tst6 As ToolStripButton, ByVal tst7 As ToolStripButton, ByVal tst8 As ToolStripButton, ByVal IDuser As Integer, ByVal bole As String(,))
        dts = consulta.DevuelveDTS(" nomm ", " tksmenu ", " WHERE edom=1 and estado=1 order by idc", 0)
        Dim dtm As DataTable = dts.Tables(0)
        If dtm.Rows.Count > 0 Then
            Dim dts As DataSet = consulta.DevuelveDTS(" idacceso, edoitem ", " tblaccesostks ", " WHERE iduser=" & IDuser, 0)
            Dim dta As DataTable = dts.Tables(0)
            If dta.Rows.Count > 0 Then
                For i = 0 To dtm.Rows.Count - 1
                    Dim Mname As String = dtm.Rows(i)(0).ToString().Trim
                    For j = 0 To dta.Rows.Count - 1
                        Dim strNameform = dta.Rows(j)(0).ToString().Trim
                        ' edoitem is converted to Integer through its text, so a non-numeric value
                        ' throws here.
                        Dim ScodeItem As Integer = dta.Rows(j)(1).ToString().Trim
                        If Mname <> "" Or Mname <> Nothing Then
                            If Mname = strNameform Then
                                If ScodeItem = 0 Then
                                    bole(i, 2) = "False"
                                Else
                                    bole(i, 2) = "True"
                                End If
                            End If
                        Else
                            bole(i, 2) = "True"
                        End If
                    Next
                Next
                AsiganEstado(bole, tst1, tst2, tst3, tst4, tst5, tst6, tst7, tst8)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies bole(i,2) to button i+1: "True" enables the button, and any other value switches it
    ''' off.
    ''' </summary>
    Private Sub AsiganEstado(ByVal bole As String(,), ByVal tst1 As ToolStripButton, ByVal tst2 As ToolStripButton, ByVal tst3 As ToolStripButton, ByVal tst4 As ToolStripButton, ByVal tst5 As ToolStripButton, ByVal tst6 As ToolStripButton, ByVal tst7 As ToolStripButton, ByVal tst8 As ToolStripButton)
        For i = 0 To 7
            Select Case i
                Case 0
                    If bole(i, 2) = "True" Then
                        tst1.Enabled = 1
                    Else
                        tst1.Enabled = 0
                    End If
                Case 1
                    If bole(i, 2) = "True" Then
                        tst2.Enabled = 1
                    Else
                        tst2.Enabled = 0
                    End If
                Case 2
                    If bole(i, 2) = "True" Then
                        tst3.Enabled = 1
                    Else
                        tst3.Enabled = 0
                    End If
                Case 3
                    If bole(i, 2) = "True" Then
                        tst4.Enabled = 1
                    Else
                        tst4.Enabled = 0
                    End If
                Case 4
                    If bole(i, 2) = "True" Then
                        tst5.Enabled = 1
                    Else
                        tst5.Enabled = 0
                    End If
                Case 5
                    If bole(i, 2) = "True" Then
                        tst6.Enabled = 1
                    Else
                        tst6.Visible = 0
                    End If
                Case 6
                    If bole(i, 2) = "True" Then
                        tst7.Enabled = 1
                    Else
                        tst7.Enabled = 0
                    End If
                Case 7
                    If bole(i, 2) = "True" Then
                        tst8.Enabled = 1
                    Else
                        tst8.Enabled = 0
                    End If
            End Select
        Next
    End Sub


End Class
