''' <summary>
''' Lookup dialog: a search box filters a grid of code and description rows, and the chosen row is
''' copied into GCodigo, GDescripcion and Gidentificador for the caller to read after the form
''' closes. Rows come from a database query built in llenar when cargaMiDT is 1, otherwise from a dt
''' the caller fills, bound in CargarMiDataTable. Typing filters dt in memory; Enter in the box, Tab
''' in the grid or a double-click commits the current row. Escape or PictureBox2 empty the three
''' results before closing, so an empty GCodigo after Escape or PictureBox2 means nothing was
''' chosen; the form also closes as soon as it is deactivated.
''' </summary>
Public Class FrmGen002_Busquedas
    Dim bsDatos As New BindingSource
    Dim clsMiControl As New CLSLlenaControl
    Dim clsMiDataSet As New CLSdevuelveDts
    Dim IclsConfiguraControl As New CLSConfiguraControl
    Public dt As DataTable
    ''' <summary>
    ''' Initialised from False, so it starts at 0; Load only takes the database path when a caller
    ''' has set it to exactly 1.
    ''' </summary>
    Public cargaMiDT As Byte = False


    Public GCodigo As String
    Public GDescripcion As String
    Public Gidentificador As String

    Private bSalir As Byte
#Region "Propiedades"
    ''' <summary>
    ''' Wrappers over the public G fields; reading either gives the same value.
    ''' </summary>
    Public Property DCodigo() As String
        Get
            DCodigo = GCodigo
        End Get
        Set(ByVal value As String)
            GCodigo = value
        End Set
    End Property
    Public Property DDescripcion() As String
        Get
            DDescripcion = GDescripcion
        End Get
        Set(ByVal value As String)
            GDescripcion = value
        End Set
    End Property
    Public Property Didentificador() As String
        Get
            Didentificador = Gidentificador
        End Get
        Set(ByVal value As String)
            Gidentificador = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Clicking outside the dialog closes it, keeping whatever result fields hold at that moment.
    ''' </summary>
    Private Sub FrmGen002_Busquedas_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
    Private Sub FrmGen002_Busquedas_Load(sender As Object, e As EventArgs) Handles Me.Load
        GCodigo = ""
        GDescripcion = ""
        Gidentificador = ""
        bSalir = False
        BuscaDat.Text = ""
        Me.Size = New Point(683, 346)
        ' Results are reset above first, so an earlier search's values never leak into this one.
        If cargaMiDT = 1 Then
            llenar()
        Else
            CargarMiDataTable()
        End If
        ' Preloading the box raises TextChanged, which filters dt straight away.
        If sTextoF3 <> "" Then
            BuscaDat.Text = sTextoF3
            BuscaDat.Focus()
        End If

    End Sub
    Private Sub FrmGen002_Busquedas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            GCodigo = ""
            GDescripcion = ""
            Gidentificador = ""
            bSalir = False
            Me.Close()

        End If
    End Sub

    Private Sub BuscaDat_KeyDown(sender As Object, e As KeyEventArgs) Handles BuscaDat.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SeleccionaRegistro()
        End If
    End Sub
    Private Sub ContieneDat_KeyDown(sender As Object, e As KeyEventArgs) Handles ContieneDat.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.SuppressKeyPress = True

            SeleccionaRegistro()

        End If
    End Sub

    Private Sub ContieneDat_DoubleClick(sender As Object, e As EventArgs) Handles ContieneDat.DoubleClick
        SeleccionaRegistro()
    End Sub
    ''' <summary>
    ''' Runs a DISTINCT query aliased to Codigo, Descripcion and, when GCampo3 is given,
    ''' Identificador, which then also sets the sort order.
    ''' </summary>
    Private Sub llenar()

        ' The LIKE filter is applied to GCampo1, the code field.
        Dim sCampo2 As String = GCampo1
        Dim sQsql As String
        If GCampo3 = "" Then
            sQsql = "DISTINCT " & GCampo1 & " As Codigo, upper(" & GCampo2 & ") As Descripcion"
        Else
            sQsql = "DISTINCT " & GCampo1 & " As Codigo, upper(" & GCampo2 & ") As Descripcion, " & GCampo3 & " As Identificador"
        End If

        Try

            Dim ds As New DataSet
            ' GCondicion is prefixed verbatim, so it must end where another condition can follow.
            ' Quotes are doubled: typing O'Neil yields like Upper('%O''Neil%'). With the box empty
            ' at Load the pattern is '%%'.
            ds = clsMiDataSet.DevuelveDTS(sQsql, Gtabla, GCondicion & " Upper(" & sCampo2 & ") like Upper('%" & BuscaDat.Text.Replace("'", "''") & "%')" & If(GCampo3 = "", "", " order by " & GCampo3), True)
            dt = ds.Tables(0)
            Dim ii As Integer = dt.Rows.Count
            ContieneDat.DataSource = dt
            clsMiControl.TrimDataGridView(ContieneDat)
            With ContieneDat
                .Columns("Descripcion").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                If .Columns.Contains("Identificador") Then .Columns("Identificador").Visible = False

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Requires dt to have Identificador and Descripcion columns; the lookups below are not inside
    ''' a Try.
    ''' </summary>
    Private Sub CargarMiDataTable()
        ' Dropping the old source first makes the grid rebuild its columns from bsDatos.
        ContieneDat.DataSource = Nothing
        bsDatos.DataSource = dt
        clsMiControl.llenarGrid(ContieneDat, bsDatos)

        clsMiControl.TrimDataGridView(ContieneDat)
        With ContieneDat
            .Columns("Identificador").Visible = False
            .Columns("Descripcion").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(0).HeaderText = "Código"
            .Columns(1).HeaderText = "Descripción"
            ' Extra columns are hidden only past five: with 7 columns, indexes 3 to 6 are hidden,
            ' while with 5 all stay visible.
            If (.Columns.Count > 5) Then
                For i As Integer = 3 To .Columns.Count - 1
                    .Columns(i).Visible = False
                Next
            End If

        End With


    End Sub


    Private Sub BuscaDat_TextChanged(sender As Object, e As EventArgs) Handles BuscaDat.TextChanged

        ' Like wildcards give a contains match: typing AB builds *AB*, which matches XABY.
        Dim sBuscacadena = "*" & BuscaDat.Text & "*"


        Dim Qsql_basico As String = " DISTINC " & GCampo1 + " As Codigo, upper(" + GCampo2 + ") As Descripcion"
        Try


            Dim sQuerys = (From catalog In dt
                           Where (UCase(catalog.Item("Codigo")) Like sBuscacadena Or UCase(catalog.Item("Descripcion")) Like sBuscacadena))
            ' An empty match binds dt.Clone(), same columns and no rows, so the grid keeps its
            ' layout.
            ContieneDat.DataSource = If(sQuerys.Any(), sQuerys.CopyToDataTable(), dt.Clone())

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Shared by Enter, Tab and double-click; a blank or .NULL. code leaves the form open with
    ''' nothing copied.
    ''' </summary>
    Private Sub SeleccionaRegistro()

        Try

            If ContieneDat.Rows.Count > 0 Then
                Dim Qq1 As String = Convert.ToString(ContieneDat.CurrentRow.Cells(0).Value)
                If Trim(Qq1) <> "" AndAlso Qq1 <> ".NULL." Then
                    ' In AdminPAQ mode cells are copied without DBNull checks; otherwise a DBNull
                    ' cell leaves its field as Load reset it.
                    If sTipoSistema = "AdminPAQ" Then
                        GCodigo = ContieneDat.CurrentRow.Cells(0).Value
                        GDescripcion = ContieneDat.CurrentRow.Cells(1).Value
                        ' The third column is optional, so two-column grids leave Gidentificador
                        ' unchanged.
                        If ContieneDat.Columns.Count > 2 Then Gidentificador = ContieneDat.CurrentRow.Cells(2).Value
                    Else
                        If ContieneDat.CurrentRow.Cells(0).Value IsNot DBNull.Value Then
                            GCodigo = ContieneDat.CurrentRow.Cells(0).Value
                        End If

                        If ContieneDat.CurrentRow.Cells(1).Value IsNot DBNull.Value Then
                            GDescripcion = ContieneDat.CurrentRow.Cells(1).Value
                        End If
                        If ContieneDat.Columns.Count > 2 AndAlso ContieneDat.CurrentRow.Cells(2).Value IsNot DBNull.Value Then
                            Gidentificador = ContieneDat.CurrentRow.Cells(2).Value
                        End If
                    End If

                    Me.Close()

                End If
            Else
                MessageBox.Show("Seleccione un registro existente", "Atención")
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Down arrow sends focus back to the search box.
    ''' </summary>
    Private Sub ODescripcion_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Down Then

            BuscaDat.Focus()
        End If
    End Sub

    Private Sub Ocodigo_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Down Then

            BuscaDat.Focus()
        End If
    End Sub

    Private Sub Ocodigo_MouseClick(sender As Object, e As MouseEventArgs)
        BuscaDat.Focus()
    End Sub


    Private Sub ODescripcion_MouseClick(sender As Object, e As MouseEventArgs)
        BuscaDat.Focus()
    End Sub


    Private Sub FrmGen002_Busquedas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BuscaDat.Focus()
    End Sub

    ''' <summary>
    ''' Same cancel path as Escape: results are emptied so the caller sees no selection.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        GCodigo = ""
        GDescripcion = ""
        Gidentificador = ""
        bSalir = False
        Me.Close()


    End Sub

    Private Sub FrmGen002_Busquedas_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
    End Sub

    ''' <summary>
    ''' Resets cargaMiDT so the next opening uses dt unless the caller sets 1 again.
    ''' </summary>
    Private Sub FrmGen002_Busquedas_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        cargaMiDT = False
        ' Copies the current row only when bSalir is True; the shown paths all set it False.
        If bSalir = True Then
            If ContieneDat.Rows.Count > 0 Then
                GCodigo = ContieneDat.CurrentRow.Cells(0).Value
                GDescripcion = ContieneDat.CurrentRow.Cells(1).Value
                Gidentificador = ContieneDat.CurrentRow.Cells(2).Value
            End If

        End If
        BuscaDat.Clear()
    End Sub

    Private Sub BuscaDat_GotFocus(sender As Object, e As EventArgs) Handles BuscaDat.GotFocus
        ' Puts the caret after preloaded text so typing extends it rather than replacing a
        ' selection.
        BuscaDat.SelectionStart = BuscaDat.Text.Length

    End Sub
End Class
