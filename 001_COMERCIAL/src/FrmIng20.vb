''' <summary>
''' Shows a grid that joins each product with its optimal structure, its mold, the mold's process
''' and the machine assigned to that product and mold, and lets the user filter and export it. On
''' load, and again on reload, the controls are locked and a BackgroundWorker fills the shared table
''' dtDatosMolMaq. When the worker completes, the UI thread copies that table into dgvMolMaq. Typing
''' in the search box re-filters the cached table in memory without querying again. The radio
''' buttons decide which pair of columns the filter uses. Export sends whatever rows the grid
''' currently holds to Excel.
''' </summary>
Public Class FrmIng20
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Dim dtDatosMolMaq As DataTable

    Public Sub New()
        InitializeComponent()
        ' The radio change handlers are attached here, after InitializeComponent, rather than
        ' through Handles clauses, so they only start firing once the designer has set the
        ' controls' initial state.
        AddHandler rdoMaquina.CheckedChanged, AddressOf rdoMaquina_CheckedChanged
        AddHandler rdoProducto.CheckedChanged, AddressOf rdoProducto_CheckedChanged
        AddHandler rdoMolde.CheckedChanged, AddressOf rdoMolde_CheckedChanged
    End Sub

    Private Sub FrmIng20_Load(sender As Object, e As EventArgs) Handles Me.Load

        ICLSConfiguraControl.InicializaForm(Me, "Reportes")
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 1)
        ' A configuration row decides whether searching by machine is offered; its returned value
        ' is coerced to Boolean.
        Dim valida As Boolean = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 44 and ctipodoc = 102", "S")
        
        If valida = True Then
            rdoMaquina.Visible = True
        Else
            rdoMaquina.Visible = False
        End If
        ' Controls are locked before the worker starts, so the user cannot filter or export while
        ' dtDatosMolMaq is still empty or stale; RunWorkerCompleted unlocks them.
        ICLSLlenaControl.BloqueaControl(Me, True)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub FrmIng20_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        ' The worker is disposed together with the window handle, and the form disposes itself
        ' only if it is not already disposing.
        BackgroundWorker1.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on a pool thread, so CargarDatosMolMaq only fills the table and leaves the grid to
        ' RunWorkerCompleted.
        CargarDatosMolMaq()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Raised back on the UI thread, where the grid can safely be touched; unlock first, then
        ' fill, then focus the search box.
        ICLSLlenaControl.BloqueaControl(Me, False)
        MostrarDatos()
        txtDatBuscar.Focus()
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
    End Sub

    Private Sub CargarDatosMolMaq()

        Try

            Dim dtsDatos As New DataSet
            ' The two product schemas differ in table and column names, so each branch aliases the
            ' product code and name to the names that MostrarDatos and the search filters read.
            ' All other aliases are shared. Left joins keep every product with a nonzero id even
            ' if it has no structure, mold or machine. The structure join only accepts rows with
            ' n_optimo=1 and Padre='0'. A product whose mold is on several machines yields one row
            ' per machine.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                dtsDatos = ICLSDevuelveDts.DevuelveDTS("m5.ccodigop01 as ccodigop01, m5.cnombrep01 as cnombrep01, m.codigo_m as codigo_molde, m.nombre as nombre_molde, m.n_cav as n_cav, m.estado as estado, ma.clave as clave_maquina, ma.nombre as nombre_maquina, mm.nivel_maq as nivel_maq, mm.ciclo as ciclo, mm.P_hora as P_hora, mm.l_ensamble as l_ensamble, mm.ftrabajo as ftrabajo, et.n_optimo as n_optimo, p.clave as clave, p.nombre as nombre, p.V_Inef as V_Inef, p.merma as merma",
             " mgw10005 m5 left join estruc_producto et ON et.idprodu01=m5.cidprodu01 " _
                & " AND et.n_optimo=1 AND Padre='0' left JOIN moldes m ON et.id_molde=m.id_molde left join procesos p ON m.proceso = p.clave left JOIN moldes_maquina mm ON et.idprodu01=mm.idprodu01 AND et.id_molde = mm.cve_molde left JOIN maquinas ma ON mm.cve_maq = ma.clave ",
             " where m5.cidprodu01 !=0 ORDER BY m5.ccodigop01", 0)
            Else
                dtsDatos = ICLSDevuelveDts.DevuelveDTS("m5.ccodigoproducto as ccodigoproducto, m5.cnombreproducto as cnombreproducto, m.codigo_m as codigo_molde, m.nombre as nombre_molde, m.n_cav as n_cav, m.estado as estado, ma.clave as clave_maquina, ma.nombre as nombre_maquina, mm.nivel_maq as nivel_maq, mm.ciclo as ciclo, mm.P_hora as P_hora, mm.l_ensamble as l_ensamble, mm.ftrabajo as ftrabajo, et.n_optimo as n_optimo, p.clave as clave, p.nombre as nombre, p.V_Inef as V_Inef, p.merma as merma",
             " admProductos m5 left join estruc_producto et ON et.idprodu01=m5.cidproducto " _
                & " AND et.n_optimo=1 AND Padre='0' left JOIN moldes m ON et.id_molde=m.id_molde left join procesos p ON m.proceso = p.clave left JOIN moldes_maquina mm ON et.idprodu01=mm.idprodu01 AND et.id_molde = mm.cve_molde left JOIN maquinas ma ON mm.cve_maq = ma.clave ",
             " where m5.cidproducto !=0 ORDER BY m5.ccodigoproducto", 0)
            End If
            ' If the query throws, the message is shown and dtDatosMolMaq keeps its previous
            ' value, which is Nothing on the first load. The later MostrarDatos call then fails
            ' inside its own Try and shows that error instead.
            dtDatosMolMaq = dtsDatos.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    Private Sub MostrarDatos()
        'ALERTA! AL cambiar el query tambien hay que cambiar los campos del Datatable
        Try


            ' Clearing first stops a reload or a re-filter from appending to the rows already
            ' shown. The 18 values added per row must follow the grid's column order.
            dgvMolMaq.Rows.Clear()

            Dim sTipoSistema = OdbConnection.sTipoSistema
            If sTipoSistema = "AdminPAQ" Then

                ' Columns that came back empty from the left joins arrive as DBNull, and ToString
                ' turns them into empty cells.
                For Each row As Object In dtDatosMolMaq.Rows
                    dgvMolMaq.Rows.Add(row("ccodigop01").ToString().Trim(), row("cnombrep01").ToString().Trim(), row("codigo_molde").ToString().Trim(), row("nombre_molde").ToString().Trim(), row("n_cav").ToString().Trim(),
                                       row("estado").ToString().Trim(), row("clave_maquina").ToString().Trim(), row("nombre_maquina").ToString().Trim(), row("nivel_maq").ToString().Trim(), row("ciclo").ToString().Trim(), row("P_hora").ToString().Trim(), row("l_ensamble").ToString().Trim(), row("ftrabajo").ToString().Trim(), row("n_optimo").ToString().Trim(),
                                       row("clave").ToString().Trim(), row("nombre").ToString().Trim(), row("V_Inef").ToString().Trim(), row("merma").ToString().Trim())
                Next
            Else
                For Each row As Object In dtDatosMolMaq.Rows
                    dgvMolMaq.Rows.Add(row("ccodigoproducto").ToString().Trim(), row("cnombreproducto").ToString().Trim(), row("codigo_molde").ToString().Trim(), row("nombre_molde").ToString().Trim(), row("n_cav").ToString().Trim(),
                                       row("estado").ToString().Trim(), row("clave_maquina").ToString().Trim(), row("nombre_maquina").ToString().Trim(), row("nivel_maq").ToString().Trim(), row("ciclo").ToString().Trim(), row("P_hora").ToString().Trim(), row("l_ensamble").ToString().Trim(), row("ftrabajo").ToString().Trim(), row("n_optimo").ToString().Trim(),
                                       row("clave").ToString().Trim(), row("nombre").ToString().Trim(), row("V_Inef").ToString().Trim(), row("merma").ToString().Trim())
                Next
            End If

            ICLSLlenaControl.TrimDataGridView(dgvMolMaq)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overload that fills the grid only with the cached rows matching a DataTable filter
    ''' expression; it never goes back to the database.
    ''' </summary>
    Private Sub MostrarDatos(ByVal query As String)
        Try
            dgvMolMaq.Rows.Clear()

            ' Select evaluates the expression in memory against the column aliases from
            ' CargarDatosMolMaq, so renaming an alias breaks the filter text in
            ' txtDatBuscar_TextChanged.
            Dim dr() As DataRow = dtDatosMolMaq.Select(query)
            Dim sTipoSistema = OdbConnection.sTipoSistema
            If sTipoSistema = "AdminPAQ" Then

                For i = 0 To dr.Length - 1
                    dgvMolMaq.Rows.Add(dr(i)("ccodigop01").ToString().Trim(), dr(i)("cnombrep01").ToString().Trim(), dr(i)("codigo_molde").ToString().Trim(), dr(i)("nombre_molde").ToString().Trim(), dr(i)("n_cav").ToString().Trim(),
                                       dr(i)("estado").ToString().Trim(), dr(i)("clave_maquina").ToString().Trim(), dr(i)("nombre_maquina").ToString().Trim(), dr(i)("nivel_maq").ToString().Trim(), dr(i)("ciclo").ToString().Trim(), dr(i)("P_hora").ToString().Trim(), dr(i)("l_ensamble").ToString().Trim(), dr(i)("ftrabajo").ToString().Trim(), dr(i)("n_optimo").ToString().Trim(),
                                       dr(i)("clave").ToString().Trim(), dr(i)("nombre").ToString().Trim(), dr(i)("V_Inef").ToString().Trim(), dr(i)("merma").ToString().Trim())
                Next
            Else
                For i = 0 To dr.Length - 1
                    dgvMolMaq.Rows.Add(dr(i)("ccodigoproducto").ToString().Trim(), dr(i)("cnombreproducto").ToString().Trim(), dr(i)("codigo_molde").ToString().Trim(), dr(i)("nombre_molde").ToString().Trim(), dr(i)("n_cav").ToString().Trim(),
                                       dr(i)("estado").ToString().Trim(), dr(i)("clave_maquina").ToString().Trim(), dr(i)("nombre_maquina").ToString().Trim(), dr(i)("nivel_maq").ToString().Trim(), dr(i)("ciclo").ToString().Trim(), dr(i)("P_hora").ToString().Trim(), dr(i)("l_ensamble").ToString().Trim(), dr(i)("ftrabajo").ToString().Trim(), dr(i)("n_optimo").ToString().Trim(),
                                       dr(i)("clave").ToString().Trim(), dr(i)("nombre").ToString().Trim(), dr(i)("V_Inef").ToString().Trim(), dr(i)("merma").ToString().Trim())
                Next
            End If

            ICLSLlenaControl.TrimDataGridView(dgvMolMaq)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tstRecargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRecargar.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 3)
        ICLSLlenaControl.BloqueaControl(Me, True)
        ' If the box held text, clearing it fires TextChanged, which re-filters the old table once
        ' before the new load begins.
        txtDatBuscar.Text = ""
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub tstSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub tstExportar_Click(sender As Object, e As EventArgs) Handles tstExportar.Click

        ' RowCount reflects the current filter, so only the rows on screen are exported.
        If dgvMolMaq.RowCount = 0 Then
            MsgBox("No existen elementos que exportar", vbOKOnly)
            Exit Sub
        End If

        Dim swMsg As DialogResult = MessageBox.Show("Dependiendo el número de registros el proceso puede tardar varios minutos. ¿Realmente desea exportar los " & dgvMolMaq.RowCount & " registros?", "Aviso", MessageBoxButtons.YesNo)
        If swMsg = System.Windows.Forms.DialogResult.Yes Then
            Dim resultadoO As Short
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)
            ' Controls are locked while the export runs and unlocked afterwards whatever the
            ' result; only the two known error codes produce a message.
            ICLSLlenaControl.BloqueaControl(Me, True)
            ' The export runs on the UI thread and blocks it until it returns.
            resultadoO = IClsAutomatizacionOffice.ExportarGridAExcel(dgvMolMaq, "Productos Con y Sin Estructura", "", "Fecha de impresión de Reporte:" & ControlChars.CrLf & FormatDateTime(Now, DateFormat.GeneralDate), "")
            If resultadoO = ClsAutomatizacionOffice.ERROREXPORTAR Then
                MessageBox.Show("La exportación se no pudo realizó")
            ElseIf resultadoO = ClsAutomatizacionOffice.NOHAYEXCEL Then
                MessageBox.Show("La aplicación MS Excel no se encuentra instalada")
            End If
            ICLSLlenaControl.BloqueaControl(Me, False)
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
        End If
    End Sub

    Private Sub txtDatBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtDatBuscar.TextChanged

        ' Each branch builds an OR of two LIKE tests with % on both sides, so the text matches
        ' anywhere in either column. For example, typing MX in product mode on AdminPAQ gives
        ' "ccodigop01 like '%MX%' or cnombrep01 like '%MX%'". The text goes through ValidarSQL
        ' before it is placed inside the quotes.
        If rdoProducto.Checked Then
            Dim sTipoSistema = OdbConnection.sTipoSistema
            If sTipoSistema = "AdminPAQ" Then
                MostrarDatos("ccodigop01 like '%" & ValidarSQL(txtDatBuscar.Text) & "%' or cnombrep01 like '%" & ValidarSQL(txtDatBuscar.Text) & "%'")
            Else
                MostrarDatos("CCODIGOPRODUCTO like '%" & ValidarSQL(txtDatBuscar.Text) & "%' or cnombreproducto like '%" & ValidarSQL(txtDatBuscar.Text) & "%'")
            End If



        ElseIf rdoMolde.Checked Then

            MostrarDatos("codigo_molde like '%" & ValidarSQL(txtDatBuscar.Text) & "%' or nombre_molde like '%" & ValidarSQL(txtDatBuscar.Text) & "%'")

        Else
            ' Reached when neither the product nor the mold option is checked, which includes the
            ' machine option.
            MostrarDatos("clave_maquina like '%" & ValidarSQL(txtDatBuscar.Text) & "%' or nombre_maquina like '%" & ValidarSQL(txtDatBuscar.Text) & "%'")

        End If
    End Sub
End Class
